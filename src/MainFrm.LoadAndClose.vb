Imports Microsoft.Win32
Imports System.Drawing
Imports System.Diagnostics
Imports System.Windows.Forms
Imports MySql.Data.MySqlClient
Imports System.IO
Imports System.Media

Partial Public Class MainFrm
    Inherits System.Windows.Forms.Form

    Private Sub MainFrm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try


            ' Closing from the window only hides it to the tray, so this computer's login stays
            ' recorded on the server. Only other close reasons log out, remove it and send the
            ' logout email.
            If e.CloseReason = CloseReason.UserClosing Then
                WindowState = FormWindowState.Minimized
                ShowInTaskbar = False
                e.Cancel = True
            Else
                WriteLog("Logout")
                If str34SEmailLogOut = True Then
                    SendEmail("The user " & UserNameData.Text & " has logged out.", "The user " & UserNameData.Text & " has logged out of " & ComputerNameData.Text & ". (" & Now & ")")
                End If

                ' Removing both records lets the count on the user's other computers drop.
                RemoveLoginFromServer(UserNameData.Text, ComputerNameData.Text)
                RemoveComputerInfoFromServer(ComputerNameData.Text)
            End If


        Catch ex As Exception
            ' Err.Erl gives the last numbered label reached. This method has no labels, so it
            ' reports 0 here.
            WriteErrorLog("Error - Line(" & Err.Erl & ") - Err#(" & Err.Number & ") - " & ex.StackTrace & " - (" & Err.Description & ")")
        Finally
        End Try
    End Sub

    Private Sub MainFrm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
    End Sub

    Private Sub MainFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try


10:         Me.Height = 360
20:         Me.Width = 637

30:         RandomNumber = GenRandomNumber(10000, 99999)

40:         RandomNumber = DateTime.Now.ToString("MMddyyhhmmss.") & RandomNumber

50:         WindowState = FormWindowState.Minimized
60:         Me.Hide()

            ' SystemEvents events are static and hold a reference to this form for as long as the
            ' handlers stay attached.
            AddHandler SystemEvents.PowerModeChanged, AddressOf Me.PowerModeChanged

            AddHandler SystemEvents.SessionEnding, AddressOf Me.SessionEnding

70:         FirstLoginTime = Now
80:         LoginTimeData.Text = FirstLoginTime


90:         ComputersLst.View = View.Details
100:        FinalGroupLst.View = View.Details

110:        columnheader = New ColumnHeader
120:        columnheader.Text = "Groups3"
130:        ComputersLst.Columns.Add(columnheader)

            columnheader = New ColumnHeader
            columnheader.Text = "Priority"
            FinalGroupLst.Columns.Add(columnheader)


            columnheader = New ColumnHeader
            columnheader.Text = "User or Group Name"
            FinalGroupLst.Columns.Add(columnheader)


            columnheader = New ColumnHeader
            columnheader.Text = "Type"
            FinalGroupLst.Columns.Add(columnheader)


200:        ServerShareData.Text = ReadLine(My.Application.Info.DirectoryPath & "\dmn-setup.dmn", 1)
            ' Names are lowercased so they build the same server paths and database values on
            ' every computer.
            UserNameData.Text = LCase(Environment.UserName)
            ComputerNameData.Text = LCase(Environment.MachineName)


            LoadEmailSettings()

            str1DomainName = ReadLine(My.Application.Info.DirectoryPath & "\dmn-setup.dmn", 2)


250:        CALCheck()

            If CheckIfDB() = True Then
                DBPictureBox.Visible = True

                NoOfCALsOnShareData.Text = MySQLCountRowsInQuery("SELECT * FROM policy")

            Else


300:            If Directory.Exists(ServerShareData.Text & "\Data\Policy") Then
                    NoOfCALsOnShareData.Text = CountFiles(ServerShareData.Text & "\Data\Policy", "*.ply", False)
                Else
                    NoOfCALsOnShareData.ForeColor = Color.Red
                    NoOfCALsOnShareData.Text = "\Data\Policy does not exist!"
                End If
                '*** Name: Count Logins
                '*** Desc: Counts the user's all of the user's number of logins.


            End If


            ' The login count is taken here, before AddLoginToServer below runs for this computer, so
            ' it counts the other logins only. The database counts computerinfo rows for user and
            ' domain, and the share counts .lgn files in the user's folder.
            If CheckIfDB() = True Then

