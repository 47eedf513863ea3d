' Fills the lock-out screen's computer list and the main form's final group list, choosing between
' a MySQL database and files on a server share for each. For computers, the database path lists
' the machines recorded for the current user and domain, other than this one. The share path
' counts the user's .lgn login files and lists them instead. For groups, rows for Everyone, the
' user's groups from GroupsBelongingToLst and the user are collected with a priority that AddZeros
' pads to three digits; duplicates are then removed and the first entry is re-added with image
' index 0. Both methods read and write MainFrm and Enforcement controls directly and return
' Nothing.
Imports System.IO
Imports MySql.Data.MySqlClient
Partial Module FileFolderInOut

#Region "Find Computer"

    ''' <summary>
    ''' Clears the list first, so each call rebuilds it. Image index 2 marks computers found in the
    ''' database and index 0 marks login files from the share. Database errors are dropped without
    ''' logging, keeping whatever rows were added before the failure.
    ''' </summary>
    Public Function FindComputerConnectionsLockOutScreen()
        Enforcement.ComputersLst.Items.Clear()
        ' The presence of Database.ini in the application folder selects the database path; the
        ' connection settings come from LoadDBSettings.
        If File.Exists(My.Application.Info.DirectoryPath & "\Database.ini") = True Then
            Dim MyConnection As New MySqlConnection(LoadDBSettings)
            Dim MyReader As MySqlDataReader
            Try
                Dim SQLSelect As String = "SELECT ComputerName FROM computerinfo WHERE UserName=@UserName AND DomainName=@DomainName"
                Dim SQLComm As New MySqlCommand(SQLSelect, MyConnection)
                SQLComm.Parameters.AddWithValue("@UserName", MainFrm.UserNameData.Text)
                SQLComm.Parameters.AddWithValue("@DomainName", MainFrm.str1DomainName)
                MyConnection.Open()
                MyReader = SQLComm.ExecuteReader()
                While MyReader.Read()
                    ' Case-insensitive comparison leaves out the machine this code runs on, so
                    ' "PC01" and "pc01" count as the same computer.
                    If LCase(MyReader.GetString(0)) <> LCase(Environment.MachineName) Then
                        Enforcement.ComputersLst.Items.Add(MyReader.GetString(0), 2)
                    End If
                End While
                MyReader.Close()
                MyConnection.Close()
            Catch ex As Exception
                Exit Try
            Finally
                ' This closes the connection only when an exception left it open.
                If MyConnection.State <> ConnectionState.Closed Then
                    MyConnection.Close()
                End If
            End Try
        Else
            Try
                ' Both the count and the list come from the folder named after the user under
                ' Data\Logins on the share; if that folder is missing, CurrentLoginsData keeps its
                ' old text and the list stays empty.
                If Directory.Exists(MainFrm.ServerShareData.Text & "\Data\Logins\" & MainFrm.UserNameData.Text) = True Then
                    MainFrm.CurrentLoginsData.Text = CountFiles(MainFrm.ServerShareData.Text & "\Data\Logins\" & MainFrm.UserNameData.Text, "*.lgn", False)
                End If
                If Directory.Exists(MainFrm.ServerShareData.Text & "\Data\Logins\" & MainFrm.UserNameData.Text) = True Then
                    Dim LoginFiles() As String = Directory.GetFiles(MainFrm.ServerShareData.Text & "\Data\Logins\" & MainFrm.UserNameData.Text, "*.lgn")
                    For Each LoginFile As String In LoginFiles
                        If LoginFile <> "" Then
                            ' The list shows the file name without its folder and extension.
                            LoginFile = IO.Path.GetFileNameWithoutExtension(LoginFile)
                            Enforcement.ComputersLst.Items.Add(LoginFile, 0)
                        End If
                    Next
                End If
            Catch ex As Exception
                WriteErrorLog("Error - Line(" & Err.Erl & ") - Err#(" & Err.Number & ") - " & ex.StackTrace & " - (" & Err.Description & ")")
            Finally
            End Try
        End If
        ' Results reach callers only through the filled controls.
        Return Nothing
    End Function

#End Region

#Region "Find All Enabled Groups"

    ''' <summary>
    ''' Rows are appended to FinalGroupLst, which is not cleared here. CheckIfDB decides between the
    ''' clientsettings table and the ini files under Ini\Groups and Ini\Users on the share.
    ''' </summary>
    Public Function FindAllEnabledGroups()
        'Ini, MySQL
        Dim strQuery As String = ""
        If CheckIfDB() = True Then
            Try
                ' Example with three items in GroupsBelongingToLst: (Everyone AND domain) OR
                ' ((dbUserGroup=@Group1 OR dbUserGroup=@Group2) AND domain) OR (@UserName AND
                ' domain). Item 0 is never included; with no other item the groups' part is FALSE.
                strQuery = strQuery & "(dbUserGroup ='Everyone' AND db1DomainName=@DomainName) OR (("
                ' For a list of two items, only index 1 is used and the loop writes "
                ' dbUserGroup=@Group1) AND db1DomainName=@DomainName)" after the two open
                ' brackets.
                For Count = 1 To MainFrm.GroupsBelongingToLst.Items.Count - 1
                    If Count = MainFrm.GroupsBelongingToLst.Items.Count - 1 Then
                        strQuery = strQuery & " dbUserGroup=@Group" & Count & ") AND db1DomainName=@DomainName)"
                    Else
                        strQuery = strQuery & "dbUserGroup=@Group" & Count & " OR "
                    End If
                Next
                ' With fewer than two items the loop adds nothing, so FALSE closes the two open
                ' brackets and only the Everyone and user clauses can match.
                If MainFrm.GroupsBelongingToLst.Items.Count < 2 Then strQuery = strQuery & "FALSE))"
                strQuery = strQuery & " OR (dbUserGroup =@UserName AND db1DomainName=@DomainName)"
                strQuery = "Select dbUserGroup, dbTypeOfUserGroup, db1DomainName, db46Priority FROM clientsettings WHERE " & strQuery
            Catch ex As Exception
                WriteErrorLog("Error - Line(" & Err.Erl & ") - Err#(" & Err.Number & ") - " & ex.StackTrace & " - (" & Err.Description & ")")
            End Try
            Dim MyConnection As New MySqlConnection(LoadDBSettings)
            Try
                Dim SQLComm As New MySqlCommand(strQuery, MyConnection)
                SQLComm.Parameters.AddWithValue("@DomainName", MainFrm.str1DomainName)
                SQLComm.Parameters.AddWithValue("@UserName", MainFrm.UserNameData.Text)
                ' This loop must cover the same range as the one that built the query text, so
                ' that every @GroupN placeholder gets a value.
                For Count = 1 To MainFrm.GroupsBelongingToLst.Items.Count - 1
                    SQLComm.Parameters.AddWithValue("@Group" & Count, CStr(MainFrm.GroupsBelongingToLst.Items.Item(Count)))
                Next
                Dim MyReader As MySqlDataReader
                MyConnection.Open()
                MyReader = SQLComm.ExecuteReader()
                Dim Priority As String
                Dim UserOrGroupName As String
                Dim Item As New ListViewItem
                While MyReader.Read()
                    ' Priority comes from column 3 (db46Priority) and is padded, e.g. 7 becomes
                    ' "007", so comparing priorities as text agrees with their numeric order up to
                    ' 999.
                    Priority = AddZeros(MyReader.GetString(3))
                    UserOrGroupName = MyReader.GetString(0)
                    Item = New ListViewItem(Priority)
                    Item.SubItems.Add(UserOrGroupName)
                    Item.SubItems.Add(MyReader.GetString(1))
                    MainFrm.FinalGroupLst.Items.Add(Item)
                End While
                MyReader.Close()
                MyConnection.Close()
                ' Duplicates are removed before the first entry is taken. If no row matched,
                ' Items.Item(0) throws and the error is logged.
                RemoveDuplicatesFromListBox(MainFrm.FinalGroupLst)
                Dim TopPriority As String = MainFrm.FinalGroupLst.Items.Item(0).Text
                Dim TopName As String = MainFrm.FinalGroupLst.Items.Item(0).SubItems(1).Text
                Dim TopType As String = MainFrm.FinalGroupLst.Items.Item(0).SubItems(2).Text
                ' The first entry is removed and re-added as a copy with image index 0; in an
                ' unsorted ListView, Add puts the copy at the end.
                MainFrm.FinalGroupLst.Items.Item(0).Remove()
                Item = New ListViewItem(TopPriority, 0)
                Item.SubItems.Add(TopName)
                Item.SubItems.Add(TopType)
                MainFrm.FinalGroupLst.Items.Add(Item)

            Catch ex As Exception
                WriteErrorLog("Error - Line(" & Err.Erl & ") - Err#(" & Err.Number & ") - " & ex.StackTrace & " - (" & Err.Description & ")")
            Finally
                If MyConnection.State <> ConnectionState.Closed Then
                    MyConnection.Close()
                End If
            End Try
        Else
            Try
                ' Everyone is included only when Everyone.ini exists, and always with the fixed
                ' priority "001" rather than a value read from its file.
                If File.Exists(MainFrm.ServerShareData.Text & "\Ini\Groups\" & "Everyone.ini") = True Then
                    Dim EveryoneItem As New ListViewItem
                    EveryoneItem = New ListViewItem("001")
                    EveryoneItem.SubItems.Add("Everyone")
                    EveryoneItem.SubItems.Add("Group")
                    MainFrm.FinalGroupLst.Items.Add(EveryoneItem)
                End If
                ' Index 0 of GroupsBelongingToLst is skipped here as in the query; a group counts
                ' only if its .ini file exists.
                For Count = 1 To MainFrm.GroupsBelongingToLst.Items.Count - 1
                    If File.Exists(MainFrm.ServerShareData.Text & "\Ini\Groups\" & MainFrm.GroupsBelongingToLst.Items.Item(Count) & ".ini") = True Then
                        ' ReadLine with 46 supplies the priority, padded the same way as the
                        ' database value.
                        Dim Priority As String = AddZeros(ReadLine(MainFrm.ServerShareData.Text & "\Ini\Groups\" & MainFrm.GroupsBelongingToLst.Items.Item(Count) & ".ini", 46))
                        Dim UserOrGroupName As String = MainFrm.GroupsBelongingToLst.Items.Item(Count)
                        Dim Item As New ListViewItem(Priority)
                        Item.SubItems.Add(UserOrGroupName)
                        Item.SubItems.Add("Group")
                        MainFrm.FinalGroupLst.Items.Add(Item)
                    End If
                Next
                ' Deduplication runs before the user entry is added, so the user entry is never
                ' removed by it.
                RemoveDuplicatesFromListBox(MainFrm.FinalGroupLst)
                ' The user file name is lower-cased, and the name comes from Environment.UserName,
                ' not from UserNameData as in the database path.
                If File.Exists(MainFrm.ServerShareData.Text & "\Ini\Users\" & LCase(Environment.UserName) & ".ini") = True Then
                    Dim Priority As String = AddZeros(ReadLine(MainFrm.ServerShareData.Text & "\Ini\Users\" & LCase(Environment.UserName) & ".ini", 46))
                    Dim UserOrGroupName As String = Environment.UserName
                    Dim Item As New ListViewItem(Priority)
                    Item.SubItems.Add(UserOrGroupName)
                    Item.SubItems.Add("User")
                    MainFrm.FinalGroupLst.Items.Add(Item)
                End If
                ' As in the database path, the first entry is re-added with image index 0; an
                ' empty list makes Item(0) throw, and here that error is swallowed without
                ' logging.
                Dim TopPriority As String = MainFrm.FinalGroupLst.Items.Item(0).Text
                Dim TopName As String = MainFrm.FinalGroupLst.Items.Item(0).SubItems(1).Text
                Dim TopType As String = MainFrm.FinalGroupLst.Items.Item(0).SubItems(2).Text
                Dim TopItem As New ListViewItem
                MainFrm.FinalGroupLst.Items.Item(0).Remove()
                TopItem = New ListViewItem(TopPriority, 0)
                TopItem.SubItems.Add(TopName)
                TopItem.SubItems.Add(TopType)
                MainFrm.FinalGroupLst.Items.Add(TopItem)
            Catch ex As Exception
            Finally
            End Try
        End If
        Return Nothing
    End Function

#End Region

#Region "Add Zeros"

    ''' <summary>
    ''' Number is a String, so the comparisons convert it to a number implicitly: "5" becomes "005",
    ''' "42" becomes "042", and "123" is returned unchanged. Text that is not numeric makes the
    ''' comparison throw; the error is logged and the input is returned as given.
    ''' </summary>
    Public Function AddZeros(ByVal Number As String)
        Try
            Try
                If Number < 10 Then
                    Number = "00" & Number
                End If
                ' After the first step, "5" is already "005", whose value 5 fails the "> 9" test,
                ' so no third zero is added.
                If Number < 100 And Number > 9 Then
                    Number = "0" & Number
                End If
            Catch ex As Exception
                WriteErrorLog("Error - Line(" & Err.Erl & ") - Err#(" & Err.Number & ") - " & ex.StackTrace & " - (" & Err.Description & ")")
            End Try
        Finally
        End Try
        Return Number
    End Function

#End Region

End Module
