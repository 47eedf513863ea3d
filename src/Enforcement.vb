''' <summary>
''' Counts down a warning and then carries out an enforcement chosen by the text of
''' SpecialEnforcementLbl: "Startup" goes to GeneralSystem.StartupEnforcement, and any other text
''' goes to GeneralSystem.OtherEnforcement. Load takes the count from MainFrm.str3WarningTime,
''' starts EnforcementTmr and applies captions from Language.ini. Shown sets the picture, disables
''' the remote buttons unless the enforcement is Startup, and removes this login and computer from
''' the server. The user can leave by typing the admin password after pressing Cancel, or, for
''' Startup, by sending LogOff, Reboot or PowerOff to computers picked in ComputersLst. Both paths
''' add the login back to the server and close LockOutScrn. CountDownSeconds is shared by the load,
''' tick, cancel and local-logout handlers.
''' </summary>
Public Class Enforcement

    Private columnheader As ColumnHeader
    ''' <summary>
    ''' Seconds left before the enforcement fires. Load and a correct password reset it to
    ''' MainFrm.str3WarningTime, each EnforcementTmr tick lowers it, and LogoutLocallyBtn sets it to
    ''' 1.
    ''' </summary>
    Private CountDownSeconds As Integer

    Private Sub Enforcement_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim LineNumber As Integer

        Try

            ' The countdown starts here, so the warning time has to be read before the timer is
            ' enabled. Otherwise the first tick would see 0 and fire at once.
            CountDownSeconds = MainFrm.str3WarningTime
            CountDownLbl.Text = CountDownSeconds
            EnforcementTmr.Enabled = True

            'If Logging out locally the user will be limited to sending "Special" enforcements remotely...(Logoff, Restart, Shutdown) 
            If MainFrm.str28LockOutScreen = True Then
                LockOutScrn.Show()
            End If

            ComputersLst.View = View.Details

            'List the connections!
            columnheader = New ColumnHeader()
            columnheader.Text = "Computers"
            ComputersLst.Columns.Add(columnheader)

            For Each columnheader In ComputersLst.Columns
                ' A width of -2 makes the ListView size each column to fit its header text.
                columnheader.Width = -2
            Next

            FileFolderInOut.FindComputerConnectionsLockOutScreen()

            If System.IO.File.Exists(My.Application.Info.DirectoryPath & "\Language.ini") = True Then

                Dim Reader As Object = New System.IO.StreamReader(My.Application.Info.DirectoryPath & "\Language.ini")
                Dim line As String = Reader.ReadLine

                Do Until line Is Nothing

                    LineNumber += 1

                    If LineNumber = 48 Then
                        Me.Text = line
                    End If

                    If LineNumber = 49 Then
                        EnforcementDescriptionLbl.Text = line
                    End If

                    If LineNumber = 50 Then
                        LoggedInComputersGrp.Text = line
                    End If

                    If LineNumber = 51 Then
                        StartupDescriptionLbl.Text = line
                    End If

                    If LineNumber = 52 Then
                        RemoteLbl.Text = line
                    End If

                    If LineNumber = 53 Then
                        RemoteLogoutBtn.Text = line
                    End If

                    If LineNumber = 54 Then
                        RemoteRestartBtn.Text = line
                    End If

                    If LineNumber = 55 Then
                        RemoteShutdownBtn.Text = line
                    End If

                    If LineNumber = 56 Then
                        SecondsLbl.Text = line
                    End If

                    If LineNumber = 57 Then
                        LogoutLocallyBtn.Text = line
                    End If

                    If LineNumber = 58 Then
                        CancelBtn.Text = line
                    End If

                    If LineNumber = 59 Then
                        PasswordLbl.Text = line
                    End If

                    line = Reader.ReadLine
                Loop

                Reader.Close()

            End If

        Catch ex As Exception
            ' Errors are only logged. If reading the file fails partway, the captions read so far
            ' stay set, and the rest keep their designer text.
            FileFolderInOut.WriteErrorLog("Error - Line(" & Err.Erl & ") - Err#(" & Err.Number & ") - " & ex.StackTrace & " - (" & Err.Description & ")")
        Finally

        End Try

    End Sub

    Private Sub EnforcementTmr_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles EnforcementTmr.Tick

        Try

            ' The guard keeps the count from going below zero.
            If CountDownSeconds > 0 Then
                CountDownSeconds = CountDownSeconds - 1
            End If

            CountDownLbl.Text = CountDownSeconds
            ' Any count under 1 fires the enforcement. For example, with a warning time of 30, the
            ' thirtieth tick after load brings the count to 0 and triggers it.
            If CountDownSeconds < 1 Then
                If SpecialEnforcementLbl.Text = "Startup" Then
                    GeneralSystem.StartupEnforcement()
                Else
                    'Code for other enforcements (shutting off, hibernating, etc)
                    GeneralSystem.OtherEnforcement(SpecialEnforcementLbl.Text)
                    ' Only hibernate and suspend close this form and both lockout screens after
                    ' the enforcement call. Every other enforcement leaves them open.
                    If SpecialEnforcementLbl.Text = "Force Hibernate" Or SpecialEnforcementLbl.Text = "Force Suspend" Then
                        Close()
                        'Force Close LockOut form
                        LockOutScrn.Close()
                        LockOutScrn2.Close()
                    End If
                End If
                ' Disabling the timer makes the enforcement run once. Resetting the count to 0
                ' keeps the label at zero.
                EnforcementTmr.Enabled = False
                CountDownSeconds = 0
            End If

        Catch ex As Exception
            FileFolderInOut.WriteErrorLog("Error - Line(" & Err.Erl & ") - Err#(" & Err.Number & ") - " & ex.StackTrace & " - (" & Err.Description & ")")
        Finally

        End Try

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        End
    End Sub

    Private Sub BringToFrontTmr_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles BringToFrontTmr.Tick
        ' Each tick sets TopMost again, which keeps the form above other windows while the timer
        ' runs.
        TopMost = True
    End Sub

    Private Sub StopSoundBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim myStopSoundPlayer As New System.Media.SoundPlayer
            myStopSoundPlayer.Stop()
        Catch ex As Exception
            FileFolderInOut.WriteErrorLog("Error - Line(" & Err.Erl & ") - Err#(" & Err.Number & ") - " & ex.StackTrace & " - (" & Err.Description & ")")
        Finally

        End Try

    End Sub

    Private Sub RemoteLogoutBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub RemoteRestartBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub RemoteShutdownBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub CancelBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelBtn.Click
        ' The first press only reveals the password box. Making CancelBtn the AcceptButton lets
        ' Enter in that box run this handler again to check the typed password.
        PasswordLbl.Enabled = True
        PasswordData.Enabled = True
        PasswordLbl.Visible = True
        PasswordData.Visible = True
        AcceptButton = CancelBtn
        PasswordData.Focus()

        ' If no password is stored, the application's DefaultAdminPassword setting becomes the one
        ' to match.
        If MainFrm.str68Password = "" Then
            MainFrm.str68Password = My.Settings.DefaultAdminPassword
        End If

        If PasswordData.Text = MainFrm.str68Password Then
            ' On a match, the countdown stops before the form closes, so no enforcement fires. The
            ' login is then added back to the server, undoing the removal done in Shown.
            EnforcementTmr.Stop()
            CountDownSeconds = MainFrm.str3WarningTime
            LockOutScrn.Close()
            Close()
            FileFolderInOut.AddLoginToServer(MainFrm.UserNameData.Text, MainFrm.ComputerNameData.Text)
        End If

    End Sub


    Private Sub LimitLoggedInTimeTmr_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles LimitLoggedInTimeTmr.Tick

        Try

            Dim LoginDateTime As DateTime
            ' The login time is converted from the label's text. If the text can't be read as a
            ' date, the conversion throws and the error is only logged.
            LoginDateTime = MainFrm.LoginTimeData.Text

            ' These are the parts of the elapsed span, not totals. For example, 27 hours 20
            ' minutes shows as 1 day, 3 hours, 20 minutes.
            DaysLoggedInData.Text = (Now - LoginDateTime).Days
            HoursLoggedInData.Text = (Now - LoginDateTime).Hours
            MinutesLoggedInData.Text = (Now - LoginDateTime).Minutes

        Catch ex As Exception
            FileFolderInOut.WriteErrorLog("Error - Line(" & Err.Erl & ") - Err#(" & Err.Number & ") - " & ex.StackTrace & " - (" & Err.Description & ")")
        Finally

        End Try

    End Sub

    Private Sub RemoteLogoutBtn_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoteLogoutBtn.Click
        ' On Error Resume Next skips any failing statement and goes on with the next one. A failed
        ' call inside the loop does not stop the handler.
        On Error Resume Next
        ' intIndex walks SelectedItems alongside the For Each loop, picking the name sent with
        ' each command. After the loop it holds the number of computers handled.
        Dim intIndex As Object = 0
        Dim MyComputer As Object = ComputersLst.SelectedItems.Item(intIndex)

        For Each MyComputer In ComputersLst.SelectedItems
            ' A command that could not be left for the computer grants nothing.
            If FileFolderInOut.CreateRemoteEnforcement("LogOff", ComputersLst.SelectedItems.Item(intIndex).text) Is Nothing Then Exit Sub
            ' Once a remote logoff has been left for a computer, this computer's login is added
            ' back to the server and both lockout screens are closed.
            FileFolderInOut.AddLoginToServer(MainFrm.UserNameData.Text, MainFrm.ComputerNameData.Text)
            Close()
            LockOutScrn.Close()
            LockOutScrn2.Close()
            intIndex = intIndex + 1
        Next

        ' With no computer selected nothing was sent.
        If intIndex = 0 Then Exit Sub
        MsgBox("You are now permitted to use this computer.  The computer(s) you selected will be forced " & vbNewLine & "to remotely Logout.", MsgBoxStyle.Information, "You may remain logged in.")
    End Sub

    Private Sub RemoteRestartBtn_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoteRestartBtn.Click
        On Error Resume Next
        ' Same flow as the remote logout handler, but it sends "Reboot" to each selected computer.
        Dim intIndex As Object = 0
        Dim MyComputer As Object = ComputersLst.SelectedItems.Item(intIndex)

        For Each MyComputer In ComputersLst.SelectedItems
            ' A command that could not be left for the computer grants nothing.
            If FileFolderInOut.CreateRemoteEnforcement("Reboot", ComputersLst.SelectedItems.Item(intIndex).text) Is Nothing Then Exit Sub
            FileFolderInOut.AddLoginToServer(MainFrm.UserNameData.Text, MainFrm.ComputerNameData.Text)
            Close()
            LockOutScrn.Close()
            LockOutScrn2.Close()
            intIndex = intIndex + 1
        Next

        ' With no computer selected nothing was sent.
        If intIndex = 0 Then Exit Sub
        MsgBox("You are now permitted to use this computer.  The computer(s) you selected will be forced " & vbNewLine & "to remotely Restart.", MsgBoxStyle.Information, "You may remain logged in.")
    End Sub

    Private Sub RemoteShutdownBtn_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoteShutdownBtn.Click
        On Error Resume Next
        ' Same flow as the remote logout handler, but it sends "PowerOff" to each selected
        ' computer.
        Dim intIndex As Object = 0
        Dim MyComputer As Object = ComputersLst.SelectedItems.Item(intIndex)

        For Each MyComputer In ComputersLst.SelectedItems
            ' A command that could not be left for the computer grants nothing.
            If FileFolderInOut.CreateRemoteEnforcement("PowerOff", ComputersLst.SelectedItems.Item(intIndex).text) Is Nothing Then Exit Sub
            FileFolderInOut.AddLoginToServer(MainFrm.UserNameData.Text, MainFrm.ComputerNameData.Text)
            Close()
            LockOutScrn.Close()
            LockOutScrn2.Close()
            intIndex = intIndex + 1
        Next

        ' With no computer selected nothing was sent.
        If intIndex = 0 Then Exit Sub
        MsgBox("You are now permitted to use this computer.  The computer(s) you selected will be forced " & vbNewLine & "to remotely Shutdown.", MsgBoxStyle.Information, "You may remain logged in.")
    End Sub

    Private Sub Enforcement_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' Hibernate and suspend get the stop picture. Startup gets its own picture below.
        If SpecialEnforcementLbl.Text = "Force Hibernate" Or SpecialEnforcementLbl.Text = "Force Suspend" Then
            EnforcementPicture.Image = My.Resources.Display_2_Stop
        End If

        If SpecialEnforcementLbl.Text = "Startup" Then
            EnforcementPicture.Image = My.Resources.DoubleLogin1
        Else
            ' Remote commands are offered only for Startup. Every other enforcement leaves the
            ' user with the countdown, Cancel and LogoutLocallyBtn.
            RemoteLogoutBtn.Enabled = False
            RemoteRestartBtn.Enabled = False
            RemoteShutdownBtn.Enabled = False
            StartupDescriptionLbl.Enabled = False
        End If

        If SpecialEnforcementLbl.Text = "Force Hibernate" Or SpecialEnforcementLbl.Text = "Force Suspend" Then
            ' For hibernate and suspend, the login and computer stay registered on the server
            ' unless str70SuspendRemoveConnection is True. For every other enforcement they are
            ' removed as soon as the form is shown.
            If MainFrm.str70SuspendRemoveConnection = True Then
                FileFolderInOut.RemoveLoginFromServer(MainFrm.UserNameData.Text, MainFrm.ComputerNameData.Text)
                FileFolderInOut.RemoveComputerInfoFromServer(MainFrm.ComputerNameData.Text)
            End If
        Else
            FileFolderInOut.RemoveLoginFromServer(MainFrm.UserNameData.Text, MainFrm.ComputerNameData.Text)
            FileFolderInOut.RemoveComputerInfoFromServer(MainFrm.ComputerNameData.Text)
        End If
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Try
            ' The picture switches to the muted speaker image to show that sound was turned off.
            PictureBox1.Image = My.Resources.Computer_Speaker_Black_Delete
            Dim myStopSoundPlayer As New System.Media.SoundPlayer
            myStopSoundPlayer.Stop()
        Catch ex As Exception
            FileFolderInOut.WriteErrorLog("Error - Line(" & Err.Erl & ") - Err#(" & Err.Number & ") - " & ex.StackTrace & " - (" & Err.Description & ")")
        Finally

        End Try
    End Sub

    Private Sub LogoutLocallyBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogoutLocallyBtn.Click
        ' Setting the count to 1 lets the next EnforcementTmr tick lower it to 0 and run the
        ' enforcement at once, through the same path as a finished countdown.
        CountDownSeconds = 1
    End Sub

End Class
