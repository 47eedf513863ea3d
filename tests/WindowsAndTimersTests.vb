Imports System.Reflection
Imports Microsoft.Win32

''' <summary>
''' The client's work behind the trial check, each driven where the program starts it: a timer's
''' own Tick, a button or menu item clicked, a handler that Windows calls, a dialog answered.
''' MainFrm stays hidden throughout, because showing it runs MainFrm_Load, which ends the process
''' at the trial check.
''' </summary>
<TestFixture>
Public Class WindowsAndTimersTests

    Private ReadOnly Property OwnLogin As String
        Get
            Return Share & "\Data\Logins\" & UserName & "\" & ComputerName & ".lgn"
        End Get
    End Property

    <SetUp>
    Public Sub NewShareAndQuietPolicy()
        NewShare()
        ' A long warning, no lock-out screen, sounds, emails, remote commands or messages, so an
        ' Enforcement window that opens only counts down while the test looks at it.
        Main.str3WarningTime = 60
        Main.str28LockOutScreen = False
        Main.str5EnableSound = False
        Main.str55TimeEnableSoundChk = False
        Main.str58SchEnableSoundChk = False
        Main.str34SEmailLogOut = False
        Main.str36SEmailTimeRestriction = False
        Main.str37SEmailSpecificTime = False
        Main.str43EnableRemoteCmds = False
        Main.str65MessageEnabled = False
        Main.str74SyncReloads = False
    End Sub

    <TearDown>
    Public Sub StopTimersAndWindows()
        Main.ScheduledEnforceTmr.Enabled = False
        CloseWindows()
        Directory.Delete(Share, True)
    End Sub

