' Queues and consumes remote commands addressed to a computer. When MySQL.CheckIfDB is True they
' go through the MySQL "remote" table; otherwise they go through a pair of .rmt and .one files in
' the share's Data\Remote folder. CreateRemoteEnforcement writes one pending command for a
' computer, and CreateRemoteEnforcementByComputerName repeats that for each computer tied to the
' current user. On the target, RemoteExeFile reads its own command, deletes it, and acts on it;
' WriteLog records the command and SqlText escapes values spliced into SQL strings. Every command
' but "Unload" ends up prefixed with "Force ": database mode adds the prefix when writing, file
' mode when reading.
Imports System.IO
Imports MySql.Data.MySqlClient

Partial Module FileFolderInOut

    ''' <summary>
    ''' In database mode a RemoteEnforcement row for this computer and domain is inserted only when
    ''' none exists; otherwise the existing row is overwritten, so a newer command replaces a
    ''' pending one. That branch returns MySQLupdateRecord's result.
    ''' </summary>
    Public Function CreateRemoteEnforcement(ByVal Enforcement As String, ByVal strComputer As String)
        Dim objWriter As System.IO.StreamWriter
        Dim FullPath As String
        Try

            ' For example, Enforcement "Logout" is stored as "Force Logout", while "Unload" is
            ' stored bare.
            Dim strForcePrefix As String
            If MySQL.CheckIfDB = True Then
                If Enforcement = "Unload" Then
                    strForcePrefix = ""
                Else
                    strForcePrefix = "Force "
                End If
                If MySQL.MySQLCountRowsInQuery("SELECT * FROM remote WHERE ComputerName = '" & SqlText(strComputer) & "' AND DomainName = '" & SqlText(MainFrm.str1DomainName) & "' AND TypeOfRemote='RemoteEnforcement'") = 0 Then
                    ' The INSERT lists its values by position, so it depends on the table's column
                    ' order. Concatenating False writes the text "False", and the three empty
                    ' strings fill the admin fields that the UPDATE below clears.
                    Return MySQL.MySQLupdateRecord("INSERT INTO remote VALUES (null,'" & SqlText(strComputer) & "','" & SqlText(MainFrm.UserNameData.Text) & "','" & SqlText(MainFrm.str1DomainName) & "','RemoteEnforcement','" & strForcePrefix & SqlText(Enforcement) & "','" & False & "','','','','" & Date.Now.ToString("yyyy-MM-dd HH:mm:ss") & "','NA')")
                Else
                    Return MySQL.MySQLupdateRecord("UPDATE remote SET UserName='" & SqlText(MainFrm.UserNameData.Text) & "', TypeOfRemote='RemoteEnforcement', RemoteFile='" & strForcePrefix & SqlText(Enforcement) & "', RunAsAdmin='" & False & "', AdminUser='', AdminPass='', AdminDomain='', DateEntered='" & Date.Now.ToString("yyyy-MM-dd HH:mm:ss") & "' WHERE ComputerName = '" & SqlText(strComputer) & "' AND DomainName = '" & SqlText(MainFrm.str1DomainName) & "' AND TypeOfRemote='RemoteEnforcement'")
                End If
            Else
                ' Both old files are removed before writing. A stale .one therefore cannot pair
                ' with a .rmt that is still being written.
                If System.IO.File.Exists(MainFrm.ServerShareData.Text & "\Data\Remote\" & strComputer & ".rmt") Then
                    System.IO.File.Delete(MainFrm.ServerShareData.Text & "\Data\Remote\" & strComputer & ".rmt")
                End If

                If System.IO.File.Exists(MainFrm.ServerShareData.Text & "\Data\Remote\" & strComputer & ".one") Then
                    System.IO.File.Delete(MainFrm.ServerShareData.Text & "\Data\Remote\" & strComputer & ".one")
                End If

                FullPath = MainFrm.ServerShareData.Text & "\Data\Remote\" & strComputer & ".rmt"
                objWriter = New System.IO.StreamWriter(FullPath)
                objWriter.WriteLine(Crypto.Encrypt("M329J20218KWOIDJFEIWTL", "<ENCRYPTION_KEY>"))
                objWriter.WriteLine(Crypto.Encrypt("Remote Enforcement", "<ENCRYPTION_KEY>"))
                ' The command is stored without the "Force " prefix here; RemoteExeFile adds it on
                ' read, so both modes hand the same text to the Enforcement form.
                objWriter.WriteLine(Crypto.Encrypt(Enforcement, "<ENCRYPTION_KEY>"))
                objWriter.WriteLine("")
                objWriter.WriteLine("")
                objWriter.WriteLine("")
                objWriter.WriteLine("")
                objWriter.WriteLine("")
                objWriter.WriteLine("")
                objWriter.WriteLine("")
                objWriter.Close()

                ' The .one file is written last. RemoteExeFile acts only when both files exist, so
                ' a reader that checks between the two writes skips the computer until the pair is
                ' complete.
                FullPath = MainFrm.ServerShareData.Text & "\Data\Remote\" & strComputer & ".one"
                objWriter = New System.IO.StreamWriter(FullPath)
                ' RemoteExeFile compares only the third line (index 2) of this file against the
                ' marker.
                objWriter.WriteLine("File Checker File")
                objWriter.WriteLine("From Remote Exe")
                objWriter.WriteLine("AB38X98ASIFJEI3278")
                objWriter.Close()
                Return True

            End If

        Catch ex As Exception
            ' Failures are logged and not rethrown. Callers get Nothing then, and True when the
            ' command was queued.
            WriteErrorLog("Error - Line(" & Err.Erl & ") - Err#(" & Err.Number & ") - " & ex.StackTrace & " - (" & Err.Description & ")")
        Finally


        End Try
        ' Reached only after a caught exception, because both branches return inside the Try.
        Return Nothing
    End Function

    ''' <summary>
    ''' The receiving end of CreateRemoteEnforcement: takes this computer's pending command and
    ''' carries it out, then shows any pending message.
    ''' </summary>
    Public Function RemoteExeFile()
        Try
            ' Commands are read and acted on only when str43EnableRemoteCmds is True, and the
            ' message check after the Try runs either way.
            If MainFrm.str43EnableRemoteCmds = True Then
                Dim Command As String = ""
                If MySQL.CheckIfDB = True Then
                    Using Conn As New MySqlConnection(MySQL.LoadDBSettings())
                        Dim Cmd As New MySqlCommand("SELECT RemoteFile FROM remote WHERE ComputerName=@ComputerName AND DomainName=@DomainName AND TypeOfRemote='RemoteEnforcement'", Conn)
                        Cmd.Parameters.AddWithValue("@ComputerName", MainFrm.ComputerNameData.Text)
                        ' A Nothing domain becomes "". SqlText stores Nothing the same way on the
                        ' writing side, so the lookup still matches.
                        Cmd.Parameters.AddWithValue("@DomainName", If(MainFrm.str1DomainName, ""))
                        Conn.Open()
                        ' ExecuteScalar gives Nothing when no row matches, and then Command stays
                        ' "" and nothing is done.
                        Dim Found As Object = Cmd.ExecuteScalar()
                        If Found IsNot Nothing Then
                            Command = Found.ToString
                            ' Cmd keeps both parameters, so the DELETE targets the same computer
                            ' and domain. Removing the row right after reading it makes the
                            ' command run once even if this function is called again.
                            Cmd.CommandText = "DELETE FROM remote WHERE ComputerName=@ComputerName AND DomainName=@DomainName AND TypeOfRemote='RemoteEnforcement'"
                            Cmd.ExecuteNonQuery()
                        End If
                    End Using
                Else
                    Dim RmtFile As String = MainFrm.ServerShareData.Text & "\Data\Remote\" & MainFrm.ComputerNameData.Text & ".rmt"
                    Dim OneFile As String = MainFrm.ServerShareData.Text & "\Data\Remote\" & MainFrm.ComputerNameData.Text & ".one"
                    If File.Exists(RmtFile) And File.Exists(OneFile) Then
                        ' A file with fewer than three lines, or a .one with fewer than three,
                        ' throws IndexOutOfRange. That is caught and logged below, and both files
                        ' stay in place.
                        Dim Lines() As String = File.ReadAllLines(RmtFile)
                        ' The markers are those CreateRemoteEnforcement writes; a file without them
                        ' is left alone.
                        If Crypto.Decrypt(Lines(0), "<ENCRYPTION_KEY>") = "M329J20218KWOIDJFEIWTL" And Crypto.Decrypt(Lines(1), "<ENCRYPTION_KEY>") = "Remote Enforcement" And File.ReadAllLines(OneFile)(2) = "AB38X98ASIFJEI3278" Then
                            Command = Crypto.Decrypt(Lines(2), "<ENCRYPTION_KEY>")
                            ' For example, a file holding "Logout" yields "Force Logout", matching
                            ' what database mode stores.
                            If Command <> "Unload" Then Command = "Force " & Command
                            ' The files are deleted only after the marker checks pass; files that
                            ' fail them remain on the share.
                            File.Delete(RmtFile)
                            File.Delete(OneFile)
                        End If
                    End If
                End If

                ' "Unload" closes the application instead of showing the Enforcement form.
                If Command = "Unload" Then
                    ' Any close but the user's logs out in MainFrm_FormClosing.
                    Application.Exit()
                ElseIf Command <> "" Then
                    ' LoggingOut is set only while HibernationStarted is False. The command is
                    ' logged before the form opens, and the label is filled after Show.
                    If MainFrm.HibernationStarted = False Then
                        MainFrm.LoggingOut = True
                    End If
                    WriteLog(Command)
                    Enforcement.Show()
                    Enforcement.SpecialEnforcementLbl.Text = Command
                End If
            End If
        Catch ex As Exception
            WriteErrorLog("Error - Line(" & Err.Erl & ") - Err#(" & Err.Number & ") - " & ex.StackTrace & " - (" & Err.Description & ")")
        End Try

        ' Placed after the Try, so pending messages are shown even when remote commands are
        ' disabled or the lookup failed.
        If MainFrm.str65MessageEnabled = True Then
            RemoteMessage()
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' "All" targets every computer found for the current user, including this one, and "AllExcept"
    ''' skips this one; any other Type does nothing. Database mode reads computerinfo rows for the
    ''' user and domain, while file mode lists .lgn files under
    ''' str39ServerSharePath\Data\Logins\&lt;user&gt;. CreateRemoteEnforcement catches and logs its
    ''' own failures, so one failing computer does not stop the loop.
    ''' </summary>
    Public Function CreateRemoteEnforcementByComputerName(ByVal Enforcement As String, ByVal Type As String)
        If MySQL.CheckIfDB = True Then
            If Type = "All" Then
                Dim query As String = "SELECT * FROM computerinfo WHERE DomainName='" & SqlText(MainFrm.str1DomainName) & "' AND UserName='" & SqlText(MainFrm.UserNameData.Text) & "'"
                Dim conn1 As New MySqlConnection(LoadDBSettings())
                Try
                    Dim cmd1 As New MySqlCommand(query, conn1)
                    Dim reader1 As MySqlDataReader
                    conn1.Open()
                    reader1 = cmd1.ExecuteReader()
                    While (reader1.Read())

                        ' Column index 1 is taken as the computer name, which depends on
                        ' computerinfo's column order because the query selects *.
                        CreateRemoteEnforcement(Enforcement, reader1.GetString(1))

                    End While

                    reader1.Close()
                    conn1.Close()

                Catch ex As Exception
                    WriteErrorLog("Error - Line(" & Err.Erl & ") - Err#(" & Err.Number & ") - " & ex.StackTrace & " - (" & Err.Description & ")")
                Finally
                    ' Closes the connection when an exception skipped the close in the Try.
                    If conn1.State <> ConnectionState.Closed Then
                        conn1.Close()
                    End If
                End Try
            End If
            If Type = "AllExcept" Then
                Dim query As String = "SELECT * FROM computerinfo WHERE DomainName='" & SqlText(MainFrm.str1DomainName) & "' AND UserName='" & SqlText(MainFrm.UserNameData.Text) & "'"
                Dim conn1 As New MySqlConnection(LoadDBSettings())
                Try
                    Dim cmd1 As New MySqlCommand(query, conn1)
                    Dim reader1 As MySqlDataReader
                    conn1.Open()
                    reader1 = cmd1.ExecuteReader()
                    While (reader1.Read())

                        ' This comparison ignores case, as the file-share branch below does.
                        If reader1.GetString(1).ToLower <> MainFrm.ComputerNameData.Text.ToLower Then
                            CreateRemoteEnforcement(Enforcement, reader1.GetString(1))
                        End If

                    End While

                    reader1.Close()
                    conn1.Close()

                Catch ex As Exception
                    WriteErrorLog("Error - Line(" & Err.Erl & ") - Err#(" & Err.Number & ") - " & ex.StackTrace & " - (" & Err.Description & ")")
                Finally
                    If conn1.State <> ConnectionState.Closed Then
                        conn1.Close()
                    End If
                End Try
            End If
        Else
            Try
                If Type = "All" Then
                    If System.IO.Directory.Exists(MainFrm.str39ServerSharePath & "\Data\Logins\" & MainFrm.UserNameData.Text) Then
                        Dim strLoginFiles() As String = System.IO.Directory.GetFiles(MainFrm.str39ServerSharePath & "\Data\Logins\" & MainFrm.UserNameData.Text, "*.lgn")
                        For Each strComputerName As String In strLoginFiles
                            If strComputerName <> "" Then
                                strComputerName = IO.Path.GetFileNameWithoutExtension(strComputerName)
                                CreateRemoteEnforcement(Enforcement, strComputerName)
                            End If
                        Next
                    End If
                End If
                If Type = "AllExcept" Then
                    If System.IO.Directory.Exists(MainFrm.str39ServerSharePath & "\Data\Logins\" & MainFrm.UserNameData.Text) Then
                        Dim strLoginFiles() As String = System.IO.Directory.GetFiles(MainFrm.str39ServerSharePath & "\Data\Logins\" & MainFrm.UserNameData.Text, "*.lgn")
                        For Each strComputerName As String In strLoginFiles
                            If strComputerName <> "" Then
                                strComputerName = IO.Path.GetFileNameWithoutExtension(strComputerName)
                                If LCase(strComputerName) <> LCase(MainFrm.ComputerNameData.Text) Then
                                    CreateRemoteEnforcement(Enforcement, strComputerName)
                                End If

                            End If
                        Next
                    End If
                End If
            Catch ex As Exception
                WriteErrorLog("Error - Line(" & Err.Erl & ") - Err#(" & Err.Number & ") - " & ex.StackTrace & " - (" & Err.Description & ")")
            Finally

            End Try
        End If
        Return Nothing
    End Function

#Region "Remote Enforcement IAW a already logged in user"

    Public Function CreateRemoteEnforcementToStayLoggedIn(ByVal Enforcement As String, ByVal Computer As String)

        Return Nothing
    End Function

    ''' <summary>
    ''' Appends one record holding the user, computer, domain, short time, date, RandomNumber,
    ''' Message and the second column of the first FinalGroupLst item. Database mode stores a full
    ''' timestamp. File mode writes comma-separated lines with an MM/dd/yyyy date, without quoting,
    ''' so a comma inside Message adds a field. When FinalGroupLst is empty, Item(0) throws, the
    ''' exception is swallowed, and no record is written.
    ''' </summary>
    Public Function WriteLog(ByVal Message As String)
        Dim objWriter As System.IO.StreamWriter = Nothing
        Try
            If MySQL.CheckIfDB = True Then
                MySQL.MySQLupdateRecord("INSERT INTO logfiles VALUES (null,'" & SqlText(MainFrm.UserNameData.Text) & "','" & SqlText(MainFrm.ComputerNameData.Text) & "','" & SqlText(MainFrm.str1DomainName) & "','" & Date.Now.ToString("t") & "','" & Date.Now.ToString("yyyy-MM-dd HH:mm:ss") & "','" & SqlText(MainFrm.RandomNumber) & "','" & SqlText(Message) & "','" & SqlText(MainFrm.FinalGroupLst.Items.Item(0).SubItems(1).Text) & "')")
            Else
                ' File mode writes up to three copies: Logins.log beside the executable, the
                ' user's log on the share when Data\Logs exists, and the share's Data\Logins.log.
                objWriter = New System.IO.StreamWriter(My.Application.Info.DirectoryPath & "\Logins.log", True)
                objWriter.WriteLine(MainFrm.UserNameData.Text & "," & MainFrm.ComputerNameData.Text & "," & MainFrm.str1DomainName & "," & Date.Now.ToString("t") & "," & Date.Now.ToString("MM/dd/yyyy") & "," & MainFrm.RandomNumber & "," & Message & "," & MainFrm.FinalGroupLst.Items.Item(0).SubItems(1).Text)
                objWriter.Close()

                If System.IO.Directory.Exists(MainFrm.ServerShareData.Text & "\Data\Logs") Then
                    objWriter = New System.IO.StreamWriter(MainFrm.ServerShareData.Text & "\Data\Logs\\" & MainFrm.UserNameData.Text & ".log", True)
                    objWriter.WriteLine(MainFrm.UserNameData.Text & "," & MainFrm.ComputerNameData.Text & "," & MainFrm.str1DomainName & "," & Date.Now.ToString("t") & "," & Date.Now.ToString("MM/dd/yyyy") & "," & MainFrm.RandomNumber & "," & Message & "," & MainFrm.FinalGroupLst.Items.Item(0).SubItems(1).Text)
                    objWriter.Close()
                End If

                objWriter = New System.IO.StreamWriter(MainFrm.ServerShareData.Text & "\Data\Logins.log", True)
                objWriter.WriteLine(MainFrm.UserNameData.Text & "," & MainFrm.ComputerNameData.Text & "," & MainFrm.str1DomainName & "," & Date.Now.ToString("t") & "," & Date.Now.ToString("MM/dd/yyyy") & "," & MainFrm.RandomNumber & "," & Message & "," & MainFrm.FinalGroupLst.Items.Item(0).SubItems(1).Text)
                objWriter.Close()
            End If

        Catch ex As Exception
        Finally
            ' Closes a writer that an exception left open. Calling Close again on a writer already
            ' closed has no effect.
            If Not objWriter Is Nothing Then objWriter.Close()
        End Try
        Return Nothing
    End Function
#End Region

    ''' <summary>
    ''' Returns "" for Nothing; otherwise it returns MySqlHelper.EscapeString of the value's text,
    ''' which escapes quotes and backslashes so the value can sit between the single quotes of the
    ''' concatenated SQL.
    ''' </summary>
    Private Function SqlText(ByVal Value As Object) As String
        If Value Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(Value.ToString)
    End Function

End Module
