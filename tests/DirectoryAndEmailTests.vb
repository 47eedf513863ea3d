<TestFixture>
Public Class DirectoryAndEmailTests

    ''' <summary>
    ''' The user's groups come from the directory (the stand-in holds Domain Users and
    ''' Sales), and the group policy with a priority above Everyone's is the one applied.
    ''' </summary>
    <Test>
    Public Sub TheGroupPolicyOfHighestPriorityIsApplied()
        NewShare()
        Main.FinalGroupLst.Items.Clear()
        WriteSettings(Share & "\Ini\Groups\Everyone.ini", New Dictionary(Of Integer, String) From {{1, "localhost"}, {2, "1"}, {46, "1"}})
        WriteSettings(Share & "\Ini\Groups\sales.ini", New Dictionary(Of Integer, String) From {{1, "localhost"}, {2, "3"}, {46, "5"}})

        Main.GroupsBelongingToLst.Items.Add(GetUserGroups("localhost", UserName))
        FileFolderInOut.FindAllEnabledGroups()
        FileFolderInOut.ReadClientFile(Main.FinalGroupLst.Items(0).SubItems(1).Text)

        Assert.That(Main.GroupsBelongingToLst.Items, Has.Member("domain users").And.Member("sales"))
        Assert.That(Main.FinalGroupLst.Items(0).SubItems(1).Text, [Is].EqualTo("sales"))
        Assert.That(Main.str2LimitOfLogins, [Is].EqualTo("3"))
    End Sub

    ''' <summary>
    ''' An account that the directory does not hold gets the Everyone policy.
    ''' </summary>
    <Test>
    Public Sub AnAccountOutsideTheDirectoryGetsEveryone()
        NewShare()
        Main.FinalGroupLst.Items.Clear()
        WriteSettings(Share & "\Ini\Groups\Everyone.ini", New Dictionary(Of Integer, String) From {{1, "localhost"}, {2, "1"}, {46, "1"}})

        Main.GroupsBelongingToLst.Items.Add(GetUserGroups("localhost", "nobody-" & UserName))
        FileFolderInOut.FindAllEnabledGroups()

        Assert.That(Main.FinalGroupLst.Items(0).SubItems(1).Text, [Is].EqualTo("Everyone"))
    End Sub

    ''' <summary>
    ''' With the logout notice on, logging out hands SendEmail.exe an Email.txt with the
    ''' settings of Email.ini and the notice.
    ''' </summary>
    <Test>
    Public Sub LoggingOutHandsTheNoticeToSendEmail()
        NewShare()
        WriteEncrypted(Share & "\Ini\Email\Email.ini", "ENCRYPTION_KEY_PLACEHOLDER", "localhost:2525", "client@localhost", "admin@localhost", "False", "", "")
        FileFolderInOut.LoadEmailSettings()
        Main.str34SEmailLogOut = True

        Raise(Main, "MainFrm_FormClosing", New FormClosingEventArgs(CloseReason.WindowsShutDown, False))

        Dim Mail() As String = Array.ConvertAll(ReadLines(ProgramDir & "\Email.txt"), Function(Line) Crypto.Decrypt(Line, "ENCRYPTION_KEY_PLACEHOLDER"))
        Assert.That(Mail.Length, [Is].EqualTo(12))
        Assert.That(Mail(0), [Is].EqualTo("JWI39SJK2039"))
        Assert.That(Mail(2), [Is].EqualTo("localhost:2525"))
        Assert.That(Mail(3), [Is].EqualTo("admin@localhost"))
        Assert.That(Mail(4), [Is].EqualTo("The user " & UserName & " has logged out."))
        Assert.That(Mail(5), [Is].EqualTo("client@localhost"))
        Assert.That(Mail(8), Does.StartWith("The user " & UserName & " has logged out of " & ComputerName & "."))
    End Sub

    ''' <summary>
    ''' The logged-in computers are the names of the user's .lgn files on the share.
    ''' </summary>
    <Test>
    Public Sub TheLoggedInComputersAreListedFromTheShare()
        NewShare()
        AddLgn(ComputerName)
        AddLgn("pc2")

        FileFolderInOut.FindComputerConnections()

        Dim Names As New List(Of String)
        For Each Item As ListViewItem In Main.ComputersLst.Items
            Names.Add(Item.Text)
        Next
        Assert.That(Names, [Is].EquivalentTo({ComputerName, "pc2"}))
        Assert.That(Main.CurrentLoginsData.Text, [Is].EqualTo("2"))
    End Sub

End Class