#Region "Logins exceeded"

    ''' <summary>
    ''' After waking, the RemoteCmdsTmr tick at the interval registers this login again,
    ''' finds two logins where one is allowed, shows the Enforcement window for the startup
    ''' enforcement and logs it.
    ''' </summary>
    <Test>
    Public Sub TickAfterWakingWithTooManyLoginsShowsTheEnforcement()
        AddLgn("pc2")
        Main.LoginsAllowedData.Text = "1"
        Main.str2LimitOfLogins = "1"
        Main.str44RemoteConnectionInterval = 1
        Main.str71AfterClientAwakesEnforce = True
        Main.HibernationStarted = True

        Tick(Main.RemoteCmdsTmr)

        Assert.That(EnforcementWindow.Visible)
        Assert.That(EnforcementWindow.SpecialEnforcementLbl.Text, [Is].EqualTo("Startup"))
        Assert.That(Logged("LoginsExceededAfterWake"))
    End Sub

#End Region

#Region "Enforcement window"

    ''' <summary>
    ''' Logging out another computer selected in the Enforcement window sends it the LogOff
    ''' command and keeps this computer logged in.
    ''' </summary>
    <Test>
    Public Sub RemoteLogoutOfAnotherComputerKeepsThisLogin()
        AddLgn("pc2")
        AddLgn(ComputerName)
        Dim Window As Enforcement = EnforcementWindow
        Window.Show()
        Assert.That(File.Exists(OwnLogin), [Is].False, "the window removes this login")
        Window.ComputersLst.Items.Cast(Of ListViewItem).First(Function(Item) Item.Text = "pc2").Selected = True

        Assert.That(Answering(Sub() Window.RemoteLogoutBtn.PerformClick(), "OK"), [Is].EqualTo(1))

        Assert.That(File.Exists(Share & "\Data\Remote\pc2.rmt"))
        Assert.That(File.Exists(Share & "\Data\Remote\" & ComputerName & ".rmt"), [Is].False)
        Assert.That(File.Exists(OwnLogin))
    End Sub

    ''' <summary>
    ''' Cancel with the default admin password closes the Enforcement window and registers
    ''' this login again.
    ''' </summary>
    <Test>
    Public Sub CancelWithTheAdminPasswordClosesTheWindowAndLogsInAgain()
        AddLgn(ComputerName)
        Main.str68Password = ""
        Dim Window As Enforcement = EnforcementWindow
        Window.Show()
        Window.PasswordData.Text = "limit4you"

        Window.CancelBtn.PerformClick()

        Assert.That(Window.Visible, [Is].False)
        Assert.That(File.Exists(OwnLogin))
    End Sub

    ''' <summary>
    ''' Cancel with a wrong password leaves the Enforcement window open and this computer
    ''' logged out.
    ''' </summary>
    <Test>
    Public Sub CancelWithAWrongPasswordLeavesTheWindowOpen()
        AddLgn(ComputerName)
        Main.str68Password = ""
        Dim Window As Enforcement = EnforcementWindow
        Window.Show()
        Window.PasswordData.Text = "wrong"

        Window.CancelBtn.PerformClick()

        Assert.That(Window.Visible)
        Assert.That(File.Exists(OwnLogin), [Is].False)
    End Sub

    ''' <summary>
    ''' With no computer selected, or with a command that cannot be left on the share, the
    ''' remote logout grants nothing: no message, the window stays and this login stays removed.
    ''' </summary>
    <Test>
    Public Sub RemoteLogoutThatSendsNothingKeepsTheEnforcement()
        AddLgn("pc2")
        AddLgn(ComputerName)
        Dim Window As Enforcement = EnforcementWindow
        Window.Show()

        Assert.That(Answering(Sub() Window.RemoteLogoutBtn.PerformClick(), "OK"), [Is].EqualTo(0), "nothing selected")
        Directory.Delete(Share & "\Data\Remote")
        Window.ComputersLst.Items.Cast(Of ListViewItem).First(Function(Item) Item.Text = "pc2").Selected = True
        Assert.That(Answering(Sub() Window.RemoteLogoutBtn.PerformClick(), "OK"), [Is].EqualTo(0), "command not left")

        Assert.That(Window.Visible)
        Assert.That(File.Exists(OwnLogin), [Is].False)
    End Sub

    ''' <summary>
    ''' With no stored password, the default admin password is the one the program's
    ''' settings hold, for Advanced and for Cancel.
    ''' </summary>
    <Test>
    Public Sub TheDefaultAdminPasswordComesFromTheSettings()
        Dim Settings As Object = Global.LimitLogins3Client.My.MySettings.Default
        Settings("DefaultAdminPassword") = "changed"
        Try
            Main.str68Password = ""
            Main.AdminViewGrp.Visible = False
            Main.PasswordBoxData.Text = "limit4you"
            Click(Main.AdvancedBtn)
            Assert.That(SetVisible(Main.AdminViewGrp), [Is].False)

            Main.str68Password = ""
            Dim Window As Enforcement = EnforcementWindow
            Window.Show()
            Window.PasswordData.Text = "changed"
            Window.CancelBtn.PerformClick()
            Assert.That(Window.Visible, [Is].False)
        Finally
            Settings.Reload()
        End Try
    End Sub

#End Region

#Region "Time restriction"

    ''' <summary>
    ''' The TimeRestrictionTmr tick that reaches the restriction time shows the Enforcement
    ''' window with the configured enforcement and logs it; the tick before does not.
    ''' </summary>
    <Test>
    Public Sub TickReachingTheRestrictionTimeEnforces()
        Main.str8TimeResEnabled = True
        Main.str11TimeRestriction = "Force LogOff"
        SetField("strTimeRestrictionTime", 2)
        SetField("TimeRestrictionCount", 0)

        Tick(Main.TimeRestrictionTmr)
        Assert.That(Application.OpenForms.OfType(Of Enforcement).Any(), [Is].False)
        Tick(Main.TimeRestrictionTmr)

        Assert.That(EnforcementWindow.Visible)
        Assert.That(EnforcementWindow.SpecialEnforcementLbl.Text, [Is].EqualTo("Force LogOff"))
        Assert.That(Logged("TimeRestriction"))
    End Sub

#End Region

#Region "Scheduled enforcement"

    ''' <summary>
    ''' On an enabled weekday at the specific time, the ScheduledEnforceTmr tick shows the
    ''' Enforcement window and stops the timer.
    ''' </summary>
    <Test>
    Public Sub TickAtTheSpecificTimeOnAnEnabledDayEnforces()
        Main.str12SchEnforce = True
        Main.str21SchEnfEnforcement = "Force PowerOff"
        SetToday(True)
        Main.ScheduledEnforceTmr.Enabled = True
        Main.str13SpecificTime = GeneralSystem.TimeAmPm(Now.Hour, Now.Minute)

        Tick(Main.ScheduledEnforceTmr)

        Assert.That(EnforcementWindow.Visible)
        Assert.That(EnforcementWindow.SpecialEnforcementLbl.Text, [Is].EqualTo("Force PowerOff"))
        Assert.That(Main.ScheduledEnforceTmr.Enabled, [Is].False)
    End Sub

    ''' <summary>
    ''' At the specific time on a day that is not enabled (every other day is), the tick
    ''' does nothing.
    ''' </summary>
    <Test>
    Public Sub TickOnADayThatIsNotEnabledDoesNothing()
        Main.str12SchEnforce = True
        SetToday(False)
        Main.ScheduledEnforceTmr.Enabled = True
        Main.str13SpecificTime = GeneralSystem.TimeAmPm(Now.Hour, Now.Minute)

        Tick(Main.ScheduledEnforceTmr)

        Assert.That(Application.OpenForms.OfType(Of Enforcement).Any(), [Is].False)
        Assert.That(Main.ScheduledEnforceTmr.Enabled)
    End Sub

#End Region

#Region "Send remote commands"

    ''' <summary>
    ''' Tasks, Log Out, all of my computers besides this one, answered Yes, leaves the LogOff
    ''' command for each of the user's other computers and none for this one.
    ''' </summary>
    <Test>
    Public Sub LogOutAllButThisOneSendsToEachOtherComputer()
        AddLgn("pc2")
        AddLgn("pc3")
        AddLgn(ComputerName)
        Main.AllOfMyComputersBesidesThisOneToolStripMenuItem4NEW.Enabled = True

        Assert.That(Answering(Sub() Main.AllOfMyComputersBesidesThisOneToolStripMenuItem4NEW.PerformClick(), "Yes"), [Is].EqualTo(1))

        For Each Computer As String In {"pc2", "pc3"}
            Assert.That(File.Exists(Share & "\Data\Remote\" & Computer & ".rmt"), Computer)
            Assert.That(File.Exists(Share & "\Data\Remote\" & Computer & ".one"), Computer)
        Next
        Assert.That(File.Exists(Share & "\Data\Remote\" & ComputerName & ".rmt"), [Is].False)
    End Sub

    ''' <summary>
    ''' With only this computer logged in, the same item says there is no other computer
    ''' and sends nothing.
    ''' </summary>
    <Test>
    Public Sub LogOutAllButThisOneWithNoOtherComputerSendsNothing()
        AddLgn(ComputerName)
        Main.AllOfMyComputersBesidesThisOneToolStripMenuItem4NEW.Enabled = True

        Assert.That(Answering(Sub() Main.AllOfMyComputersBesidesThisOneToolStripMenuItem4NEW.PerformClick(), "Yes", "OK"), [Is].EqualTo(2))

        Assert.That(Directory.GetFiles(Share & "\Data\Remote"), [Is].Empty)
    End Sub

    ''' <summary>
    ''' Settings that deny log off, shutdown, restart and suspend (lines 25, 26, 27, 73)
    ''' disable their menu items and buttons.
    ''' </summary>
    <Test>
    Public Sub SettingsWithoutPermissionsDisableTheCommands()
        WritePolicy(New Dictionary(Of Integer, String) From {{25, "False"}, {26, "False"}, {27, "False"}, {73, "False"}})
        Dim Items As ToolStripItem() = {Main.LogOutToolStripMenuItem2, Main.AllOfMyComputersBesidesThisOneToolStripMenuItem4NEW, Main.AllOfMyComputersINCLUDINGThisOneToolStripMenuItemNEW,
                                        Main.ShutdownToolStripMenuItem2, Main.AllOfMyComputersBesidesThisOneToolStripMenuItem1NEW, Main.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem2NEW,
                                        Main.RestartToolStripMenuItem2, Main.AllOfMyComputersBesidesThisOneToolStripMenuItemNEW, Main.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem1NEW,
                                        Main.SuspendToolStripMenuItem2, Main.HibernateToolStripMenuItem2, Main.LockToolStripMenuItem2,
                                        Main.AllOfMyComputersBesidesThisOneToolStripMenuItem2NEW, Main.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem3NEW,
                                        Main.AllOfMyComputersBesidesThisOneToolStripMenuItem3NEW, Main.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem4NEW,
                                        Main.AllOfMyComputersExceptThisOneToolStripMenuItemNEW, Main.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem5NEW,
                                        Main.RemoteLogoutBtn3, Main.RemoteShutdownBtn3, Main.RemoteRestartBtn3}
        ' Allowed until read, so settings that were not read would leave everything enabled.
        Main.str25SendLogOff = True
        Main.str26SendShutdown = True
        Main.str27SendRestart = True
        Main.str73RemoteSuspendEnabled = True

        FileFolderInOut.ReadClientFile("Everyone")

        Assert.That(Items.Where(Function(Item) Item.Enabled).Select(Function(Item) Item.Name), [Is].Empty)
    End Sub

    ''' <summary>
    ''' Lock, all of my computers including this one, with only this computer logged in,
    ''' leaves the Lock command for this computer.
    ''' </summary>
    <Test>
    Public Sub LockAllIncludingThisOneLocksThisComputerWhenAlone()
        AddLgn(ComputerName)
        Main.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem5NEW.Enabled = True

        Assert.That(Answering(Sub() Main.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem5NEW.PerformClick(), "Yes", "OK"), [Is].EqualTo(1))

        Assert.That(File.Exists(Share & "\Data\Remote\" & ComputerName & ".rmt"))
    End Sub

#End Region

#Region "Logged-in computers"

    ''' <summary>
    ''' Database mode: Refresh lists the user's computers from computerinfo, not another
    ''' user's, and counts them.
    ''' </summary>
    <Test>
    Public Sub RefreshListsTheUsersComputersFromTheDatabase()
        UseDatabase()
        For Each Row As String() In {New String() {ComputerName, UserName}, New String() {"pc2", UserName}, New String() {"pc9", "someoneelse"}}
            Sql("INSERT INTO computerinfo (ComputerName, UserName, DomainName) VALUES (@p0, @p1, 'localhost')", Row(0), Row(1))
        Next

        Main.RefreshToolBtn.PerformClick()

        Assert.That(Main.ComputersLst.Items.Cast(Of ListViewItem).Select(Function(Item) Item.Text), [Is].EqualTo({ComputerName, "pc2"}))
        Assert.That(Main.CurrentLoginsData.Text, [Is].EqualTo("2"))
    End Sub

#End Region

#Region "Main window"

    ''' <summary>
    ''' Advanced with the admin password typed opens the advanced view.
    ''' </summary>
    <Test>
    Public Sub AdvancedWithThePasswordOpensTheAdvancedView()
        Main.str68Password = ""
        Main.PasswordBoxData.Text = "limit4you"

        Click(Main.AdvancedBtn)

        Assert.That(SetVisible(Main.AdminViewGrp))
        Assert.That(Main.AdvancedBtn.Text, [Is].EqualTo("Simple"))
    End Sub

    ''' <summary>
    ''' Advanced with a wrong password keeps the advanced view closed.
    ''' </summary>
    <Test>
    Public Sub AdvancedWithAWrongPasswordKeepsItClosed()
        Main.str68Password = ""
        Main.AdminViewGrp.Visible = False
        Main.PasswordBoxData.Text = "wrong"

        Click(Main.AdvancedBtn)

        Assert.That(SetVisible(Main.AdminViewGrp), [Is].False)
    End Sub

    ''' <summary>
    ''' Advanced clicked again on the open advanced view collapses it.
    ''' </summary>
    <Test>
    Public Sub AdvancedClickedAgainCollapsesTheView()
        Main.str68Password = ""
        Main.PasswordBoxData.Text = "limit4you"
        Click(Main.AdvancedBtn)

        Click(Main.AdvancedBtn)

        Assert.That(SetVisible(Main.AdminViewGrp), [Is].False)
        Assert.That(Main.AdvancedBtn.Text, [Is].EqualTo("Advanced"))
    End Sub

