' Delivers a pending remote message to this computer and loads and hands on email settings,
' reading from a MySQL database when MySQL.CheckIfDB is True and from files under the server share
' otherwise. RemoteMessage reads the message stored for this computer and domain, then either
' opens the Message form, playing a sound resolved by SoundFilePath, or shows a tray balloon.
' LoadEmailSettings fills the email fields on MainFrm. SendEmail writes those fields into an
' encrypted Email.txt and starts SendEmail.exe. RemoteMessage, LoadEmailSettings and SendEmail log
' exceptions through WriteErrorLog instead of throwing, and return Nothing.
Imports System.IO
Imports MySql.Data.MySqlClient

Partial Module FileFolderInOut

    ''' <summary>
    ''' Acts on the message for the computer name in MainFrm.ComputerNameData and the domain in
    ''' MainFrm.str1DomainName. Its effect lies in the Message form, the MainFrm sound fields and
    ''' the tray icon, not in the return value. In database mode the row is deleted before any test
    ''' on it, so a message is acted on at most once even when messaging is switched off.
    ''' </summary>
    Function RemoteMessage()

        If MySQL.CheckIfDB = True Then

            Dim MyConn As MySqlConnection
            Dim MyCmd As MySqlCommand
            Dim SQL As String
            Dim MyReader As MySqlDataReader
            MyConn = New MySqlConnection(MySQL.LoadDBSettings())
            Try

                Dim str195EnabledMessage As String
                Dim str196FromUser As String
                Dim str197FromComputer As String
                Dim str198ReplyEnabled As String
                Dim str199EnableSound As String
                Dim str200Loop As String
                Dim str201SoundFile As String
                Dim str202Message As String
                Dim str203Time As String
                ' SELECT * is read by column position below, so a change to the column order of
                ' the remote table changes which value lands in which variable.
                SQL = "SELECT * FROM remote WHERE ComputerName=@ComputerName AND DomainName=@DomainName AND TypeOfRemote='RemoteMessage'"
                MyCmd = New MySqlCommand(SQL, MyConn)
                MyCmd.Parameters.AddWithValue("@ComputerName", If(MainFrm.ComputerNameData.Text, ""))
                MyCmd.Parameters.AddWithValue("@DomainName", If(MainFrm.str1DomainName, ""))
                MyConn.Open()

                MyReader = MyCmd.ExecuteReader

                ' Each row overwrites the variables, so when several rows match, the last one read
                ' is used. When none match, the variables stay Nothing, the test on
                ' str195EnabledMessage fails, and the Else branch runs.
                While MyReader.Read
                    ' Column positions used: 7 enabled flag, 2 sender, 6 reply flag, 8 sound flag,
                    ' 9 loop flag, 11 sound name, 5 message text, 10 time.
                    str195EnabledMessage = MyReader.GetString(7)
                    str196FromUser = MyReader.GetString(2)

                    str198ReplyEnabled = MyReader.GetString(6)
                    str197FromComputer = MyReader.GetString(2)
                    str199EnableSound = MyReader.GetString(8)
                    str200Loop = MyReader.GetString(9)
                    str201SoundFile = MyReader.GetString(11)
                    str202Message = MyReader.GetString(5)

                    str203Time = MyReader.GetString(10)

                End While

                MyReader.Close()

                MyConn.Close()
                If MainFrm.HibernationStarted = False Then
                    MainFrm.LoggingOut = True
                End If
                ' Built as a single SQL string for MySQLupdateRecord. Each value goes through
                ' MySqlHelper.EscapeString so that a quote inside a name cannot end the literal.
                MySQL.MySQLupdateRecord("DELETE FROM remote WHERE ComputerName='" & MySqlHelper.EscapeString(If(MainFrm.ComputerNameData.Text, "")) & "' AND DomainName='" & MySqlHelper.EscapeString(If(MainFrm.str1DomainName, "")) & "' AND TypeOfRemote='RemoteMessage'")
                ' The enabled flag is text, so only the exact string "True" opens the form. Any
                ' other value leads to the balloon branch.
                If str195EnabledMessage = "True" Then
                    If MainFrm.str65MessageEnabled = True Then
                        Message.Show()
                        Message.UserWhoSentData.Text = str196FromUser
                        Message.FromComputerData.Text = str197FromComputer
                        ' The sound settings are copied from the message onto MainFrm, so the
                        ' sound test below uses the values the message carries.
                        MainFrm.str61MessageEnableSoundChk = str199EnableSound
                        MainFrm.str63MessageLoopChk = str200Loop
                        MainFrm.str62MessageEnableSoundCmbo = str201SoundFile
                        Message.MessageTxt.Text = str202Message
                        If str198ReplyEnabled = "True" Then
                            Message.ReplyBtn.Enabled = True
                        End If
                        Message.LastMessageTimeData.Text = str203Time
                        If MainFrm.str61MessageEnableSoundChk = True Then
                            Dim player As New System.Media.SoundPlayer
                            ' No sound plays when SoundFilePath returns Nothing or the .wav file
                            ' does not exist. The form is still shown either way.
                            Dim soundPath As String = SoundFilePath(MainFrm.str62MessageEnableSoundCmbo)
                            If soundPath IsNot Nothing AndAlso IO.File.Exists(soundPath) Then
                                player.SoundLocation = soundPath
                                player.Load()
                                If MainFrm.str63MessageLoopChk = True Then
                                    ' PlayLooping repeats the sound until Stop is called on this
                                    ' player. Play sounds it once without waiting.
                                    player.PlayLooping()
                                Else
                                    player.Play()
                                End If
                            End If

                        End If
                        ' Also removes any .rmt file for this computer that the file-based path
                        ' would otherwise pick up later.
                        If IO.File.Exists(MainFrm.ServerShareData.Text & "\Data\Remote\Message" & MainFrm.ComputerNameData.Text & ".rmt") Then
                            IO.File.Delete(MainFrm.ServerShareData.Text & "\Data\Remote\Message" & MainFrm.ComputerNameData.Text & ".rmt")
                        End If
                    End If
                Else
                    If MainFrm.str65MessageEnabled = True Then
                        ' BalloonTipStop is set once the balloon shows, so later calls do not show
                        ' it again until the flag is cleared.
                        If MainFrm.BalloonTipStop = False Then

                            MainFrm.SysTrayIcon.BalloonTipTitle = "New Message Received"
                            MainFrm.SysTrayIcon.BalloonTipText = "You have a new message from " & str196FromUser & "." & vbCrLf & vbCrLf & "(Click here to view)"
                            MainFrm.SysTrayIcon.ShowBalloonTip(0)
                            MainFrm.BalloonTipStop = True
                        End If
                    Else

                    End If

                End If

            Catch ex As Exception

                WriteErrorLog("Error - Line(" & Err.Erl & ") - Err#(" & Err.Number & ") - " & ex.StackTrace & " - (" & Err.Description & ")")

            Finally
                ' Closes the connection when an exception was thrown after it was opened and
                ' before the normal Close ran.
                If MyConn.State = ConnectionState.Closed Then

                Else
                    MyConn.Close()
                End If

            End Try
        Else
            Dim objReader As System.IO.StreamReader = Nothing
            Try

                Dim str195EnabledMessage As String
                Dim str196FromUser As String
                Dim str197FromComputer As String
                Dim str198ReplyEnabled As String
                Dim str199EnableSound As String
                Dim str200Loop As String
                Dim str201SoundFile As String
                Dim str202Message As String
                Dim str203Time As String
                Dim str204Check As String
                ' Reads Message<ComputerName>.rmt under Data\Remote on the share. When the file is
                ' absent, nothing happens.
                If File.Exists(MainFrm.ServerShareData.Text & "\Data\Remote\Message" & MainFrm.ComputerNameData.Text & ".rmt") Then
                    objReader = New System.IO.StreamReader(MainFrm.ServerShareData.Text & "\Data\Remote\Message" & MainFrm.ComputerNameData.Text & ".rmt")
                    Dim sLine As String = ""
                    Dim lineCount As Integer
                    ' Each line is decrypted on its own, in this order: check value, sender,
                    ' computer, reply flag, time, sound flag, loop flag, sound name, message text,
                    ' enabled flag. Lines after the tenth are read and ignored. A shorter file
                    ' leaves the later fields as Nothing.
                    Do
                        sLine = objReader.ReadLine()
                        If sLine IsNot Nothing Then
                            lineCount = lineCount + 1
                            If lineCount = 1 Then
                                str204Check = Crypto.Decrypt(sLine, "ENCRYPTION_KEY_PLACEHOLDER")
                            End If
                            If lineCount = 2 Then
                                str196FromUser = Crypto.Decrypt(sLine, "ENCRYPTION_KEY_PLACEHOLDER")
                            End If
                            If lineCount = 3 Then
                                str197FromComputer = Crypto.Decrypt(sLine, "ENCRYPTION_KEY_PLACEHOLDER")
                            End If
                            If lineCount = 4 Then
                                str198ReplyEnabled = Crypto.Decrypt(sLine, "ENCRYPTION_KEY_PLACEHOLDER")
                            End If
                            If lineCount = 5 Then
                                str203Time = Crypto.Decrypt(sLine, "ENCRYPTION_KEY_PLACEHOLDER")
                            End If
                            If lineCount = 6 Then
                                str199EnableSound = Crypto.Decrypt(sLine, "ENCRYPTION_KEY_PLACEHOLDER")
                            End If
                            If lineCount = 7 Then
                                str200Loop = Crypto.Decrypt(sLine, "ENCRYPTION_KEY_PLACEHOLDER")
                            End If
                            If lineCount = 8 Then
                                str201SoundFile = Crypto.Decrypt(sLine, "ENCRYPTION_KEY_PLACEHOLDER")
                            End If
                            If lineCount = 9 Then
                                str202Message = Crypto.Decrypt(sLine, "ENCRYPTION_KEY_PLACEHOLDER")
                            End If
                            If lineCount = 10 Then
                                str195EnabledMessage = Crypto.Decrypt(sLine, "ENCRYPTION_KEY_PLACEHOLDER")
                            End If
                        End If
                    Loop Until sLine Is Nothing
                    objReader.Close()
                    If str195EnabledMessage = "True" Then
                        ' The first line must decrypt to this fixed string. If it does not,
                        ' nothing is shown and the file is left in place.
                        If str204Check = "M329J20218KWOIDJFEIWTL" Then
                            If MainFrm.str65MessageEnabled = True Then
                                Message.Show()
                                Message.UserWhoSentData.Text = str196FromUser
                                Message.FromComputerData.Text = str197FromComputer
                                MainFrm.str61MessageEnableSoundChk = str199EnableSound
                                MainFrm.str63MessageLoopChk = str200Loop
                                MainFrm.str62MessageEnableSoundCmbo = str201SoundFile
                                Message.MessageTxt.Text = str202Message
                                If str198ReplyEnabled = "True" Then
                                    Message.ReplyBtn.Enabled = True
                                End If
                                Message.LastMessageTimeData.Text = str203Time
                                ' The file is removed once the message has been shown, before its
                                ' sound, so a sound that fails to load does not bring it back. If
                                ' messaging is switched off, an enabled message's file stays for a
                                ' later call.
                                If IO.File.Exists(MainFrm.ServerShareData.Text & "\Data\Remote\Message" & MainFrm.ComputerNameData.Text & ".rmt") Then
                                    IO.File.Delete(MainFrm.ServerShareData.Text & "\Data\Remote\Message" & MainFrm.ComputerNameData.Text & ".rmt")
                                End If
                                If MainFrm.str61MessageEnableSoundChk = True Then
                                    Dim player As New System.Media.SoundPlayer
                                    Dim soundPath As String = SoundFilePath(MainFrm.str62MessageEnableSoundCmbo)
                                    If soundPath IsNot Nothing AndAlso IO.File.Exists(soundPath) Then
                                        player.SoundLocation = soundPath
                                        player.Load()
                                        If MainFrm.str63MessageLoopChk = True Then
                                            player.PlayLooping()
                                        Else
                                            player.Play()
                                        End If
                                    End If

                                End If

                            End If
                        End If


                    Else
                        ' For a message whose flag is not "True", the file is kept while messaging
                        ' is enabled. The balloon then shows once, guarded by BalloonTipStop. When
                        ' messaging is disabled, the file is deleted instead.
                        If MainFrm.str65MessageEnabled = True Then
                            If MainFrm.BalloonTipStop = False Then

                                MainFrm.SysTrayIcon.BalloonTipTitle = "New Message Received"
                                MainFrm.SysTrayIcon.BalloonTipText = "You have a new message from " & str196FromUser & "." & vbCrLf & vbCrLf & "(Click here to view)"
                                MainFrm.SysTrayIcon.ShowBalloonTip(0)
                                MainFrm.BalloonTipStop = True
                            End If
                        Else
                            If IO.File.Exists(MainFrm.ServerShareData.Text & "\Data\Remote\Message" & MainFrm.ComputerNameData.Text & ".rmt") Then
                                IO.File.Delete(MainFrm.ServerShareData.Text & "\Data\Remote\Message" & MainFrm.ComputerNameData.Text & ".rmt")
                            End If

                        End If


                    End If


                End If
            Catch ex As Exception

                WriteErrorLog("Error - Line(" & Err.Erl & ") - Err#(" & Err.Number & ") - " & ex.StackTrace & " - (" & Err.Description & ")")

            Finally
                ' Closes the reader when an exception was thrown before the normal Close.
                If Not objReader Is Nothing Then objReader.Close()
            End Try
        End If

        Return Nothing

    End Function

    ''' <summary>
    ''' Resolves a sound name to a .wav file in the Sounds folder of the share. For example, share
    ''' \\srv\data and name Ding resolve to \\srv\data\Sounds\Ding.wav. A name such as ..\x resolves
    ''' outside that folder, fails the prefix test, and gives Nothing.
    ''' </summary>
    Private Function SoundFilePath(ByVal soundName As String) As String
        Try
            Dim soundFolder As String = Path.GetFullPath(MainFrm.ServerShareData.Text & "\Sounds\")
            Dim candidate As String = Path.GetFullPath(soundFolder & soundName & ".wav")
            ' GetFullPath has already folded any .. segments, so the prefix test is made on the
            ' final path. The comparison ignores case, matching Windows paths.
            If candidate.StartsWith(soundFolder, StringComparison.OrdinalIgnoreCase) Then
                Return candidate
            End If
        Catch ex As Exception
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Fills MainFrm.EmailServer, EmailSender, EmailRecipient, SendEmailAuthenticated,
    ''' EmailUserName and EmailPassword. SendEmail reads those fields, so this method must run
    ''' first. When no source has data, the fields keep their earlier values.
    ''' </summary>
    Public Function LoadEmailSettings()
        If MySQL.CheckIfDB = True Then
            Dim MyConn As MySqlConnection
            Dim MyCmd As MySqlCommand
            Dim SQL As String
            Dim MyReader As MySqlDataReader
            MyConn = New MySqlConnection(MySQL.LoadDBSettings())
            Try
                ' Counting first skips opening a reader on an empty table. When the table has
                ' several rows, the last one read wins.
                If MySQL.MySQLCountRowsInQuery("SELECT * FROM email") > 0 Then
                    SQL = "SELECT * FROM email"
                    MyCmd = New MySqlCommand(SQL, MyConn)
                    MyConn.Open()

                    MyReader = MyCmd.ExecuteReader

                    While MyReader.Read

                        MainFrm.EmailServer = MyReader.GetString(1)
                        MainFrm.EmailSender = MyReader.GetString(2)
                        MainFrm.EmailRecipient = MyReader.GetString(3)
                        MainFrm.SendEmailAuthenticated = MyReader.GetString(4)
                        ' In the database only the user name and password columns are stored
                        ' encrypted. The other columns are taken as plain text.
                        MainFrm.EmailUserName = Crypto.Decrypt(MyReader.GetString(5), "ENCRYPTION_KEY_PLACEHOLDER")

                        MainFrm.EmailPassword = Crypto.Decrypt(MyReader.GetString(6), "ENCRYPTION_KEY_PLACEHOLDER")

                    End While

                    MyReader.Close()

                    MyConn.Close()
                End If
            Catch ex As Exception
                WriteErrorLog("Error - Line(" & Err.Erl & ") - Err#(" & Err.Number & ") - " & ex.StackTrace & " - (" & Err.Description & ")")
                ' The connection is closed here, in the Catch, because the Finally is empty. A
                ' normal run closes it inside the Try.
                If MyConn.State = ConnectionState.Closed Then

                Else
                    MyConn.Close()
                End If
            Finally

            End Try
        Else
            Dim objReader As System.IO.StreamReader = Nothing
            Try
                ' Email.ini holds six encrypted lines: server, sender, recipient, authenticated
                ' flag, user name, password. Missing lines leave the matching fields unchanged.
                If File.Exists(MainFrm.ServerShareData.Text & "\Ini\Email\Email.ini") Then
                    objReader = New System.IO.StreamReader(MainFrm.ServerShareData.Text & "\Ini\Email\Email.ini")
                    Dim sLine As String = ""
                    Dim lineCount As Integer
                    Do
                        sLine = objReader.ReadLine()
                        If sLine IsNot Nothing Then
                            lineCount = lineCount + 1
                            If lineCount = 1 Then
                                MainFrm.EmailServer = Crypto.Decrypt(sLine, "ENCRYPTION_KEY_PLACEHOLDER")
                            End If
                            If lineCount = 2 Then
                                MainFrm.EmailSender = Crypto.Decrypt(sLine, "ENCRYPTION_KEY_PLACEHOLDER")
                            End If
                            If lineCount = 3 Then
                                MainFrm.EmailRecipient = Crypto.Decrypt(sLine, "ENCRYPTION_KEY_PLACEHOLDER")
                            End If
                            If lineCount = 4 Then
                                MainFrm.SendEmailAuthenticated = Crypto.Decrypt(sLine, "ENCRYPTION_KEY_PLACEHOLDER")
                            End If
                            If lineCount = 5 Then
                                MainFrm.EmailUserName = Crypto.Decrypt(sLine, "ENCRYPTION_KEY_PLACEHOLDER")
                            End If
                            If lineCount = 6 Then
                                MainFrm.EmailPassword = Crypto.Decrypt(sLine, "ENCRYPTION_KEY_PLACEHOLDER")
                            End If
                        End If
                    Loop Until sLine Is Nothing
                    objReader.Close()
                Else

                End If
            Catch ex As Exception

                WriteErrorLog("Error - Line(" & Err.Erl & ") - Err#(" & Err.Number & ") - " & ex.StackTrace & " - (" & Err.Description & ")")

            Finally
                If Not objReader Is Nothing Then objReader.Close()
            End Try

        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Does nothing, and logs nothing, unless SendEmail.exe is present in the application
    ''' directory. Because StreamWriter is opened without append, Email.txt is overwritten on each
    ''' call.
    ''' </summary>
    Public Function SendEmail(strSubject As String, strBody As String)
        Dim writer As StreamWriter = Nothing
        Try

            If IO.File.Exists(My.Application.Info.DirectoryPath & "\SendEmail.exe") Then
                writer = New StreamWriter(My.Application.Info.DirectoryPath & "\Email.txt")
                ' Email.txt line order: fixed check string, authenticated flag, server, recipient,
                ' subject, sender, two blank lines, body, user name, password, and a final "True".
                ' The blank lines are written unencrypted. This order differs from Email.ini.
                writer.WriteLine(Crypto.Encrypt("JWI39SJK2039", "ENCRYPTION_KEY_PLACEHOLDER"))
                writer.WriteLine(Crypto.Encrypt(MainFrm.SendEmailAuthenticated, "ENCRYPTION_KEY_PLACEHOLDER"))
                writer.WriteLine(Crypto.Encrypt(MainFrm.EmailServer, "ENCRYPTION_KEY_PLACEHOLDER"))
                writer.WriteLine(Crypto.Encrypt(MainFrm.EmailRecipient, "ENCRYPTION_KEY_PLACEHOLDER"))
                writer.WriteLine(Crypto.Encrypt(strSubject, "ENCRYPTION_KEY_PLACEHOLDER"))
                writer.WriteLine(Crypto.Encrypt(MainFrm.EmailSender, "ENCRYPTION_KEY_PLACEHOLDER"))
                writer.WriteLine("")
                writer.WriteLine("")
                writer.WriteLine(Crypto.Encrypt(strBody, "ENCRYPTION_KEY_PLACEHOLDER"))
                writer.WriteLine(Crypto.Encrypt(MainFrm.EmailUserName, "ENCRYPTION_KEY_PLACEHOLDER"))
                writer.WriteLine(Crypto.Encrypt(MainFrm.EmailPassword, "ENCRYPTION_KEY_PLACEHOLDER"))
                writer.WriteLine(Crypto.Encrypt("True", "ENCRYPTION_KEY_PLACEHOLDER"))
                ' The file is closed before SendEmail.exe starts, so the full content is on disk
                ' when that process reads it. Process.Start does not wait for it to finish.
                writer.Close()
                Process.Start(My.Application.Info.DirectoryPath & "\SendEmail.exe")
            Else
            End If
        Catch ex As Exception

            WriteErrorLog("Error - Line(" & Err.Erl & ") - Err#(" & Err.Number & ") - " & ex.StackTrace & " - (" & Err.Description & ")")

        Finally
            ' Closes the writer when an exception was thrown before the normal Close. Closing an
            ' already closed StreamWriter does not throw.
            If Not writer Is Nothing Then writer.Close()
        End Try
        Return Nothing

    End Function

End Module
