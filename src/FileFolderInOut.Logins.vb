' Records, removes and lists a user's logins on computers, keeping them either as rows in the
' MySQL computerinfo table or as .lgn files on a server share. AddLoginToServer and
' RemoveLoginFromServer choose the store through CheckIfDB, while FindComputerConnections chooses
' it by whether Database.ini exists beside the executable. In the database, each login is keyed by
' user name, computer name and MainFrm.str1DomainName. On the share, each login is a marker file
' Data\Logins\<user>\<computer>.lgn, and a separate Data\ComputerInfo\<computer>.lgn holds the
' machine details. All values are read from MainFrm fields and controls, and every function
' returns Nothing, reporting failures only through WriteErrorLog.
Imports System.IO
Imports System.Diagnostics
Imports MySql.Data.MySqlClient

Module FileFolderInOut

    ''' <summary>
    ''' Called with either argument empty, it returns at once and writes nothing. Otherwise it
    ''' either upserts the database row or rewrites both share files.
    ''' </summary>
    Public Function AddLoginToServer(Optional ByVal strUser As String = "", Optional ByVal strComputer As String = "")
        Dim fsUserWrite As StreamWriter = Nothing
        Dim fs As StreamWriter = Nothing

        If strUser = "" Or strComputer = "" Then Return Nothing

        ' The version of the running executable is stored as ClientVersion in the database and as
        ' the last line of the share info file.
        Dim FinalFileVersionInfo As FileVersionInfo = FileVersionInfo.GetVersionInfo(Application.ExecutablePath)

        If CheckIfDB() = True Then

            Try
                ' DateLoggedIn takes the first login time and CurrentCheckinTime takes the current
                ' time. Both use the yyyy-MM-dd HH:mm:ss literal form that MySQL accepts for
                ' date-time columns.
                Dim dtLoginTime As Date = MainFrm.FirstLoginTime
                ' The key values are escaped once and reused in the count and update queries, so
                ' both queries match the same row. Appending "" to the domain turns Nothing into
                ' an empty string before escaping.
                Dim strSqlUser As String = MySqlHelper.EscapeString(strUser)
                Dim strSqlComputer As String = MySqlHelper.EscapeString(strComputer)
                Dim strSqlDomain As String = MySqlHelper.EscapeString(MainFrm.str1DomainName & "")
                ' A count of zero means this user has no row for this computer and domain yet, so
                ' a row is inserted. Otherwise the existing row is refreshed, so repeated calls do
                ' not add duplicates.
                If MySQLCountRowsInQuery("SELECT * FROM computerinfo WHERE UserName = '" & strSqlUser & "' AND ComputerName = '" & strSqlComputer & "' AND DomainName = '" & strSqlDomain & "'") = 0 Then
                    ' The INSERT gives no column list, so its values must follow the table's
                    ' column order, with null for the first column. The last value reads item 0 of
                    ' FinalGroupLst; if that list is empty, the exception is caught and logged and
                    ' no row is written.
                    MySQLupdateRecord("INSERT INTO computerinfo VALUES (null,'" & strSqlComputer & "'," & _
                                      "'" & strSqlUser & "'," & _
                                      "'" & strSqlDomain & "'," & _
                                      "'" & MainFrm.RandomNumber & "'," & _
                                      "'" & GetIPAddress() & "'," & _
                                      "'" & dtLoginTime.ToString("yyyy-MM-dd HH:mm:ss") & "'," & _
                                      "'" & System.DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & "'," & _
                                      "'" & GeneralSystem.GetOSVersion & "'," & _
                                      "'" & GeneralSystem.GetFreeSpace("c:\") & "'," & _
                                      "'" & GeneralSystem.GetTotalSpace("c:\") & "'," & _
                                      "'" & GeneralSystem.GetSerialNumber & "'," & _
                                      "'" & GeneralSystem.isAdministrator & "'," & _
                                      "'" & GeneralSystem.GetRam & "'," & _
                                      "'" & MainFrm.str45AutomaticRemoteInterval & "'," & _
                                      "'" & MainFrm.str66ReloadSettingsInterval & "'," & _
                                      "'" & MainFrm.str64ReloadClientSettings & "'," & _
                                      "'" & FinalFileVersionInfo.FileVersion & "'," & _
                                      "'" & MySqlHelper.EscapeString(MainFrm.FinalGroupLst.Items.Item(0).SubItems.Item(1).Text) & "')")
                Else
                    ' Every field from the INSERT is rewritten except the three key columns, which
                    ' appear only in the WHERE clause.
                    MySQLupdateRecord("UPDATE computerinfo SET SessionID='" & MainFrm.RandomNumber & "', " & _
                                      "IP='" & GetIPAddress() & "', " & _
                                      "DateLoggedIn='" & dtLoginTime.ToString("yyyy-MM-dd HH:mm:ss") & "', " & _
                                      "CurrentCheckinTime='" & System.DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & "', " & _
                                      "OS='" & GeneralSystem.GetOSVersion & "', " & _
                                      "DiskFreeSpace='" & GeneralSystem.GetFreeSpace("c:\") & "', " & _
                                      "TotalDiskSpace='" & GeneralSystem.GetTotalSpace("c:\") & "', " & _
                                      "Serial='" & GeneralSystem.GetSerialNumber & "', " & _
                                      "LocalAdmin='" & GeneralSystem.isAdministrator & "', " & _
                                      "RamInstalled='" & GeneralSystem.GetRam & "', " & _
                                      "AutoConnection='" & MainFrm.str45AutomaticRemoteInterval & "', " & _
                                      "ConnectionIntervalSecs='" & MainFrm.str66ReloadSettingsInterval & "', " & _
                                      "ReloadClientSettings='" & MainFrm.str64ReloadClientSettings & "', " & _
                                      "ClientVersion='" & FinalFileVersionInfo.FileVersion & "', " & _
                                      "AppliedGroup='" & MySqlHelper.EscapeString(MainFrm.FinalGroupLst.Items.Item(0).SubItems.Item(1).Text) & "' " & _
                                      "WHERE UserName = '" & strSqlUser & "' AND ComputerName = '" & strSqlComputer & "' AND DomainName = '" & strSqlDomain & "'")
                End If
            Catch ex As Exception
                ' Errors are logged, not rethrown. Err.Erl gives a line only when the source has
                ' line labels and is 0 otherwise.
                WriteErrorLog("Error - Line(" & Err.Erl() & ") - Err#(" & Err.Number & ") - " & ex.StackTrace & " - (" & Err.Description & ")")
            Finally

            End Try
        Else
            ' Server Setup
            Try
                ' In share mode a per-user folder is created on demand. Only the existence of each
                ' .lgn file inside it counts, because FindComputerConnections counts and lists
                ' these files.
                If Not Directory.Exists(MainFrm.ServerShareData.Text & "\Data\Logins\" & strUser) Then
                    Directory.CreateDirectory(MainFrm.ServerShareData.Text & "\Data\Logins\" & strUser)
                End If

                If File.Exists(MainFrm.ServerShareData.Text & "\Data\Logins\" & strUser & "\" & strComputer & ".lgn") Then
                    File.Delete(MainFrm.ServerShareData.Text & "\Data\Logins\" & strUser & "\" & strComputer & ".lgn")
                End If

                fsUserWrite = New StreamWriter(MainFrm.ServerShareData.Text & "\Data\Logins\" & strUser & "\" & strComputer & ".lgn")
                fsUserWrite.WriteLine("Do not delete!")
                fsUserWrite.Close()
            Catch ex As Exception
                WriteErrorLog("Error - Line(" & Err.Erl() & ") - Err#(" & Err.Number & ") - " & ex.StackTrace & " - (" & Err.Description & ")")
            Finally
                ' This closes the writer if an exception happened after it was opened. After a
                ' normal Close, a second Close has no effect.
                If Not fsUserWrite Is Nothing Then fsUserWrite.Close()
            End Try

            ' This block has its own Try, so the info file is still attempted when writing the
            ' login marker failed.
            Try
                ' The info file is written only if the ComputerInfo folder already exists; unlike
                ' the Logins folder, it is never created here.
                If File.Exists(MainFrm.ServerShareData.Text & "\Data\ComputerInfo\" & strComputer & ".lgn") Then File.Delete(MainFrm.ServerShareData.Text & "\Data\ComputerInfo\" & strComputer & ".lgn")
                ' Write the client computer 
                If Directory.Exists(MainFrm.ServerShareData.Text & "\Data\ComputerInfo\") Then
                    ' Each value goes on its own line in a fixed order: computer, user, IP, first
                    ' login, now, OS, free space, total space, serial, admin flag, RAM, three
                    ' settings and version. Any reader must follow the same order. Unlike the SQL
                    ' branch, the dates here use the default ToString format.
                    fs = New StreamWriter(MainFrm.ServerShareData.Text & "\Data\ComputerInfo\" & strComputer & ".lgn")
                    fs.WriteLine(strComputer)
                    fs.WriteLine(strUser)
                    fs.WriteLine(GetIPAddress())
                    fs.WriteLine(MainFrm.FirstLoginTime)
                    fs.WriteLine(Now)
                    fs.WriteLine(GeneralSystem.GetOSVersion)
                    fs.WriteLine(GeneralSystem.GetFreeSpace("c:\"))
                    fs.WriteLine(GeneralSystem.GetTotalSpace("c:\"))
                    fs.WriteLine(GeneralSystem.GetSerialNumber())
                    fs.WriteLine(GeneralSystem.isAdministrator)
                    fs.WriteLine(GeneralSystem.GetRam)
                    fs.WriteLine(MainFrm.str45AutomaticRemoteInterval)
                    fs.WriteLine(MainFrm.str66ReloadSettingsInterval)
                    fs.WriteLine(MainFrm.str64ReloadClientSettings)
                    fs.WriteLine(FinalFileVersionInfo.FileVersion)
                    fs.Close()
                Else
                End If
            Catch ex As Exception
                WriteErrorLog("Error - Line(" & Err.Erl() & ") - Err#(" & Err.Number & ") - " & ex.StackTrace & " - (" & Err.Description & ")")
            Finally
                If Not fs Is Nothing Then fs.Close()
            End Try
        End If

        Return Nothing
    End Function

    ''' <summary>
    ''' In database mode, the row is deleted only after a count shows it exists, and Exit Function
    ''' then skips the share branch. Only the share mode deletes the login marker, and this function
    ''' does not remove the ComputerInfo file.
    ''' </summary>
    Public Function RemoveLoginFromServer(ByVal strUser As String, _
                                          ByVal strComputer As String)

        Try
            If CheckIfDB() = True Then
                Dim strSqlUser As String = MySqlHelper.EscapeString(strUser & "")
                Dim strSqlComputer As String = MySqlHelper.EscapeString(strComputer & "")
                Dim strSqlDomain As String = MySqlHelper.EscapeString(MainFrm.str1DomainName & "")
                If MySQLCountRowsInQuery("SELECT UserName FROM computerinfo WHERE UserName='" & strSqlUser & "' AND ComputerName='" & strSqlComputer & "' AND DomainName='" & strSqlDomain & "'") > 0 Then _
                MySQLupdateRecord("DELETE FROM computerinfo WHERE UserName='" & strSqlUser & "' AND ComputerName='" & strSqlComputer & "' AND DomainName='" & strSqlDomain & "'")
                Exit Function
            End If

            ' Server Setup
            If File.Exists(MainFrm.ServerShareData.Text & "\Data\Logins\" & strUser & "\" & strComputer & ".lgn") Then File.Delete(MainFrm.ServerShareData.Text & "\Data\Logins\" & strUser & "\" & strComputer & ".lgn")


        Catch ex As Exception
            WriteErrorLog("Error - Line(" & Err.Erl() & ") - Err#(" & Err.Number & ") - " & ex.StackTrace & " - (" & Err.Description & ")")
        Finally

        End Try

        Return Nothing
    End Function

    ''' <summary>
    ''' In database mode this does nothing. Only share mode deletes the per-computer info file that
    ''' AddLoginToServer writes.
    ''' </summary>
    Public Function RemoveComputerInfoFromServer(ByVal strComputer As String)

        Try
            If CheckIfDB() = True Then
                ' SQL Setup
            Else
                ' Regular Setup
                If File.Exists(MainFrm.ServerShareData.Text & "\Data\ComputerInfo\" & strComputer & ".lgn") Then File.Delete(MainFrm.ServerShareData.Text & "\Data\ComputerInfo\" & strComputer & ".lgn")
            End If
        Catch ex As Exception
            WriteErrorLog("Error - Line(" & Err.Erl() & ") - Err#(" & Err.Number & ") - " & ex.StackTrace & " - (" & Err.Description & ")")
        Finally

        End Try

        Return Nothing
    End Function

    Public Function FindComputerConnections()
        Dim I As Integer
        ' The list is cleared first so that repeated calls replace its entries instead of adding
        ' to them.
        MainFrm.ComputersLst.Items.Clear()

        ' The store is chosen by whether Database.ini exists, not by CheckIfDB, and the connection
        ' string comes from LoadDBSettings.
        If File.Exists(My.Application.Info.DirectoryPath & "\Database.ini") Then
            ' SQL Setup
            Dim mainconn As MySqlConnection = New MySqlConnection(LoadDBSettings())
            Try
                ' This query binds user and domain as parameters instead of escaping them into the
                ' SQL text.
                Dim strQuery As String = "SELECT ComputerName FROM computerinfo WHERE UserName=@UserName AND DomainName=@DomainName"
                Dim mainComm As MySqlCommand = New MySqlCommand(strQuery, mainconn)
                mainComm.Parameters.AddWithValue("@UserName", MainFrm.UserNameData.Text)
                mainComm.Parameters.AddWithValue("@DomainName", MainFrm.str1DomainName & "")

                mainconn.Open()
                Dim Reader As MySqlDataReader = mainComm.ExecuteReader

                While Reader.Read
                    ' The comparison ignores case, so a row for this machine gets image index 3
                    ' and all other rows get index 2, marking the current computer in the list.
                    If LCase(Reader.GetString(0)) = LCase(Environment.MachineName) Then
                        MainFrm.ComputersLst.Items.Add(Reader.GetString(0), 3)
                    Else
                        MainFrm.ComputersLst.Items.Add(Reader.GetString(0), 2)
                    End If
                    I += 1
                End While

                Reader.Close()
                mainconn.Close()
                MainFrm.CurrentLoginsData.Text = I
            Catch ex As Exception
                WriteErrorLog("Error - Line(" & Err.Erl & ") - Err#(" & Err.Number & ") - " & ex.StackTrace & " - (" & Err.Description & ")")
            Finally
                ' This closes the connection when an exception happened after Open, so the
                ' connection is not left open.
                If Not mainconn.State = ConnectionState.Closed Then mainconn.Close()
            End Try

        Else
            ' Other Setup
            Try
                ' Share mode reads MainFrm.str39ServerSharePath, whereas the writers above use
                ' ServerShareData.Text. The count comes from CountFiles over *.lgn, and every
                ' listed computer gets image 2, so the local machine is not marked here.
                If Directory.Exists(MainFrm.str39ServerSharePath & "\Data\Logins\" & MainFrm.UserNameData.Text) Then MainFrm.CurrentLoginsData.Text = CountFiles(MainFrm.str39ServerSharePath & "\Data\Logins\" & MainFrm.UserNameData.Text, "*.lgn", False)
                If Directory.Exists(MainFrm.str39ServerSharePath & "\Data\Logins\" & MainFrm.UserNameData.Text) Then
                    Dim strLoginFiles() As String = System.IO.Directory.GetFiles(MainFrm.str39ServerSharePath & "\Data\Logins\" & MainFrm.UserNameData.Text, "*.lgn")
                    For Each strComputerName As String In strLoginFiles
                        If Not strComputerName = "" Then
                            strComputerName = IO.Path.GetFileNameWithoutExtension(strComputerName)
                            MainFrm.ComputersLst.Items.Add(strComputerName, 2)
                        End If
                    Next
                End If

            Catch ex As Exception
                WriteErrorLog("Error - Line(" & Err.Erl() & ") - Err#(" & Err.Number & ") - " & ex.StackTrace & " - (" & Err.Description & ")")


            Finally

            End Try
        End If

        ' Results reach the caller only through ComputersLst and CurrentLoginsData.
        Return Nothing
    End Function ' FindComputerConnections
End Module
