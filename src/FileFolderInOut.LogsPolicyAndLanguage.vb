' Provides logging, login-recording, interface-language and trial-expiry helpers that all read
' shared state from MainFrm, such as the user name, computer name and server share path.
' WriteErrorLog appends one comma-separated record to a local log and to logs on the share. The
' other three routines report their exceptions through WriteErrorLog. CALCheck records the user's
' login either as a row in the policy table or, without a database, as a pair of .ply files.
' ChangeLanguage copies a language file from the share and applies its entries to MainFrm captions
' by position, and CheckIfTrialVersion can end the process when no key file is on the share.
Imports System
Imports System.IO
Imports MySql.Data.MySqlClient
Imports System.Windows.Forms
Imports System.Diagnostics

Partial Module FileFolderInOut
    ''' <summary>
    ''' Appends one record to up to three files and returns Nothing. The record holds the user,
    ''' computer, short time, MM/dd/yyyy date, MainFrm.RandomNumber, the executable's file version
    ''' and then Message. Exceptions are caught and ignored, so if one write throws, the later files
    ''' are skipped and the caller is not told.
    ''' </summary>
    Public Function WriteErrorLog(ByVal Message As String)

        ' Read outside the Try, so an exception raised here reaches the caller instead of being
        ' swallowed.
        Dim VersionInfo As FileVersionInfo = FileVersionInfo.GetVersionInfo(Application.ExecutablePath)

        Try
            Dim Writer = New StreamWriter(My.Application.Info.DirectoryPath & "\Error.log", True)
            ' Fields are joined with bare commas. For user "jo" on computer "PC1" the record
            ' begins "jo,PC1," followed by the time, date, number, version and message.
            Writer.WriteLine(MainFrm.UserNameData.Text & "," & MainFrm.ComputerNameData.Text & "," & DateTime.Now.ToString("t") & "," & DateTime.Now.ToString("MM/dd/yyyy") & "," & MainFrm.RandomNumber & "," & VersionInfo.FileVersion & "," & Message)
            Writer.Close()
            ' The per-user log on the share is written only when Data\Logs already exists; the
            ' folder is never created here.
            If Directory.Exists(MainFrm.ServerShareData.Text & "\Data\Logs") Then
                Writer = New StreamWriter(MainFrm.ServerShareData.Text & "\Data\Logs\\" & MainFrm.UserNameData.Text & "-Error.log", True)
                Writer.WriteLine(MainFrm.UserNameData.Text & "," & MainFrm.ComputerNameData.Text & "," & DateTime.Now.ToString("t") & "," & DateTime.Now.ToString("MM/dd/yyyy") & "," & MainFrm.RandomNumber & "," & VersionInfo.FileVersion & "," & Message)
                Writer.Close()
            End If
            ' Written with no existence check, so an unreachable share throws here and ends up in
            ' the empty Catch.
            Writer = New StreamWriter(MainFrm.ServerShareData.Text & "\Data\Error.log", True)
            Writer.WriteLine(MainFrm.UserNameData.Text & "," & MainFrm.ComputerNameData.Text & "," & DateTime.Now.ToString("t") & "," & DateTime.Now.ToString("MM/dd/yyyy") & "," & MainFrm.RandomNumber & "," & VersionInfo.FileVersion & "," & Message)
            Writer.Close()
        Catch ex As Exception

        Finally

        End Try

        Return Nothing
    End Function
    ''' <summary>
    ''' Records that the current user has logged in, using MySQL.CheckIfDB to choose between the
    ''' database and .ply files. Returns Nothing.
    ''' </summary>
    Public Function CALCheck()
        If MySQL.CheckIfDB = True Then

            Try

                ' Inserts only when no policy row matches both UserName and DomainName, so an
                ' existing row keeps its first timestamp. Both values go through
                ' MySqlHelper.EscapeString before being placed inside the quotes.
                If MySQL.MySQLCountRowsInQuery("SELECT * FROM policy WHERE UserName='" & MySqlHelper.EscapeString(MainFrm.UserNameData.Text) & "' AND DomainName='" & MySqlHelper.EscapeString(MainFrm.str1DomainName) & "'") = 0 Then

                    ' The leading null fills the first column. The timestamp uses the 24-hour
                    ' yyyy-MM-dd HH:mm:ss form, so half past two in the afternoon is stored with a
                    ' time of 14:30:00.
                    Call MySQL.MySQLupdateRecord("INSERT INTO policy VALUES (null,'" & MySqlHelper.EscapeString(MainFrm.UserNameData.Text) & "','" & MySqlHelper.EscapeString(MainFrm.str1DomainName) & "','" & DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & "')")
                Else

                End If


            Catch ex As Exception
                ' The logged message combines the VB error number, the exception's stack trace and
                ' the error description.
                WriteErrorLog("Error - Line(" & Err.Erl & ") - Err#(" & Err.Number & ") - " & ex.StackTrace & " - (" & Err.Description & ")")
            Finally

            End Try
        Else


            Try


                If File.Exists(My.Application.Info.DirectoryPath & "\" & MainFrm.UserNameData.Text & ".ply") = True And File.Exists(MainFrm.ServerShareData.Text & "\Data\Policy\" & MainFrm.UserNameData.Text & ".ply") = False Then
                End If
                ' Without a database, the local <user>.ply file is overwritten (append is False)
                ' with two lines: the short date, then the short time.
                Dim objFile = New StreamWriter(My.Application.Info.DirectoryPath & "\" & MainFrm.UserNameData.Text & ".ply", False)
                objFile.WriteLine(DateTime.Now.ToString("d"))
                objFile.WriteLine(DateTime.Now.ToString("t"))
                objFile.Close()

                ' The share copy is written after the local one. If the share path fails, the
                ' local file has already been updated and the failure is only logged.
                Dim objFile2 = New StreamWriter(MainFrm.ServerShareData.Text & "\Data\Policy\" & MainFrm.UserNameData.Text & ".ply", False)
                objFile2.WriteLine(DateTime.Now.ToString("d"))
                objFile2.WriteLine(DateTime.Now.ToString("t"))
                objFile2.Close()
            Catch ex As Exception
                WriteErrorLog("Error - Line(" & Err.Erl & ") - Err#(" & Err.Number & ") - " & ex.StackTrace & " - (" & Err.Description & ")")
            Finally

            End Try
        End If

        Return Nothing
    End Function


    ''' <summary>
    ''' Applies a translation only when Language is not "English"; passing "English" leaves every
    ''' caption as it is. Returns Nothing.
    ''' </summary>
    Public Function ChangeLanguage(ByVal Language As String)


        Try
            If Language <> "English" Then

                ' When the share has <Language>.ini, it overwrites the local Language.ini.
                ' Otherwise any Language.ini already in the program folder is used as it stands.
                If File.Exists(MainFrm.ServerShareData.Text & "\Languages\" & Language & ".ini") = True Then
                    File.Copy(MainFrm.ServerShareData.Text & "\Languages\" & Language & ".ini", My.Application.Info.DirectoryPath & "\Language.ini", True)

                Else

                End If

                If File.Exists(My.Application.Info.DirectoryPath & "\Language.ini") = True Then
                    Dim Reader = New StreamReader(My.Application.Info.DirectoryPath & "\Language.ini")
                    ' Entries are matched by 1-based position. The first entry is read but not
                    ' applied, entries 2 through 41 each set a caption, and anything after entry
                    ' 41 is read and discarded. A shorter file leaves the remaining captions
                    ' unchanged.
                    Dim line As String = Reader.ReadLine()
                    Dim i As Integer = 0
                    Do While Not line Is Nothing
                        i = i + 1
                        If i = 2 Then
                            MainFrm.LoggedInComputersGrp.Text = line
                        End If
                        If i = 3 Then
                            MainFrm.CurrentSettingsGrp.Text = line
                        End If
                        If i = 4 Then
                            MainFrm.AdminViewGrp.Text = line
                        End If
                        If i = 5 Then
                            MainFrm.GroupsPriorityLbl.Text = line
                        End If
                        If i = 6 Then
                            MainFrm.RemoteLogoutBtn3.Text = line
                        End If
                        If i = 7 Then
                            MainFrm.RemoteRestartBtn3.Text = line
                        End If
                        If i = 8 Then
                            MainFrm.RemoteShutdownBtn3.Text = line
                        End If
                        If i = 9 Then
                            MainFrm.RefreshLoggedInComputersBtn.ToolTipText = line
                        End If
                        If i = 10 Then
                            MainFrm.UserNameLbl.Text = line
                        End If
                        If i = 11 Then
                            MainFrm.ComputerNameLbl.Text = line
                        End If
                        If i = 12 Then
                            MainFrm.LoginsAllowedLbl.Text = line
                        End If
                        If i = 13 Then
                            MainFrm.CurrentLoginsLbl.Text = line
                        End If
                        If i = 14 Then
                            MainFrm.EnforcementLbl.Text = line
                        End If
                        If i = 15 Then
                            MainFrm.SecondsLbl.Text = line
                        End If
                        If i = 16 Then
                            MainFrm.TimeRestrictionLbl.Text = line
                        End If
                        If i = 17 Then
                            MainFrm.ScheduledLogOffLbl.Text = line
                        End If
                        If i = 18 Then
                            MainFrm.SoundLbl.Text = line
                        End If
                        If i = 19 Then
                            MainFrm.LoginTimeLbl.Text = line
                        End If
                        If i = 20 Then
                            MainFrm.AdvancedBtn.Text = line
                        End If
                        If i = 21 Then
                            MainFrm.CloseBtn.Text = line
                        End If
                        If i = 22 Then
                            MainFrm.RemoteCommandsLbl.Text = line
                        End If
                        If i = 23 Then
                            MainFrm.ServerShareLbl.Text = line
                        End If
                        If i = 24 Then
                            MainFrm.PolicySetFromLbl.Text = line
                        End If
                        If i = 25 Then
                            MainFrm.UserSettingsOnShareLbl.Text = line
                        End If
                        If i = 26 Then
                            MainFrm.RemoteCmdsTimerLbl.Text = line
                        End If
                        If i = 27 Then
                            MainFrm.ReloadClientFileStatusLbl.Text = line
                        End If
                        If i = 28 Then
                            MainFrm.ReloadNowBtn.Text = line
                        End If
                        If i = 29 Then
                            ' Entries 29 to 31 label FinalGroupLst columns 0 to 2. If the list has
                            ' fewer columns, the indexer throws and no later entries are applied.
                            MainFrm.FinalGroupLst.Columns(0).Text = line
                        End If
                        If i = 30 Then
                            MainFrm.FinalGroupLst.Columns(1).Text = line
                        End If
                        If i = 31 Then
                            MainFrm.FinalGroupLst.Columns(2).Text = line
                        End If
                        If i = 32 Then
                            MainFrm.OpenToolStripMenuItemNEW.Text = line
                        End If
                        If i = 33 Then
                            MainFrm.TasksToolStripMenuItem.Text = line
                        End If
                        If i = 34 Then
                            MainFrm.LogOutToolStripMenuItem2.Text = line
                        End If
                        If i = 35 Then
                            MainFrm.RestartToolStripMenuItem2.Text = line
                        End If
                        If i = 36 Then
                            MainFrm.ShutdownToolStripMenuItem2.Text = line
                        End If
                        If i = 37 Then
                            MainFrm.SuspendToolStripMenuItem2.Text = line
                        End If
                        If i = 38 Then
                            MainFrm.HibernateToolStripMenuItem2.Text = line
                        End If
                        If i = 39 Then
                            MainFrm.LockToolStripMenuItem2.Text = line
                        End If
                        If i = 40 Then
                            ' Entry 40 sets one shared caption on six menu items, and entry 41
                            ' does the same for another six.
                            MainFrm.AllOfMyComputersBesidesThisOneToolStripMenuItem4NEW.Text = line
                            MainFrm.AllOfMyComputersBesidesThisOneToolStripMenuItemNEW.Text = line
                            MainFrm.AllOfMyComputersBesidesThisOneToolStripMenuItem1NEW.Text = line
                            MainFrm.AllOfMyComputersBesidesThisOneToolStripMenuItem2NEW.Text = line
                            MainFrm.AllOfMyComputersBesidesThisOneToolStripMenuItem3NEW.Text = line
                            MainFrm.AllOfMyComputersExceptThisOneToolStripMenuItemNEW.Text = line
                        End If
                        If i = 41 Then
                            MainFrm.AllOfMyComputersINCLUDINGThisOneToolStripMenuItemNEW.Text = line
                            MainFrm.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem1NEW.Text = line
                            MainFrm.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem2NEW.Text = line
                            MainFrm.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem3NEW.Text = line
                            MainFrm.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem4NEW.Text = line
                            MainFrm.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem5NEW.Text = line
                        End If

                        line = Reader.ReadLine()
                    Loop
                    ' Reached only when the loop finishes without an exception.
                    Reader.Close()
                End If
            End If
        Catch ex As Exception
            WriteErrorLog("Error - Line(" & Err.Erl & ") - Err#(" & Err.Number & ") - " & ex.StackTrace & " - (" & Err.Description & ")")
        Finally

        End Try

        Return Nothing
    End Function
    ''' <summary>
    ''' Checks for the share's RegKey.mch file and, when it is missing, compares the current date
    ''' with MainFrm.str41DateOfExpire. Returns Nothing if the process keeps running.
    ''' </summary>
    Public Function CheckIfTrialVersion()


        ' Now.Date.ToString gives the culture's default date-and-time text with a midnight time.
        ' That text is compared as a String, not as a date.
        Dim CurrentDate As String = Now.Date.ToString

        If Not File.Exists(MainFrm.ServerShareData.Text & "\RegKey.mch") = True Then
            ' When CurrentDate is greater than or equal to the stored expiry text, a message is
            ' written through WriteLog. End then stops the whole application at once, so no caller
            ' code runs after it.
            If CurrentDate >= MainFrm.str41DateOfExpire = True Then
                WriteLog("The client trial has expired.")
                End
            End If
        End If
        Return Nothing
    End Function
End Module
