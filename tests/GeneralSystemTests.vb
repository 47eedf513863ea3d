''' <summary>
''' The time and timer helpers, the policy list's duplicates and the enforcement that the
''' Enforcement window applies at zero.
''' </summary>
<TestFixture>
Public Class GeneralSystemTests

    ''' <summary>
    ''' The specific time as the settings hold it.
    ''' </summary>
    <Test>
    Public Sub TimeAmPmGivesTheTwelveHourTime()
        Assert.That(GeneralSystem.TimeAmPm(12, 0), [Is].EqualTo("12:00 PM"))
        Assert.That(GeneralSystem.TimeAmPm(0, 0), [Is].EqualTo("12:00 AM"))
        Assert.That(GeneralSystem.TimeAmPm(17, 7), [Is].EqualTo("5:07 PM"))
    End Sub

    ''' <summary>
    ''' The progress bar's step fills its 100 steps over the interval, and is never 0.
    ''' </summary>
    <Test>
    Public Sub ScrollBarStepFillsTheBarOverTheInterval()
        Assert.That(GeneralSystem.ScrollBarStep(0), [Is].EqualTo(1))
        Assert.That(GeneralSystem.ScrollBarStep(30), [Is].EqualTo(300))
        Assert.That(100 * GeneralSystem.ScrollBarStep(30), [Is].EqualTo(30 * 1000))
    End Sub

    ''' <summary>
    ''' Of two policy rows with one name, the first stays; rows of other names stay too.
    ''' </summary>
    <Test>
    Public Sub RemoveDuplicatesFromListBoxKeepsTheFirstRowOfAName()
        NewShare()
        Dim Rows As ListView.ListViewItemCollection = Main.FinalGroupLst.Items
        ' In the order of the list's descending sort, which applies once the form has a handle.
        Rows.Clear()
        Rows.Add(New ListViewItem({"005", "sales", "Group"}))
        Rows.Add(New ListViewItem({"003", "sales", "Group"}))
        Rows.Add(New ListViewItem({"002", UserName, "User"}))

        GeneralSystem.RemoveDuplicatesFromListBox(Main.FinalGroupLst)

        Assert.That(Rows.Cast(Of ListViewItem).Select(Function(R) R.Text & " " & R.SubItems(1).Text), [Is].EqualTo({"005 sales", "002 " & UserName}))
    End Sub

    ''' <summary>
    ''' The Enforcement window counts the warning time down and then applies, as
    ''' MainFrm_Load shows it, the enforcement of the settings, or the one a timer set in
    ''' SpecialEnforcementLbl.
    ''' </summary>
    <Test>
    Public Sub EnforcementWindowAppliesItsEnforcementAtZero()
        NewShare()
        Main.str3WarningTime = 1
        Main.str28LockOutScreen = False
        Main.str4LLEnforcement = "Force PowerOff"
        EnforcementWindow.Show()
        Assert.That(Pump(15, Function() ReadLines(ActionsLog).Length > 0), "no enforcement")
        Assert.That(ReadLines(ActionsLog), [Is].EqualTo({"shutdown.exe /s /f /t 0"}))

        NewShare()
        EnforcementWindow.Show()
        EnforcementWindow.SpecialEnforcementLbl.Text = "Force Reboot"
        Assert.That(Pump(15, Function() ReadLines(ActionsLog).Length > 0), "no enforcement")
        Assert.That(ReadLines(ActionsLog), [Is].EqualTo({"shutdown.exe /r /f /t 0"}))
    End Sub

End Class
