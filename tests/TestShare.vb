Imports System.Reflection
Imports MySql.Data.MySqlClient

''' <summary>
''' Lays out a share and the files beside the program the way the admin console and the start
''' leave them, and drives the forms as the user or Windows would.
''' </summary>
Module TestShare

    Public ReadOnly ProgramDir As String = Path.GetDirectoryName(GetType(MainFrm).Assembly.Location)
    Public ReadOnly UserName As String = LCase(Environment.UserName)
    Public ReadOnly ComputerName As String = LCase(Environment.MachineName)
    Public Share As String
    Public ActionsLog As String = Path.Combine(Path.GetTempPath(), "limitlogins-actions-" & Process.GetCurrentProcess().Id & ".log")

    Public ReadOnly Property Main As MainFrm
        Get
            Return Global.LimitLogins3Client.My.MyProject.Forms.MainFrm
        End Get
    End Property

    Public ReadOnly Property EnforcementWindow As Enforcement
        Get
            Return Global.LimitLogins3Client.My.MyProject.Forms.Enforcement
        End Get
    End Property

    Public ReadOnly Property MessageWindow As Message
        Get
            Return Global.LimitLogins3Client.My.MyProject.Forms.Message
        End Get
    End Property

    ''' <summary>
    ''' A new share with its Data folders, the program's files beside it reset, and MainFrm set as
    ''' MainFrm_Load leaves it for this user and computer under the Everyone policy.
    ''' </summary>
    Public Sub NewShare()
        CloseWindows()
        Share = Path.Combine(Path.GetTempPath(), "ll-share-" & Guid.NewGuid().ToString("N"))
        For Each Folder As String In {"Ini\Groups", "Ini\Users", "Ini\Email", "Languages", "Sounds", "Data\Logins", "Data\ComputerInfo", "Data\Policy", "Data\Remote", "Data\Logs"}
            Directory.CreateDirectory(Share & "\" & Folder)
        Next
        For Each Name As String In {"Database.ini", "Logins.log", "Error.log", "Email.txt", "Language.ini", "Logins.ini"}
            File.Delete(ProgramDir & "\" & Name)
        Next
        WriteEncrypted(ProgramDir & "\dmn-setup.dmn", "ENCRYPTION_KEY_PLACEHOLDER", Share, "localhost")
        Environment.SetEnvironmentVariable("LIMITLOGINS_ACTIONS_LOG", ActionsLog)
        File.Delete(ActionsLog)

        Main.ServerShareData.Text = Share
        Main.str39ServerSharePath = Share
        Main.UserNameData.Text = UserName
        Main.ComputerNameData.Text = ComputerName
        Main.str1DomainName = "localhost"
        Main.RandomNumber = "121526000000.12345"
        Main.str66ReloadSettingsInterval = 100000
        Main.str44RemoteConnectionInterval = 100000
        Main.LoggingOut = False
        Main.HibernationStarted = False
        Main.BalloonTipStop = False
        Main.FinalGroupLst.Items.Clear()
        Main.FinalGroupLst.Items.Add(New ListViewItem({"001", "Everyone", "Group"}))
        Main.GroupsBelongingToLst.Items.Clear()
    End Sub

    ''' <summary>
    ''' Database mode: Database.ini beside the program pointing at the test database, emptied.
    ''' </summary>
    Public Sub UseDatabase()
        Dim Db As String = If(Environment.GetEnvironmentVariable("LIMITLOGINS_TEST_DB"), "limitlogins_test")
        WriteEncrypted(ProgramDir & "\Database.ini", "ENCRYPTION_KEY_PLACEHOLDER", Db, "localhost", "limitlogins", "limitlogins", "3306", "", "")
        Main.dbSettingsHaveBeenSet = False
        For Each Table As String In {"computerinfo", "policy", "hibernated", "remote", "logfiles", "email", "clientsettings"}
            Sql("DELETE FROM " & Table)
        Next
    End Sub

    ''' <summary>
    ''' Runs a statement on the test database; the values go in as parameters @p0, @p1 ...
    ''' </summary>
    Public Function Sql(ByVal Statement As String, ParamArray Values() As Object) As DataTable
        Using Conn As New MySqlConnection(MySQL.LoadDBSettings())
            Dim Cmd As New MySqlCommand(Statement, Conn)
            For i As Integer = 0 To Values.Length - 1
                Cmd.Parameters.AddWithValue("@p" & i, Values(i))
            Next
            Dim Result As New DataTable
            Conn.Open()
            Result.Load(Cmd.ExecuteReader())
            Return Result
        End Using
    End Function

    Public Sub WriteEncrypted(ByVal FileName As String, ByVal Key As String, ParamArray Lines() As String)
        File.WriteAllLines(FileName, Array.ConvertAll(Lines, Function(Line) If(Line = "", "", Crypto.Encrypt(Line, Key))))
    End Sub

    ''' <summary>
    ''' A settings file as the admin console writes it: 75 lines with the given values, the rest
    ''' empty, line 46 (the priority) in ReadLine's key and line 68 encrypted twice.
    ''' </summary>
    Public Sub WriteSettings(ByVal FileName As String, ByVal Values As Dictionary(Of Integer, String))
        Dim Lines(74) As String
        For i As Integer = 1 To 75
            Dim Value As String = If(Values.ContainsKey(i), Values(i), "")
            If Value = "" Then
                Lines(i - 1) = ""
            ElseIf i = 46 Then
                Lines(i - 1) = Crypto.Encrypt(Value, "ENCRYPTION_KEY_PLACEHOLDER")
            ElseIf i = 68 Then
                Lines(i - 1) = Crypto.Encrypt(Crypto.Encrypt(Value, "YOUR-ENCRYPTION-KEY"), "YOUR-ENCRYPTION-KEY")
            Else
                Lines(i - 1) = Crypto.Encrypt(Value, "YOUR-ENCRYPTION-KEY")
            End If
        Next
        File.WriteAllLines(FileName, Lines)
    End Sub

    ''' <summary>
    ''' A settings file for Everyone on the share with every line the client reads set to a valid
    ''' value (an empty line where a number, flag or date is read stops the reading), changed by the
    ''' given lines.
    ''' </summary>
    Public Sub WritePolicy(ByVal Changes As Dictionary(Of Integer, String))
        Dim Values As New Dictionary(Of Integer, String) From {
            {1, "localhost"}, {2, "1"}, {3, "60"}, {4, "Force LogOff"}, {9, "0"}, {10, "Seconds"}, {11, "Force LogOff"}, {21, "Force LogOff"},
            {25, "True"}, {26, "True"}, {27, "True"}, {39, Share}, {41, "2020-01-01"}, {44, "30"}, {46, "1"}, {64, "True"}, {66, "300"}, {67, "English"}, {73, "True"}}
        For Each Flag As Integer In {5, 7, 8, 12, 14, 15, 16, 17, 18, 19, 20, 22, 23, 24, 28, 33, 34, 35, 36, 37, 43, 45, 55, 57, 58, 60, 65, 69, 70, 71}
            Values(Flag) = "False"
        Next
        For Each Change As KeyValuePair(Of Integer, String) In Changes
            Values(Change.Key) = Change.Value
        Next
        WriteSettings(Share & "\Ini\Groups\Everyone.ini", Values)
    End Sub

    ''' <summary>
    ''' The fields of the sample policy that both storage modes load: logins allowed 3, 45
    ''' seconds, Force PowerOff, expiry 2019-12-31, remote interval 40, French, password "secret",
    ''' the awake and suspend permissions on, and the cancel password "kept" from before.
    ''' </summary>
    Public Sub AssertPolicyLoaded()
        Assert.That(Main.str2LimitOfLogins, [Is].EqualTo("3"))
        Assert.That(Main.str3WarningTime, [Is].EqualTo(45))
        Assert.That(Main.str4LLEnforcement, [Is].EqualTo("Force PowerOff"))
        Assert.That(Main.str38CancelPassword, [Is].EqualTo("kept"))
        Assert.That(Main.str41DateOfExpire, [Is].EqualTo(New Date(2019, 12, 31)))
        Assert.That(Main.str44RemoteConnectionInterval, [Is].EqualTo(40))
        Assert.That(Main.str67ClientLanguage, [Is].EqualTo("French"))
        Assert.That(Main.str68Password, [Is].EqualTo("secret"))
        Assert.That(Main.str71AfterClientAwakesEnforce, [Is].True)
        Assert.That(Main.str73RemoteSuspendEnabled, [Is].True)
    End Sub

    Public Sub AddLgn(ByVal Computer As String)
        Directory.CreateDirectory(Share & "\Data\Logins\" & UserName)
        File.WriteAllText(Share & "\Data\Logins\" & UserName & "\" & Computer & ".lgn", "Do not delete!")
    End Sub

    ''' <summary>
    ''' Lets the message loop run until the condition holds or the seconds pass.
    ''' </summary>
    Public Function Pump(ByVal Seconds As Double, Optional ByVal Condition As Func(Of Boolean) = Nothing) As Boolean
        Dim Until As Date = Now.AddSeconds(Seconds)
        Do While Now < Until
            Application.DoEvents()
            If Condition IsNot Nothing AndAlso Condition() Then Return True
            Threading.Thread.Sleep(20)
        Loop
        Return Condition IsNot Nothing AndAlso Condition()
    End Function

    ''' <summary>
    ''' Raises a timer's Tick as the timer itself does.
    ''' </summary>
    Public Sub Tick(ByVal Timer As Timer)
        GetType(Timer).GetMethod("OnTick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Timer, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Calls a handler that Windows would call, such as PowerModeChanged.
    ''' </summary>
    Public Sub Raise(ByVal Target As Object, ByVal Handler As String, ByVal Args As EventArgs)
        Target.GetType().GetMethod(Handler, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(Target, {Target, Args})
    End Sub

    ''' <summary>
    ''' Runs an action that asks the user, answering each dialog it opens (MsgBox, InputBox) with
    ''' the next answer: a button's text such as "Yes", or "=text" to type text and press OK. Returns
    ''' how many dialogs were answered.
    ''' </summary>
    Public Function Answering(ByVal Action As Action, ParamArray Answers() As String) As Integer
        Dim Known As New List(Of Form)(Application.OpenForms.Cast(Of Form))
        Dim Answered As Integer = 0
        Dim Watcher As New Timer With {.Interval = 100}
        AddHandler Watcher.Tick, Sub()
                                     For Each Dialog As Form In Application.OpenForms.Cast(Of Form).ToList()
                                         If Known.Contains(Dialog) OrElse Not Dialog.Visible OrElse Answered >= Answers.Length Then Continue For
                                         If Not Dialog.Modal AndAlso Not Dialog.GetType().Assembly Is GetType(Form).Assembly AndAlso Not Dialog.GetType().Namespace.StartsWith("Microsoft.VisualBasic") Then Continue For
                                         Known.Add(Dialog)
                                         Dim Answer As String = Answers(Answered)
                                         Answered += 1
                                         If Answer.StartsWith("=") Then
                                             FindControls(Of TextBox)(Dialog).First().Text = Answer.Substring(1)
                                             Answer = "OK"
                                         End If
                                         FindControls(Of Button)(Dialog).First(Function(B) B.Text.Replace("&", "") = Answer).PerformClick()
                                     Next
                                 End Sub
        Watcher.Start()
        Try
            Action()
        Finally
            Watcher.Stop()
        End Try
        Return Answered
    End Function

    Private Function FindControls(Of T As Control)(ByVal Parent As Control) As IEnumerable(Of T)
        Dim Found As New List(Of T)
        For Each Child As Control In Parent.Controls
            If TypeOf Child Is T Then Found.Add(Child)
            Found.AddRange(FindControls(Of T)(Child))
        Next
        Return Found
    End Function

    Public Sub CloseWindows()
        For Each Window As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not TypeOf Window Is MainFrm Then Window.Close()
        Next
        Application.DoEvents()
    End Sub

    Public Function ReadLines(ByVal FileName As String) As String()
        If Not File.Exists(FileName) Then Return New String() {}
        Return File.ReadAllLines(FileName)
    End Function

End Module