#End Region

#Region "Reload settings and check in"

    ''' <summary>
    ''' The ReadClientFileTmr tick at the interval reloads the settings changed on the share
    ''' and registers this login.
    ''' </summary>
    <Test>
    Public Sub TickAtTheIntervalReloadsTheSettingsAndChecksIn()
        WritePolicy(New Dictionary(Of Integer, String) From {{2, "3"}})
        Main.LoginsAllowedData.Text = "1"
        Main.str64ReloadClientSettings = True
        Main.str66ReloadSettingsInterval = 1

        Tick(Main.ReadClientFileTmr)

        Assert.That(Main.LoginsAllowedData.Text, [Is].EqualTo("3"))
        Assert.That(File.Exists(OwnLogin))
    End Sub

    ''' <summary>
    ''' With automatic intervals and 400 licences, the reload interval is the count (400)
    ''' and the remote interval, 400/30, is raised to its floor of 30.
    ''' </summary>
    <Test>
    Public Sub AutomaticIntervalsFollowTheLicenceCount()
        WritePolicy(New Dictionary(Of Integer, String) From {{45, "True"}})
        For i As Integer = 1 To 400
            File.WriteAllText(Share & "\Data\Policy\user" & i & ".ply", "")
        Next
        Main.str64ReloadClientSettings = True
        Main.str66ReloadSettingsInterval = 1

        Tick(Main.ReadClientFileTmr)

        Assert.That(Main.str44RemoteConnectionInterval, [Is].EqualTo(30))
        Assert.That(Main.str66ReloadSettingsInterval, [Is].EqualTo(400))
    End Sub

