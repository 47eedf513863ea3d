' A designer-managed partial form class holds a large set of public fields that any code with a
' reference to the form can read and write, plus private counters visible only to this class's
' partial parts. The constructor runs InitializeComponent before any control field is used.
' Dispose releases the designer's component container before the base form cleans up. The Friend
' WithEvents fields hold menu items and picture boxes whose Handles clauses bind to them once they
' are assigned.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MainFrm
    Inherits System.Windows.Forms.Form

#Region "Variables"


    ''' <summary>
    ''' The str prefix and the number in each name do not match the declared type, since
    ''' str3WarningTime is Integer and str5EnableSound is Boolean, so rely on the As clause when
    ''' reading or assigning.
    ''' </summary>
    Public str1DomainName As String
    ''' <summary>
    ''' Declared As Object, so it accepts any value and member access or comparison on it is late
    ''' bound; str38CancelPassword, str40DateOfExpire1 and str42DateOfExpire3 behave the same way.
    ''' </summary>
    Public str2LimitOfLogins As Object
    Public str3WarningTime As Integer
    Public str4LLEnforcement As String
    Public str5EnableSound As Boolean
    Public str6WaveFileName As String
    Public str7LoopSound As Boolean
    Public str8TimeResEnabled As Boolean
    Public str9AmountOfTime As Integer
    Public str10SecMinHr As String
    Public str11TimeRestriction As String
    Public str12SchEnforce As Boolean
    Public str13SpecificTime As String
    Public str14Sunday As Boolean
    Public str15Monday As Boolean
    Public str16Tuesday As Boolean
    Public str17Wednesday As Boolean
    Public str18Thursday As Boolean
    Public str19Friday As Boolean
    Public str20Saturday As Boolean
    Public str21SchEnfEnforcement As String
    Public str22DisableClientIcon As Boolean
    Public str23ClearConnections As Boolean
    Public str24ViewADInfo As Boolean
    Public str25SendLogOff As Boolean
    Public str26SendShutdown As Boolean
    Public str27SendRestart As Boolean
    Public str28LockOutScreen As Boolean
    Public str29EmailServer As String
    Public str30EmailTo As String
    Public str31EmailFrom As String
    Public str32EmailName As String
    Public str33SEmailLogin As Boolean
    Public str34SEmailLogOut As Boolean
    Public str35SEmailExceeded As Boolean
    Public str36SEmailTimeRestriction As Boolean
    Public str37SEmailSpecificTime As Boolean
    Public str38CancelPassword As Object
    Public str39ServerSharePath As String
    Public str40DateOfExpire1 As Object
    ''' <summary>
    ''' Only this expiry field is strongly typed as Date, so assigning it a non-date value fails,
    ''' while its Object siblings accept any value.
    ''' </summary>
    Public str41DateOfExpire As Date
    Public str42DateOfExpire3 As Object
    Public str43EnableRemoteCmds As Boolean
    Public str44RemoteConnectionInterval As Integer
    Public str45AutomaticRemoteInterval As Boolean
    Public str51ScheduleHour As String
    Public str52ScheduleMinute As String
    Public str53ScheduleAmPm As String
    Public str55TimeEnableSoundChk As Boolean
    Public str56TimeEnableSoundCmbo As String
    Public str57TimeLoopChk As Boolean
    Public str58SchEnableSoundChk As Boolean
    Public str59SchEnableSoundCmbo As String
    Public str60SchLoopChk As Boolean
    Public str61MessageEnableSoundChk As Boolean
    Public str62MessageEnableSoundCmbo As String
    Public str63MessageLoopChk As Boolean
    Public str64ReloadClientSettings As Boolean
    Public str65MessageEnabled As Boolean
    Public str66ReloadSettingsInterval As Integer
    Public str67ClientLanguage As String
    Public str68Password As String
    Public str69WANEnabled As Boolean
    Public str70SuspendRemoveConnection As Boolean
    Public str71AfterClientAwakesEnforce As Boolean
    Public str73RemoteSuspendEnabled As Boolean
    ''' <summary>
    ''' False is already the Boolean default, so these initializers change nothing at runtime.
    ''' Fields with no initializer start at the default of their type: False, 0 or Nothing.
    ''' </summary>
    Public str74SyncReloads As Boolean = False
    Public str75PoolConnection As Boolean = False
    Public varDatabaseName As String
    Public varNetworkAddress As String
    Public varUserName As String
    Public varPassword As String
    ''' <summary>
    ''' These three are Object fields that start holding boxed Integers 3306, 0 and 20, so readers
    ''' get a boxed value until code assigns something else.
    ''' </summary>
    Public varPort As Object = 3306
    Public varMinPoolSize As Object = 0
    Public varConnectionTimeout As Object = 20
    ''' <summary>
    ''' Field initializers run before the constructor body, so this flag and the other initialized
    ''' values are already set when InitializeComponent executes.
    ''' </summary>
    Public dbSettingsHaveBeenSet As Boolean = False
    Public FirstLoginTime As Date
    Public LoggingOut As Boolean = False
    Public HibernationStarted As Boolean = False
    Public RandomNumber As Object
    Public RemoteExeConnectRate As Integer
    Public ReloadSettingsConnectRate As Integer
    ''' <summary>
    ''' These private counters start at 0 and can change only through code in this class or its
    ''' other partial parts.
    ''' </summary>
    Private TimeRestrictionCount As Integer
    Private strTimeRestrictionTime As Integer
    Private RemoteCommandsTimerCount As Integer
    ''' <summary>
    ''' Both stay Nothing until assigned, so reading a member before assignment throws
    ''' NullReferenceException.
    ''' </summary>
    Private columnheader As ColumnHeader 'for listview in mainfrm
    Private listviewitem As ListViewItem 'for listview in mainfrm
    Public EmailServer As String
    Public EmailSender As String
    Public EmailRecipient As String
    Public SendEmailAuthenticated As String
    Public EmailUserName As String
    Public EmailPassword As String
    Public BalloonTipStop As Boolean = False
    Private ReadClientFileTmrCount As Integer = 0
    ''' <summary>
    ''' FinishedLoading starts as a boxed False, so tests such as If FinishedLoading Then rely on
    ''' late-bound conversion to Boolean.
    ''' </summary>
    Public FinishedLoading As Object = False


#End Region 'End Variables

    ''' <summary>
    ''' InitializeComponent creates and assigns the controls, and every WithEvents field below is
    ''' Nothing until it returns.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure MyBase.Dispose runs even if disposing the container throws.
        Try
            ' The container is disposed only on an explicit Dispose call. On the finalizer path
            ' disposing is False, so managed components are left alone, and the Nothing check
            ' covers a form that never created the container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' With WithEvents, assigning a new control detaches Handles-bound handlers from the old
    ''' instance and attaches them to the new one, so replacing a menu item at runtime keeps its
    ''' click handling.
    ''' </summary>
    Friend WithEvents AllOfMyComputersBesidesThisOneToolStripMenuItem1NEW As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AllOfMyComputersINCLUDINGThisOneToolStripMenuItem2NEW As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SuspendToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllOfMyComputersBesidesThisOneToolStripMenuItem2NEW As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AllOfMyComputersINCLUDINGThisOneToolStripMenuItem3NEW As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HibernateToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllOfMyComputersBesidesThisOneToolStripMenuItem3NEW As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AllOfMyComputersINCLUDINGThisOneToolStripMenuItem4NEW As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LockToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllOfMyComputersExceptThisOneToolStripMenuItemNEW As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AllOfMyComputersINCLUDINGThisOneToolStripMenuItem5NEW As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SendAMessageToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DBPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox

End Class
