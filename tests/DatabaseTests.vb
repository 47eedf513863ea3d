''' <summary>
''' Database mode against the real MariaDB server: the login's row, the policy's settings and
''' priority, remote commands and the log.
''' </summary>
<TestFixture>
Public Class DatabaseTests

    <SetUp>
    Public Sub UseTheTestDatabase()
        NewShare()
        UseDatabase()
    End Sub

    ''' <summary>
    ''' The login's computerinfo row is inserted, updated by the next check-in and
    ''' deleted at logout.
    ''' </summary>
    <Test>
    Public Sub AddLoginToServerInsertsThenUpdatesAndRemoveLoginDeletes()
        FileFolderInOut.AddLoginToServer(UserName, ComputerName)
        Dim Rows As DataTable = Sql("SELECT ComputerName, UserName, DomainName, SessionID, AppliedGroup FROM computerinfo")
        Assert.That(Rows.Rows.Count, [Is].EqualTo(1))
        Assert.That(Rows.Rows(0).ItemArray, [Is].EqualTo({ComputerName, UserName, "localhost", "121526000000.12345", "Everyone"}))

        Sql("UPDATE computerinfo SET CurrentCheckinTime='2000-01-01 00:00:00'")
        Main.RandomNumber = "121526000001.54321"
        FileFolderInOut.AddLoginToServer(UserName, ComputerName)
        Rows = Sql("SELECT SessionID, CurrentCheckinTime FROM computerinfo")
        Assert.That(Rows.Rows.Count, [Is].EqualTo(1))
        Assert.That(Rows.Rows(0)("SessionID"), [Is].EqualTo("121526000001.54321"))
        Assert.That(Date.Parse(Rows.Rows(0)("CurrentCheckinTime")), [Is].EqualTo(Now).Within(1).Minutes)

        FileFolderInOut.RemoveLoginFromServer(UserName, ComputerName)
        Assert.That(Sql("SELECT * FROM computerinfo").Rows.Count, [Is].EqualTo(0))
    End Sub

    ''' <summary>
    ''' ReadClientFile loads the Everyone row of clientsettings into MainFrm; the
    ''' expiry (ordinal 43) and the password (65) are stored encrypted, an empty cancel password
    ''' (40) keeps the old one.
    ''' </summary>
    <Test>
    Public Sub ReadClientFileLoadsTheClientSettingsRow()
        Dim Row(72) As Object
        For i As Integer = 4 To 72
            Row(i) = "False"
        Next
        Row(0) = DBNull.Value
        Row(1) = "Everyone" : Row(2) = "Group" : Row(3) = "localhost"
        Row(4) = "3" : Row(5) = "45" : Row(6) = "Force PowerOff" : Row(11) = "8" : Row(12) = "Hours"
        Row(40) = "" : Row(41) = Share : Row(42) = "" : Row(44) = ""
        Row(43) = Crypto.Encrypt("2019-12-31", "YOUR-ENCRYPTION-KEY")
        Row(46) = "40" : Row(48) = "1" : Row(63) = "300" : Row(64) = "French"
        Row(65) = Crypto.Encrypt("secret", "YOUR-ENCRYPTION-KEY")
        Row(68) = "True" : Row(70) = "True"
        Sql("INSERT INTO clientsettings VALUES (" & String.Join(",", Enumerable.Range(0, 73).Select(Function(i) "@p" & i)) & ")", Row)
        Main.str38CancelPassword = "kept"
        Main.str71AfterClientAwakesEnforce = False

        FileFolderInOut.ReadClientFile("Everyone")

        AssertPolicyLoaded()
    End Sub

    ''' <summary>
    ''' Of the Everyone policy (priority 1) and the user's group's (priority 5), the group's
    ''' comes first in FinalGroupLst; another domain's policy for the user's other group is left out.
    ''' </summary>
    <Test>
    Public Sub FindAllEnabledGroupsPutsTheHighestPriorityFirst()
        Main.FinalGroupLst.Items.Clear()
        ' As GetUserGroups fills the sorted list and MainFrm_Load adds its empty result.
        Main.GroupsBelongingToLst.Items.Add("sales")
        Main.GroupsBelongingToLst.Items.Add("domain users")
        Main.GroupsBelongingToLst.Items.Add("")
        For Each Policy As String() In {New String() {"Everyone", "1"}, New String() {"sales", "5"}}
            Sql("INSERT INTO clientsettings (dbUserGroup, dbTypeOfUserGroup, db1DomainName, db46Priority) VALUES (@p0, 'Group', 'localhost', @p1)", Policy(0), Policy(1))
        Next
        Sql("INSERT INTO clientsettings (dbUserGroup, dbTypeOfUserGroup, db1DomainName, db46Priority) VALUES ('domain users', 'Group', 'otherdomain', '9')")

        FileFolderInOut.FindAllEnabledGroups()

        Assert.That(Main.FinalGroupLst.Items.Count, [Is].EqualTo(2))
        Assert.That(Main.FinalGroupLst.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(S) S.Text), [Is].EqualTo({"005", "sales", "Group"}))
        Assert.That(Main.FinalGroupLst.Items(1).SubItems(1).Text, [Is].EqualTo("Everyone"))
    End Sub

    ''' <summary>
    ''' With no group from the directory, the Everyone policy is found.
    ''' </summary>
    <Test>
    Public Sub FindAllEnabledGroupsWithNoDirectoryGroupFindsEveryone()
        Main.FinalGroupLst.Items.Clear()
        Main.GroupsBelongingToLst.Items.Add("")
        Sql("INSERT INTO clientsettings (dbUserGroup, dbTypeOfUserGroup, db1DomainName, db46Priority) VALUES ('Everyone', 'Group', 'localhost', '1')")

        FileFolderInOut.FindAllEnabledGroups()

        Assert.That(Main.FinalGroupLst.Items.Cast(Of ListViewItem).Select(Function(Item) Item.SubItems(1).Text), [Is].EqualTo({"Everyone"}))
    End Sub

    ''' <summary>
    ''' "All of my computers except this one" writes a LogOff command for each of the user's
    ''' other computers.
    ''' </summary>
    <Test>
    Public Sub CreateRemoteEnforcementByComputerNameCommandsTheOtherComputers()
        For Each Login As String() In {New String() {ComputerName, UserName}, New String() {"pc-b", UserName}, New String() {"pc-c", UserName}, New String() {"pc-d", "someone-else"}}
            Sql("INSERT INTO computerinfo (ComputerName, UserName, DomainName) VALUES (@p0, @p1, 'localhost')", Login(0), Login(1))
        Next

        FileFolderInOut.CreateRemoteEnforcementByComputerName("LogOff", "AllExcept")

        Dim Rows As DataTable = Sql("SELECT ComputerName, UserName, TypeOfRemote, RemoteFile FROM remote ORDER BY ComputerName")
        Assert.That(Rows.Rows.Cast(Of DataRow).Select(Function(R) String.Join(",", R.ItemArray)), [Is].EqualTo({
            "pc-b," & UserName & ",RemoteEnforcement,Force LogOff",
            "pc-c," & UserName & ",RemoteEnforcement,Force LogOff"}))
    End Sub

    ''' <summary>
    ''' WriteLog writes a logfiles row with the message.
    ''' </summary>
    <Test>
    Public Sub WriteLogWritesALogfilesRow()
        FileFolderInOut.WriteLog("LoginsExceeded")

        Dim Rows As DataTable = Sql("SELECT UserName, ComputerName, DomainName, SessionID, Message, AppliedGroup FROM logfiles")
        Assert.That(Rows.Rows.Count, [Is].EqualTo(1))
        Assert.That(Rows.Rows(0).ItemArray, [Is].EqualTo({UserName, ComputerName, "localhost", "121526000000.12345", "LoginsExceeded", "Everyone"}))
    End Sub

End Class
