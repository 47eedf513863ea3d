''' <summary>
''' Commands and messages for this computer, taken by RemoteCmdsTmr through
''' RemoteExeFile, in each storage mode.
''' </summary>
<TestFixture>
Public Class RemoteTests

    ''' <summary>
    ''' Sets up a fresh share, and in database mode a test database too. The warning time of 60
    ''' keeps any Enforcement window counting down while it is checked. A remote interval of 1 lets
    ''' one Tick of RemoteCmdsTmr reach the remote work. Both commands and messages start on, and
    ''' some tests switch commands off afterwards.
    ''' </summary>
    Private Sub Prepare(ByVal Database As Boolean)
        NewShare()
        If Database Then UseDatabase()
        Main.str3WarningTime = 60
        Main.str44RemoteConnectionInterval = 1
        Main.str74SyncReloads = False
        Main.str43EnableRemoteCmds = True
        Main.str65MessageEnabled = True
    End Sub

    Private Sub WriteMessage(ByVal Computer As String, ByVal Enabled As String)
        ' Writes the message file Data\Remote\Message<computer>.rmt, one encrypted line per value.
        ' The last line decides the behaviour: "True" shows the message at once, and "False" only
        ' raises the tray balloon.
        WriteEncrypted(Share & "\Data\Remote\Message" & Computer & ".rmt", "ENCRYPTION_KEY_PLACEHOLDER",
                       "M329J20218KWOIDJFEIWTL", "admin", "console-pc", "True", "12/15/2026 10:00", "False", "False", "", "Hello there", Enabled)
    End Sub

    ''' <summary>
    ''' Each case runs twice, once in file mode and once in database mode.
    ''' </summary>
    <TestCase(False), TestCase(True)>
    Public Sub ACommandForThisComputerIsTakenAndEnforced(ByVal Database As Boolean)
        Prepare(Database)
        ' Leaves a LogOff command addressed to this computer.
        FileFolderInOut.CreateRemoteEnforcement("LogOff", ComputerName)

        ' One tick takes the command. It opens the Enforcement window labelled "Force LogOff",
        ' marks the client as logging out, and consumes the command.
        Tick(Main.RemoteCmdsTmr)

        Assert.That(EnforcementWindow.Visible)
        Assert.That(EnforcementWindow.SpecialEnforcementLbl.Text, [Is].EqualTo("Force LogOff"))
        Assert.That(Main.LoggingOut)
        ' The command was a remote row in database mode and a file in Data\Remote in file mode.
        ' Either way, nothing may remain.
        If Database Then
            Assert.That(Sql("SELECT * FROM remote").Rows.Count, [Is].EqualTo(0))
        Else
            Assert.That(Directory.GetFiles(Share & "\Data\Remote"), [Is].Empty)
        End If
    End Sub

    <Test>
    Public Sub ACommandFileWithAWrongMarkerIsLeftAlone()
        Prepare(False)
        ' The command file's first line is not the one the client expects. It must be left on the
        ' share and not enforced.
        WriteEncrypted(Share & "\Data\Remote\" & ComputerName & ".rmt", "<ENCRYPTION_KEY>", "NOT-THE-MARKER", "Remote Enforcement", "LogOff")
        File.WriteAllLines(Share & "\Data\Remote\" & ComputerName & ".one", {"File Checker File", "From Remote Exe", "AB38X98ASIFJEI3278"})

        Tick(Main.RemoteCmdsTmr)

        Assert.That(File.Exists(Share & "\Data\Remote\" & ComputerName & ".rmt"))
        Assert.That(Application.OpenForms.OfType(Of Enforcement).Any(), [Is].False)
    End Sub

    <TestCase(False), TestCase(True)>
    Public Sub AMessageIsShownAndRemoved(ByVal Database As Boolean)
        Prepare(Database)
        ' Commands are off, so only the message path acts on this tick.
        Main.str43EnableRemoteCmds = False
        If Database Then
            Sql("INSERT INTO remote (ComputerName, UserName, DomainName, TypeOfRemote, RemoteFile, RunAsAdmin, AdminUser, AdminPass, AdminDomain, DateEntered, SoundFile) " &
                "VALUES (@p0, 'admin', 'localhost', 'RemoteMessage', 'Hello there', 'True', 'True', 'False', 'False', '12/15/2026 10:00', '')", ComputerName)
        Else
            WriteMessage(ComputerName, "True")
        End If

        Tick(Main.RemoteCmdsTmr)

        Assert.That(MessageWindow.Visible)
        Assert.That(MessageWindow.UserWhoSentData.Text, [Is].EqualTo("admin"))
        ' In database mode the sender's computer shows the row's UserName. The file supplies its
        ' own computer line.
        Assert.That(MessageWindow.FromComputerData.Text, [Is].EqualTo(If(Database, "admin", "console-pc")))
        Assert.That(MessageWindow.MessageTxt.Text, [Is].EqualTo("Hello there"))
        Assert.That(MessageWindow.LastMessageTimeData.Text, [Is].EqualTo("12/15/2026 10:00"))
        Assert.That(MessageWindow.ReplyBtn.Enabled)
        If Database Then
            Assert.That(Sql("SELECT * FROM remote").Rows.Count, [Is].EqualTo(0))
        Else
            Assert.That(File.Exists(Share & "\Data\Remote\Message" & ComputerName & ".rmt"), [Is].False)
        End If
    End Sub

    <Test>
    Public Sub AMessageNotYetEnabledRaisesTheBalloonWhoseClickShowsIt()
        Prepare(False)
        Main.str43EnableRemoteCmds = False
        ' A message not yet enabled stays on the share until the balloon is clicked.
        WriteMessage(ComputerName, "False")

        Tick(Main.RemoteCmdsTmr)

        Assert.That(Main.SysTrayIcon.BalloonTipTitle, [Is].EqualTo("New Message Received"))
        Assert.That(Main.BalloonTipStop)
        Assert.That(File.Exists(Share & "\Data\Remote\Message" & ComputerName & ".rmt"))
        Assert.That(Application.OpenForms.OfType(Of Message).Any(), [Is].False)

        ' The balloon click shows the message and deletes its file.
        Raise(Main, "SysTrayIcon_BalloonTipClicked", EventArgs.Empty)

        Assert.That(MessageWindow.MessageTxt.Text, [Is].EqualTo("Hello there"))
        Assert.That(File.Exists(Share & "\Data\Remote\Message" & ComputerName & ".rmt"), [Is].False)
    End Sub

    <TestCase(False), TestCase(True)>
    Public Sub AReplyReachesTheOtherComputer(ByVal Database As Boolean)
        Prepare(Database)
        Main.str43EnableRemoteCmds = False
        MessageWindow.Show()
        MessageWindow.UserWhoSentData.Text = "admin"
        MessageWindow.FromComputerData.Text = "pc2"
        MessageWindow.ReplyBtn.Enabled = True

        ' Reply asks for its text in exactly one dialog, answered with "Thanks".
        Assert.That(Answering(Sub() MessageWindow.ReplyBtn.PerformClick(), "=Thanks"), [Is].EqualTo(1))

        CloseWindows()
        ' The test now acts as pc2, so the next tick picks up the reply addressed to it. The
        ' reply's sender is this user.
        Main.ComputerNameData.Text = "pc2"
        Tick(Main.RemoteCmdsTmr)
        Assert.That(MessageWindow.MessageTxt.Text, [Is].EqualTo("Thanks"))
        Assert.That(MessageWindow.UserWhoSentData.Text, [Is].EqualTo(UserName))
    End Sub

End Class
