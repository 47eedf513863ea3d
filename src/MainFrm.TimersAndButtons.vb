' Implements the main form's timer ticks, tray-icon behaviour and button handlers for a client
' that enforces login rules. Several timers add one to a counter on each tick and compare it with
' an interval from the settings. When the counter reaches that interval, the handler shows the
' Enforcement form, writes a log entry, can send one email and can play a sound from the server
' share, or it reloads client settings and polls for remote commands. The form hides to the tray
' when minimised, and a tray double-click or balloon click brings it or a message back. Every
' timer body except one logs exceptions through FileFolderInOut.WriteErrorLog, so one failed tick
' does not stop the next.
Imports System
Imports System.IO

Partial Public Class MainFrm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Counts ticks until strTimeRestrictionTime is reached, so the restriction length is measured
    ''' in timer intervals. The counter goes back to 0 afterwards, so enforcement repeats after each
    ''' full period while the timer runs.
    ''' </summary>
    Private Sub TimeRestrictionTmr_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimeRestrictionTmr.Tick
        Try
            TimeRestrictionCount = TimeRestrictionCount + 1
            If TimeRestrictionCount >= strTimeRestrictionTime Then
                Enforcement.Show()
                Enforcement.SpecialEnforcementLbl.Text = str11TimeRestriction
                Enforcement.EnforcementPicture.Image = My.Resources.Hour_Glass_Stop
                FileFolderInOut.WriteLog("TimeRestriction")
                TimeRestrictionCount = 0
                ' The flag is cleared after sending, so the email goes out once even though
                ' enforcement can repeat.
                If str36SEmailTimeRestriction = True Then
                    FileFolderInOut.SendEmail("The user " & UserNameData.Text & " has logged out (Time Restriction).", "The user " & UserNameData.Text & " has logged out of " & ComputerNameData.Text & " due to a Time Restriction. (" & Now & ")")
                    str36SEmailTimeRestriction = False
                End If
                If str55TimeEnableSoundChk = True Then
                    Dim SndPlayer As New System.Media.SoundPlayer
                    ' The sound is the named .wav under the share's Sounds folder, and it plays
                    ' only if that file exists.
                    If File.Exists(ServerShareData.Text & "\Sounds\" & str56TimeEnableSoundCmbo & ".wav") Then
                        SndPlayer.SoundLocation = ServerShareData.Text & "\Sounds\" & str56TimeEnableSoundCmbo & ".wav"
                        SndPlayer.Load()
                        ' PlayLooping keeps playing until something stops the player, while Play
                        ' plays the sound once in the background.
                        If str57TimeLoopChk = True Then
                            SndPlayer.PlayLooping()
                        Else
                            SndPlayer.Play()
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            FileFolderInOut.WriteErrorLog("Error - Line(" & Err.Erl & ") - Err#(" & Err.Number & ") - " & ex.StackTrace & " - (" & Err.Description & ")")
        End Try
    End Sub
    ''' <summary>
    ''' Opens a pending message only when the balloon title is "New Message Received". The message
    ''' file is named after this computer and read by line number: 1 is a fixed marker, 2 the
    ''' sending user, 3 the sending computer, 4 whether a reply is allowed, 5 the message time, 6
    ''' and 7 the sound and loop flags, 8 the sound name, and 9 the text.
    ''' </summary>
    Private Sub SysTrayIcon_BalloonTipClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles SysTrayIcon.BalloonTipClicked
        Try
            If SysTrayIcon.BalloonTipTitle = "New Message Received" Then
                ' A file whose first line does not match the marker is left alone and nothing is
                ' shown.
                If FileFolderInOut.ReadLine(ServerShareData.Text & "\Data\Remote\Message" & ComputerNameData.Text & ".rmt", 1) = "M329J20218KWOIDJFEIWTL" Then
                    Message.Show()
                    Message.UserWhoSentData.Text = FileFolderInOut.ReadLine(ServerShareData.Text & "\Data\Remote\Message" & ComputerNameData.Text & ".rmt", 2)
                    Message.FromComputerData.Text = FileFolderInOut.ReadLine(ServerShareData.Text & "\Data\Remote\Message" & ComputerNameData.Text & ".rmt", 3)
                    ' CType to Boolean throws if the line is not a Boolean string. The Catch then
                    ' logs the error before the delete runs, so the file stays on the share.
                    str61MessageEnableSoundChk = CType(FileFolderInOut.ReadLine(ServerShareData.Text & "\Data\Remote\Message" & ComputerNameData.Text & ".rmt", 6), Boolean)
                    str63MessageLoopChk = CType(FileFolderInOut.ReadLine(ServerShareData.Text & "\Data\Remote\Message" & ComputerNameData.Text & ".rmt", 7), Boolean)
                    str62MessageEnableSoundCmbo = FileFolderInOut.ReadLine(ServerShareData.Text & "\Data\Remote\Message" & ComputerNameData.Text & ".rmt", 8)
                    Message.MessageTxt.Text = FileFolderInOut.ReadLine(ServerShareData.Text & "\Data\Remote\Message" & ComputerNameData.Text & ".rmt", 9)
                    If FileFolderInOut.ReadLine(ServerShareData.Text & "\Data\Remote\Message" & ComputerNameData.Text & ".rmt", 4) = "True" Then
                        Message.ReplyBtn.Enabled = True
                    End If
                    Message.LastMessageTimeData.Text = FileFolderInOut.ReadLine(ServerShareData.Text & "\Data\Remote\Message" & ComputerNameData.Text & ".rmt", 5)
                    ' Deleting the file after reading it keeps the same message from being shown
                    ' twice.
                    File.Delete(ServerShareData.Text & "\Data\Remote\Message" & ComputerNameData.Text & ".rmt")
                    BalloonTipStop = False
                    If str61MessageEnableSoundChk = True Then
                        Dim SndPlayer As New System.Media.SoundPlayer
                        If File.Exists(ServerShareData.Text & "\Sounds\" & str62MessageEnableSoundCmbo & ".wav") Then
                            SndPlayer.SoundLocation = ServerShareData.Text & "\Sounds\" & str62MessageEnableSoundCmbo & ".wav"
                            SndPlayer.Load()
                            If str63MessageLoopChk = True Then
                                SndPlayer.PlayLooping()
                            Else
                                SndPlayer.Play()
                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            FileFolderInOut.WriteErrorLog("Error - Line(" & Err.Erl & ") - Err#(" & Err.Number & ") - " & ex.StackTrace & " - (" & Err.Description & ")")
        End Try
    End Sub

    ''' <summary>
    ''' Works together with MainFrm_Resize: minimising hides the form and shows the tray icon, and
    ''' this reverses that. It does nothing until FinishedLoading is set.
    ''' </summary>
    Private Sub SysTrayIcon_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SysTrayIcon.MouseDoubleClick
        If FinishedLoading = True Then
            If Me.WindowState = FormWindowState.Minimized Then
                Me.Show()
                Me.WindowState = FormWindowState.Normal
                SysTrayIcon.Visible = False
                ' Refreshes the connection list, since it may have changed while the form was
                ' hidden.
                FileFolderInOut.FindComputerConnections()
                Exit Sub
            Else
                Exit Sub
            End If
        End If
    End Sub

    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    ''' <summary>
    ''' Any minimise, including the one done by CloseBtn, sends the form to the tray instead of the
    ''' taskbar.
    ''' </summary>
    Private Sub MainFrm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Me.WindowState = FormWindowState.Minimized Then
            SysTrayIcon.Visible = True
            Me.Hide()
            Exit Sub
        Else
            Exit Sub
        End If
    End Sub


    Private Sub LogOffAllComputersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Enforces a logoff at a set time of day on the selected weekdays, then disables its own timer
    ''' so it fires once.
    ''' </summary>
    Private Sub ScheduledEnforceTmr_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScheduledEnforceTmr.Tick
        Try
            ' A short starting interval is raised to 19 seconds. That still gives at least three
            ' ticks in each minute, so the minute-level time match below cannot be skipped.
            If ScheduledEnforceTmr.Interval < 2000 Then ScheduledEnforceTmr.Interval = 19000
            ' In VB, And binds tighter than Or, so each day flag pairs only with its own day name.
            ' For example, str15Monday True on a Monday passes whatever the other flags are.
            If str14Sunday = True And Date.Now.ToString("dddd") = "Sunday" Or str15Monday = True And Date.Now.ToString("dddd") = "Monday" Or str16Tuesday = True And Date.Now.ToString("dddd") = "Tuesday" Or str17Wednesday = True And Date.Now.ToString("dddd") = "Wednesday" Or str18Thursday = True And Date.Now.ToString("dddd") = "Thursday" Or str19Friday = True And Date.Now.ToString("dddd") = "Friday" Or str20Saturday = True And Date.Now.ToString("dddd") = "Saturday" Then
                ScheduledLogOffData.Text = str13SpecificTime
                ' The time is compared to the minute. Any tick inside the matching minute
                ' triggers, and the timer is disabled in the same branch so the later ticks in
                ' that minute do not trigger again.
                If str13SpecificTime = GeneralSystem.TimeAmPm(Date.Now.Hour, Date.Now.Minute) Then
                    Enforcement.Show()
                    Enforcement.SpecialEnforcementLbl.Text = str21SchEnfEnforcement
                    Enforcement.EnforcementPicture.Image = My.Resources.Clock_Alarm_Stop
                    FileFolderInOut.WriteLog("ScheduledTime")
                    ScheduledEnforceTmr.Enabled = False
                    If str37SEmailSpecificTime = True Then
                        FileFolderInOut.SendEmail("The user " & UserNameData.Text & " has logged out (Specific Time).", "The user " & UserNameData.Text & " has logged out of " & ComputerNameData.Text & " due to a Specific Time Restriction. (" & Now & ")")
                        str37SEmailSpecificTime = False
                    End If
                    If str58SchEnableSoundChk = True Then
                        Dim SndPlayer As New System.Media.SoundPlayer
                        If File.Exists(ServerShareData.Text & "\Sounds\" & str59SchEnableSoundCmbo & ".wav") Then
                            SndPlayer.SoundLocation = ServerShareData.Text & "\Sounds\" & str59SchEnableSoundCmbo & ".wav"
                            SndPlayer.Load()
                            If str60SchLoopChk = True Then
                                SndPlayer.PlayLooping()
                            Else
                                SndPlayer.Play()
                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            FileFolderInOut.WriteErrorLog("Error - Line(" & Err.Erl & ") - Err#(" & Err.Number & ") - " & ex.StackTrace & " - (" & Err.Description & ")")
        End Try
    End Sub

    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub CurrentSettingsGrp_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CurrentSettingsGrp.Enter

    End Sub

    ''' <summary>
    ''' Toggles between the collapsed and advanced views. After a successful unlock the password box
    ''' holds "simple", so the next click runs the first branch and collapses the form again.
    ''' </summary>
    Private Sub AdvancedBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AdvancedBtn.Click
        Try
            PasswordBoxData.Visible = True
            PasswordBoxData.Focus()
            ' This branch runs first and clears the box, so after a collapse the unlock check
            ' below compares an empty box, not "simple".
            If PasswordBoxData.Text = "simple" Then
                Me.Height = 362
                ' Setting Text raises PasswordBoxData_TextChanged, which sets the button caption
                ' to "Enter". The caption is set again on the next line so that it reads
                ' "Advanced".
                PasswordBoxData.Text = ""
                AdvancedBtn.Text = "Advanced"
                PasswordBoxData.Visible = False
                AdminViewGrp.Visible = False
                FinalGroupLst.Visible = False
                AdvancedBtn.ImageIndex = 0
                Me.BackgroundImage = My.Resources.ClientBackground_Collapsed
            End If
            ' An empty stored password is replaced by the default in the program's settings, so the
            ' advanced view can always be unlocked.
            If str68Password = "" Then
                str68Password = My.Settings.DefaultAdminPassword
            End If
            If PasswordBoxData.Text = str68Password Then
                AdminViewGrp.Visible = True
                FinalGroupLst.Visible = True
                Me.Height = 578
                ' Writing "simple" fires TextChanged too, so the "Simple" caption has to be
                ' assigned after this line.
                PasswordBoxData.Text = "simple"
                PasswordBoxData.Visible = False
                AdvancedBtn.Text = "Simple"
                AdvancedBtn.ImageIndex = 1
                Me.BackgroundImage = My.Resources.ClientBackground1
            End If
        Catch ex As Exception
            FileFolderInOut.WriteErrorLog("Error - Line(" & Err.Erl & ") - Err#(" & Err.Number & ") - " & ex.StackTrace & " - (" & Err.Description & ")")
        End Try
    End Sub


    ''' <summary>
    ''' Once the user types, pressing Enter clicks AdvancedBtn because it becomes the AcceptButton,
    ''' and that click checks the password.
    ''' </summary>
    Private Sub PasswordBoxData_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasswordBoxData.TextChanged
        AdvancedBtn.Text = "Enter"
        Me.AcceptButton = AdvancedBtn
    End Sub

    Private Sub CloseBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseBtn.Click
        ' Minimising raises Resize, which hides the form to the tray, so the window is never
        ' actually closed.
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub UnlockToolBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnlockToolBtn.Click
        PasswordToolData.Visible = True
        PasswordToolData.Focus()
    End Sub

    Private Sub RefreshToolBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshToolBtn.Click
        FileFolderInOut.FindComputerConnections()
    End Sub

    ''' <summary>
    ''' Counts ticks up to str44RemoteConnectionInterval, and the label shows the progress as
    ''' "(count/interval)". For example, with an interval of 5 the fifth tick acts and resets the
    ''' count to 0.
    ''' </summary>
    Private Sub RemoteCmdsTmr_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoteCmdsTmr.Tick
        Try
            RemoteCommandsTimerCount = RemoteCommandsTimerCount + 1
            DeleteMeLbl.Text = "(" & RemoteCommandsTimerCount & "/" & str44RemoteConnectionInterval & ")"
            If RemoteCommandsTimerCount >= str44RemoteConnectionInterval Then
                If str43EnableRemoteCmds = True Or str65MessageEnabled = True Then
                    ' When reloads are synchronised, ReadClientFileTmr runs RemoteExeFile instead,
                    ' so skipping it here keeps it from running twice.
                    If str74SyncReloads = False Then
                        FileFolderInOut.RemoteExeFile()
                    End If
                    ProgressBarScrollTmr.Interval = GeneralSystem.ScrollBarStep(str44RemoteConnectionInterval)
                End If

                ' HibernationStarted marks a wake from sleep. The login is registered with the
                ' server again and the connections are recounted before the limit is checked.
                If Me.HibernationStarted = True Then
                    Me.LoggingOut = False
                    FileFolderInOut.AddLoginToServer(UserNameData.Text, ComputerNameData.Text)
                    FileFolderInOut.FindComputerConnections()
                    ' "No Limit" skips the check. Otherwise enforcement happens only when the
                    ' count is strictly over the limit, so a limit of 2 with 2 logins passes.
                    If LoginsAllowedData.Text <> "No Limit" Then
                        If Int(CurrentLoginsData.Text) > str2LimitOfLogins Then
                            If str71AfterClientAwakesEnforce = True Then
                                Enforcement.Show()
                                Enforcement.SpecialEnforcementLbl.Text = "Startup"
                                FileFolderInOut.WriteLog("LoginsExceededAfterWake")
                                If str5EnableSound = True Then
                                    Dim SndPlayer As New System.Media.SoundPlayer
                                    If File.Exists(ServerShareData.Text & "\Sounds\" & str6WaveFileName & ".wav") Then
                                        SndPlayer.SoundLocation = ServerShareData.Text & "\Sounds\" & str6WaveFileName & ".wav"
                                        SndPlayer.Load()
                                        If str7LoopSound = True Then
                                            SndPlayer.PlayLooping()
                                        Else
                                            SndPlayer.Play()
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                    ' Cleared so that the wake-up check runs only once per hibernation.
                    Me.HibernationStarted = False
                End If
                RemoteCommandsTimerCount = 0
                RemoteConnectProgress.Value = 0
            End If
        Catch ex As Exception
            FileFolderInOut.WriteErrorLog("Error - Line(" & Err.Erl & ") - Err#(" & Err.Number & ") - " & ex.StackTrace & " - (" & Err.Description & ")")
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the client settings and re-registers the login every str66ReloadSettingsInterval
    ''' ticks. The file name comes from the second column of the first FinalGroupLst row, so that
    ''' list must not be empty.
    ''' </summary>
    Private Sub ReadClientFileTmr_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReadClientFileTmr.Tick
        Try
            ReadClientFileTmrCount = ReadClientFileTmrCount + 1
            ReloadClientDisplayLbl.Text = "(" & ReadClientFileTmrCount & "/" & str66ReloadSettingsInterval & ")"
            If ReadClientFileTmrCount >= str66ReloadSettingsInterval Then
                If str64ReloadClientSettings = True Then
                    FileFolderInOut.ReadClientFile(FinalGroupLst.Items(0).SubItems(1).Text)
                    If str74SyncReloads = True Then
                        If str43EnableRemoteCmds = True Or str65MessageEnabled = True Then
                            FileFolderInOut.RemoteExeFile()
                        End If
                    End If
                End If
                ' The login is not re-registered while logging out, so this computer does not
                ' appear logged in again.
                If Me.LoggingOut = False Then
                    FileFolderInOut.AddLoginToServer(UserNameData.Text, ComputerNameData.Text)
                End If
                ReadClientFileTmrCount = 0
            End If
            ' The maximum is reset on every tick so that a reloaded interval takes effect.
            ReloadClientProgress.Maximum = str66ReloadSettingsInterval
            ' A Value above Maximum would throw, so the bar is updated only while the count is
            ' within range.
            If ReadClientFileTmrCount <= str66ReloadSettingsInterval Then
                ReloadClientProgress.Value = ReadClientFileTmrCount
            End If
            If MySQL.CheckIfDB = True Then
            End If
        Catch ex As Exception
            FileFolderInOut.WriteErrorLog("Error - Line(" & Err.Erl & ") - Err#(" & Err.Number & ") - " & ex.StackTrace & " - (" & Err.Description & ")")
        End Try
    End Sub

    ''' <summary>
    ''' Puts each counter one tick short of its interval, so the next tick of each timer reloads
    ''' settings and polls for commands. For example, with an interval of 10 the counter becomes 9
    ''' and the next tick makes it 10. An interval of 0 makes a progress value of -1, which throws,
    ''' and the empty Catch swallows that.
    ''' </summary>
    Private Sub ReloadNowBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReloadNowBtn.Click
        Try
            ReadClientFileTmrCount = str66ReloadSettingsInterval - 1
            RemoteCommandsTimerCount = str44RemoteConnectionInterval - 1
            ReloadClientProgress.Value = str66ReloadSettingsInterval - 1
            RemoteConnectProgress.Value = str44RemoteConnectionInterval - 1
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Parses the login time shown on the form and splits the elapsed time into parts. Days is the
    ''' whole number of days, while Hours (0 to 23) and Minutes (0 to 59) are what remains. For
    ''' example, 26 hours 5 minutes shows as 1, 2 and 5.
    ''' </summary>
    Private Sub LoggedInTimeTmr_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoggedInTimeTmr.Tick
        Try
            ' Assigning text to a Date converts it under the current culture, and text that cannot
            ' be parsed ends up in the error log.
            Dim Login As Date = LoginTimeData.Text
            DaysLoggedInData.Text = (Now - Login).Days
            HoursLoggedInData.Text = (Now - Login).Hours
            MinutesLoggedInData.Text = (Now - Login).Minutes
        Catch ex As Exception
            FileFolderInOut.WriteErrorLog("Error - Line(" & Err.Erl & ") - Err#(" & Err.Number & ") - " & ex.StackTrace & " - (" & Err.Description & ")")
        End Try
    End Sub

    Private Sub RefreshLoggedInComputersBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshLoggedInComputersBtn.Click
    End Sub

    Private Sub RemoteLogoutBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoteLogoutBtn.Click
    End Sub

    Private Sub RemoteRestartBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoteRestartBtn.Click
    End Sub

    Private Sub RemoteShutdownBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoteShutdownBtn.Click
    End Sub

    Private Sub RemoteLogoutBtn2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoteLogoutBtn2.Click
    End Sub

    Private Sub RemoteRestartBtn2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoteRestartBtn2.Click
    End Sub

    Private Sub RemoteShutdownBtn2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoteShutdownBtn2.Click
    End Sub

    Private Sub SysTrayMenu_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs)

    End Sub

    ''' <summary>
    ''' Sends a logoff to each selected computer. intIndex steps through SelectedItems in parallel
    ''' with the For Each, so each item is sent once. With no selection, the first lookup fails
    ''' silently under On Error Resume Next and the loop has nothing to visit.
    ''' </summary>
    Private Sub RemoteLogoutBtn3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoteLogoutBtn3.Click
        On Error Resume Next
        If MsgBox("Are you sure you want to remotely logout the selected computer(s)?", MsgBoxStyle.YesNo, "Are you sure?") = MsgBoxResult.Yes Then
            Dim intIndex As Object = 0
            Dim MyComputer As Object = ComputersLst.SelectedItems.Item(intIndex)
            For Each MyComputer In ComputersLst.SelectedItems
                FileFolderInOut.CreateRemoteEnforcement("LogOff", ComputersLst.SelectedItems.Item(intIndex).text)
                intIndex = intIndex + 1
            Next
        End If
    End Sub

    ''' <summary>
    ''' Works the same way as the logoff handler, but sends "Reboot" to each selected computer.
    ''' </summary>
    Private Sub RemoteRestartBtn3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoteRestartBtn3.Click
        On Error Resume Next
        If MsgBox("Are you sure you want to remotely restart the selected computer(s)?", MsgBoxStyle.YesNo, "Are you sure?") = MsgBoxResult.Yes Then
            Dim intIndex As Object = 0
            Dim MyComputer As Object = ComputersLst.SelectedItems.Item(intIndex)
            For Each MyComputer In ComputersLst.SelectedItems
                FileFolderInOut.CreateRemoteEnforcement("Reboot", ComputersLst.SelectedItems.Item(intIndex).text)
                intIndex = intIndex + 1
            Next
        End If
    End Sub
End Class