#End Region

#Region "Suspend and wake"

    ''' <summary>
    ''' Database mode: suspending removes this login's row and records the computer as
    ''' hibernated; a second suspend updates that row instead of adding one.
    ''' </summary>
    <Test>
    Public Sub SuspendRemovesTheLoginAndKeepsOneHibernatedRow()
        UseDatabase()
        Main.str70SuspendRemoveConnection = True
        Sql("INSERT INTO computerinfo (ComputerName, UserName, DomainName) VALUES (@p0, @p1, 'localhost')", ComputerName, UserName)

        Raise(Main, "PowerModeChanged", New PowerModeChangedEventArgs(PowerModes.Suspend))
        Sql("UPDATE hibernated SET DateHibernated='2020-01-01 00:00:00'")
        Raise(Main, "PowerModeChanged", New PowerModeChangedEventArgs(PowerModes.Suspend))

        Assert.That(Sql("SELECT * FROM computerinfo").Rows.Count, [Is].EqualTo(0))
        Dim Hibernated As DataTable = Sql("SELECT * FROM hibernated WHERE ComputerName=@p0 AND UserName=@p1", ComputerName, UserName)
        Assert.That(Hibernated.Rows.Count, [Is].EqualTo(1))
        Assert.That(Hibernated.Rows(0)("DateHibernated"), [Is].Not.EqualTo("2020-01-01 00:00:00"))
    End Sub

    ''' <summary>
    ''' Database mode: the RemoteCmdsTmr tick after a suspend registers this login again.
    ''' </summary>
    <Test>
    Public Sub TickAfterSuspendRegistersTheLoginAgain()
        UseDatabase()
        Main.str70SuspendRemoveConnection = True
        Main.LoginsAllowedData.Text = "No Limit"
        Main.str44RemoteConnectionInterval = 1
        Raise(Main, "PowerModeChanged", New PowerModeChangedEventArgs(PowerModes.Suspend))

        Tick(Main.RemoteCmdsTmr)

        Assert.That(Sql("SELECT * FROM computerinfo WHERE ComputerName=@p0 AND UserName=@p1", ComputerName, UserName).Rows.Count, [Is].EqualTo(1))
        Assert.That(Main.HibernationStarted, [Is].False)
    End Sub

#End Region

#Region "Logout"

    ''' <summary>
    ''' Closing because Windows shuts down removes this login and its computer info.
    ''' </summary>
    <Test>
    Public Sub ClosingAtShutdownRemovesTheLogin()
        AddLgn(ComputerName)
        File.WriteAllText(Share & "\Data\ComputerInfo\" & ComputerName & ".lgn", ComputerName)

        Closing(CloseReason.WindowsShutDown)

        Assert.That(File.Exists(OwnLogin), [Is].False)
        Assert.That(File.Exists(Share & "\Data\ComputerInfo\" & ComputerName & ".lgn"), [Is].False)
    End Sub

    ''' <summary>
    ''' The user's close only hides the window to the tray and keeps the login.
    ''' </summary>
    <Test>
    Public Sub UsersCloseOnlyHidesTheWindow()
        AddLgn(ComputerName)

        Assert.That(Closing(CloseReason.UserClosing).Cancel)

        Assert.That(File.Exists(OwnLogin))
    End Sub

#End Region

#Region "Logs"

    ''' <summary>
    ''' WriteLog appends its line to Logins.log beside the program and on the share.
    ''' </summary>
    <Test>
    Public Sub WriteLogAppendsToBothLoginLogs()
        Dim Logs As String() = {ProgramDir & "\Logins.log", Share & "\Data\Logins.log"}
        For Each Log As String In Logs
            File.WriteAllLines(Log, {"earlier"})
        Next

        FileFolderInOut.WriteLog("Test entry")

        For Each Log As String In Logs
            Assert.That(ReadLines(Log).First(), [Is].EqualTo("earlier"), Log)
            Assert.That(ReadLines(Log).Last(), Does.StartWith(UserName & "," & ComputerName & ",localhost,").And.EndWith(",Test entry,Everyone"), Log)
        Next
    End Sub

    ''' <summary>
    ''' WriteErrorLog appends its line to Error.log beside the program.
    ''' </summary>
    <Test>
    Public Sub WriteErrorLogAppendsToErrorLog()
        File.WriteAllLines(ProgramDir & "\Error.log", {"earlier"})

        FileFolderInOut.WriteErrorLog("Test error")

        Assert.That(ReadLines(ProgramDir & "\Error.log").First(), [Is].EqualTo("earlier"))
        Assert.That(ReadLines(ProgramDir & "\Error.log").Last(), Does.StartWith(UserName & "," & ComputerName & ",").And.EndWith(",Test error"))
    End Sub

#End Region

#Region "Language"

    ''' <summary>
    ''' French takes Languages\French.ini from the share as Language.ini and sets the main
    ''' window's texts from it.
    ''' </summary>
    <Test>
    Public Sub FrenchSetsTheTextsFromTheShare()
        File.WriteAllLines(Share & "\Languages\French.ini", {"French", "Vous etes connecte a ces ordinateurs :", "Parametres actuels"})

        FileFolderInOut.ChangeLanguage("French")

        Assert.That(File.ReadAllLines(ProgramDir & "\Language.ini"), [Is].EqualTo(File.ReadAllLines(Share & "\Languages\French.ini")))
        Assert.That(Main.LoggedInComputersGrp.Text, [Is].EqualTo("Vous etes connecte a ces ordinateurs :"))
        Assert.That(Main.CurrentSettingsGrp.Text, [Is].EqualTo("Parametres actuels"))
    End Sub

    ''' <summary>
    ''' English leaves the window's texts, even with another language's Language.ini left
    ''' beside the program.
    ''' </summary>
    <Test>
    Public Sub EnglishLeavesTheTexts()
        File.WriteAllLines(ProgramDir & "\Language.ini", {"French", "Vous etes connecte a ces ordinateurs :"})
        Main.LoggedInComputersGrp.Text = "You are logged into the following computers:"

        FileFolderInOut.ChangeLanguage("English")

        Assert.That(Main.LoggedInComputersGrp.Text, [Is].EqualTo("You are logged into the following computers:"))
    End Sub

#End Region

    ''' <summary>
    ''' Today's day flag (str14Sunday to str20Saturday) set to the value given, every other day's to
    ''' the opposite.
    ''' </summary>
    Private Sub SetToday(ByVal Value As Boolean)
        For Day As Integer = 0 To 6
            GetType(MainFrm).GetField("str" & (14 + Day) & CType(Day, DayOfWeek).ToString()).SetValue(Main, (Day = Now.DayOfWeek) = Value)
        Next
    End Sub

    Private Sub SetField(ByVal Name As String, ByVal Value As Object)
        GetType(MainFrm).GetField(Name, BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(Main, Value)
    End Sub

    Private Function Logged(ByVal Message As String) As Boolean
        Return ReadLines(ProgramDir & "\Logins.log").Any(Function(Line) Line.Contains("," & Message & ","))
    End Function

    ''' <summary>
    ''' Clicks a button of the hidden main window: PerformClick clicks only a button that can be
    ''' selected, so the button's own OnClick raises Click as a click does.
    ''' </summary>
    Private Sub Click(ByVal Target As Button)
        GetType(Button).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Target, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Whether the control is set visible; Visible reads False for every control of the hidden main
    ''' window. Mono keeps the setting in is_visible.
    ''' </summary>
    Private Function SetVisible(ByVal Target As Control) As Boolean
        Return CBool(GetType(Control).GetField("is_visible", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Target))
    End Function

    ''' <summary>
    ''' Closes the main window for the reason given as Windows does, through its OnFormClosing.
    ''' </summary>
    Private Function Closing(ByVal Reason As CloseReason) As FormClosingEventArgs
        Dim Args As New FormClosingEventArgs(Reason, False)
        GetType(Form).GetMethod("OnFormClosing", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Main, {Args})
        Return Args
    End Function

End Class