340:            CurrentLoginsData.Text = MySQLCountRowsInQuery("SELECT * FROM computerinfo WHERE UserName='" & SqlEscape(UserNameData.Text) & "' AND DomainName='" & SqlEscape(str1DomainName) & "'")


            Else
350:            CurrentLoginsData.Text = CountFiles(ServerShareData.Text & "\Data\Logins\" & UserNameData.Text, "*.lgn", False)
            End If

            Dim version As FileVersionInfo = FileVersionInfo.GetVersionInfo(Application.ExecutablePath)

360:        Me.Text = "Limit Logins - " & version.FileVersion

            'Import all of the Users Groups!!
370:        GroupsBelongingToLst.Items.Add(GetUserGroups(str1DomainName, UserNameData.Text))

400:        FindAllEnabledGroups()

            ' With no enabled group or user, the program ends here without recording a login. This
            ' also protects the Items(0) read below.
            If FinalGroupLst.Items.Count < 1 Then End

            ' A width of -2 sizes each column to fit its header and contents.
            For Each columnheader In FinalGroupLst.Columns
                columnheader.Width = -2

            Next
            ' Only the first row's "User or Group Name" column picks the client settings that are
            ' loaded.
            ReadClientFile(FinalGroupLst.Items(0).SubItems(1).Text)
            AddLoginToServer(UserNameData.Text, ComputerNameData.Text)



450:        CheckIfTrialVersion()
            FindComputerConnections()


            ' One timer serves both remote commands and messages, so it runs if either is enabled.
            If str43EnableRemoteCmds = True Or str65MessageEnabled = True Then
                RemoteCmdsTmr.Enabled = True

            End If



            '*** Name: Send Email
            '*** Desc: Sends an email if the option
            '*** is set to send an email when a user logs into their computer.
460:        If str33SEmailLogin = True Then
                SendEmail("The user " & UserNameData.Text & " has logged in.", "The user " & UserNameData.Text & " has logged into " & ComputerNameData.Text & ". (" & Now & ")")
            End If


            ' LoginsAllowedData is compared as text, so only the exact string "No Limit" skips
            ' enforcement.
            If LoginsAllowedData.Text = "No Limit" Then
                '*** Name: No Enforcement
                '*** Desc: There is no enforcement!
                '*** Date: 17/05/09

            Else


480:            If Int(CurrentLoginsData.Text) >= str2LimitOfLogins Then
                    '*** Name: Limit Logins Exceeded
                    '*** Desc: If the user's number of logins is above the user's limit
                    '*** of logins, then show them the enforcement form.
                    '*** Date: 10/02/09
                    Enforcement.Show()


                    ' Int() throws on a count that is not numeric, such as an error message.
                    ' Control then jumps to the Catch, which skips the timers and time restriction
                    ' setup below.
                    WriteLog("LoginsExceeded")


                    '*** Name: Play Sound
                    '*** Desc: If the option to play a sound is true, then play a sound.
                    If str5EnableSound = True Then

                        ' If the wave file is missing from the share's Sounds folder, nothing
                        ' plays and no error is raised.
                        Dim SndPlayer As New SoundPlayer

490:                    If File.Exists(ServerShareData.Text & "\Sounds\" & str6WaveFileName & ".wav") Then
                            SndPlayer.SoundLocation = ServerShareData.Text & "\Sounds\" & str6WaveFileName & ".wav"

                            ' Load reads the whole file before playing, so a slow share delays the
                            ' rest of Load.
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








            '*** Name: Scroll Bar Time
            '*** Desc: Sets the amount of time before the scroll bar advances.
520:        ProgressBarScrollTmr.Interval = ScrollBarStep(str44RemoteConnectionInterval)

550:        If str8TimeResEnabled = True Then
                ' The amount as entered is kept for display, because str9AmountOfTime is converted
                ' to seconds below.
                Dim strAmountAsEntered As String = str9AmountOfTime

                TimeRestrictionTmr.Enabled = True
                '*** Name: Time Restriction
                '*** Desc: This sub changes the str9AmountOfTime to another time unit.
                If str10SecMinHr = "Minutes" Then
                    ' For example, 5 Minutes becomes 300 seconds. Any unit other than Minutes or
                    ' Hours is left as seconds.
                    str9AmountOfTime = str9AmountOfTime * 60
                End If

                If str10SecMinHr = "Hours" Then
                    ' Two multiplications turn hours into seconds, so 2 Hours becomes 7200.
                    str9AmountOfTime = str9AmountOfTime * 60
                    str9AmountOfTime = str9AmountOfTime * 60
                End If
                TimeRestrictionData.Text = strAmountAsEntered & " " & str10SecMinHr
                strTimeRestrictionTime = str9AmountOfTime
            End If



570:        ChangeLanguage(str67ClientLanguage)

            If str12SchEnforce = True Then ScheduledEnforceTmr.Enabled = True


            For Each columnheader In ComputersLst.Columns
                columnheader.Width = -2

            Next


            '*** Name: Write Log
            '*** Desc: Logs that Limit Logins has been start.

590:        WriteLog("Login")


        Catch ex As Exception
            WriteErrorLog("Error - Line(" & Err.Erl & ") - Err#(" & Err.Number & ") - " & ex.StackTrace & " - (" & Err.Description & ")")
        Finally
            ' FinishedLoading is set even when Load failed partway.
            FinishedLoading = True
        End Try
    End Sub
    Private Sub PowerModeChanged(ByVal sender As Object, ByVal e As Microsoft.Win32.PowerModeChangedEventArgs)


        Select Case e.Mode
            ' Resume takes no action here, so nothing restores the login that Suspend removed.
            Case PowerModes.Resume


            Case PowerModes.Suspend

                ' Suspend clears this computer's login and marks it as hibernated only when that
                ' option is on.
                If str70SuspendRemoveConnection = True Then
                    '*** Name: Hibernated
                    HibernationStarted = True
                    '*** Desc: Removes the computer name from the server.
                    RemoveLoginFromServer(UserNameData.Text, ComputerNameData.Text)

                    RemoveComputerInfoFromServer(ComputerNameData.Text)

                    If CheckIfDB() = True Then


                        ' This keeps a single hibernated row per computer and domain. The first
                        ' suspend inserts the row, and later ones update it.
                        If MySQLCountRowsInQuery("SELECT * FROM hibernated WHERE " &
                                                 "ComputerName = '" & SqlEscape(ComputerNameData.Text) & "' AND DomainName = '" & SqlEscape(str1DomainName) & "'") = 0 Then

                            ' The values are positional, so they must match the table's column
                            ' order. The date uses the 24-hour yyyy-MM-dd HH:mm:ss form.
                            MySQLupdateRecord("INSERT INTO hibernated VALUES (null,'" & SqlEscape(UserNameData.Text) & "','" &
                                              SqlEscape(ComputerNameData.Text) & "','" &
                                              SqlEscape(str1DomainName) & "','" &
                                              DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & "')")
                        Else

                            MySQLupdateRecord("UPDATE hibernated SET UserName='" & SqlEscape(UserNameData.Text) & "', DomainName='" & SqlEscape(str1DomainName) & "', ComputerName='" & SqlEscape(ComputerNameData.Text) & "', " &
                                              "DateHibernated='" & DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & "' WHERE ComputerName = '" & SqlEscape(ComputerNameData.Text) & "' AND DomainName = '" & SqlEscape(str1DomainName) & "'")
                        End If


                    End If
                Else
                End If
        End Select


    End Sub

    ''' <summary>
    ''' The result is only valid inside single-quoted SQL string literals. Nothing becomes an empty
    ''' string.
    ''' </summary>
    Private Function SqlEscape(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(value)
    End Function

    Private Sub SessionEnding(ByVal sender As Object, ByVal e As Microsoft.Win32.SessionEndingEventArgs)
        ' Neither session end reason takes any action here.
        Select Case e.Reason

            Case SessionEndReasons.Logoff
            Case SessionEndReasons.SystemShutdown
        End Select

    End Sub

    Private Sub ProgressBarScrollTmr_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProgressBarScrollTmr.Tick
        ' Each tick advances the bar by its Step value. The tick interval was set in Load from
        ' ScrollBarStep.
        RemoteConnectProgress.PerformStep()
    End Sub
End Class
