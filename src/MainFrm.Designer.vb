Partial Class MainFrm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainFrm))
        Me.CurrentSettingsGrp = New System.Windows.Forms.GroupBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.UserNameLbl = New System.Windows.Forms.Label()
        Me.PasswordBoxData = New System.Windows.Forms.TextBox()
        Me.AdvancedBtn = New System.Windows.Forms.Button()
        Me.AdvancedBtnImages = New System.Windows.Forms.ImageList(Me.components)
        Me.CloseBtn = New System.Windows.Forms.Button()
        Me.LoginTimeData = New System.Windows.Forms.Label()
        Me.LoginTimeLbl = New System.Windows.Forms.Label()
        Me.SoundData = New System.Windows.Forms.Label()
        Me.SoundLbl = New System.Windows.Forms.Label()
        Me.ScheduledLogOffData = New System.Windows.Forms.Label()
        Me.ScheduledLogOffLbl = New System.Windows.Forms.Label()
        Me.TimeRestrictionData = New System.Windows.Forms.Label()
        Me.TimeRestrictionLbl = New System.Windows.Forms.Label()
        Me.SecondsData = New System.Windows.Forms.Label()
        Me.SecondsLbl = New System.Windows.Forms.Label()
        Me.EnforcementData = New System.Windows.Forms.Label()
        Me.EnforcementLbl = New System.Windows.Forms.Label()
        Me.CurrentLoginsData = New System.Windows.Forms.Label()
        Me.CurrentLoginsLbl = New System.Windows.Forms.Label()
        Me.LoginsAllowedData = New System.Windows.Forms.Label()
        Me.LoginsAllowedLbl = New System.Windows.Forms.Label()
        Me.ComputerNameLbl = New System.Windows.Forms.Label()
        Me.UserNameData = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ComputerNameData = New System.Windows.Forms.Label()
        Me.LoggedInComputersGrp = New System.Windows.Forms.GroupBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.RemoteLogoutBtn3 = New System.Windows.Forms.ToolStripButton()
        Me.RemoteRestartBtn3 = New System.Windows.Forms.ToolStripButton()
        Me.RemoteShutdownBtn3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.RefreshLoggedInComputersBtn3 = New System.Windows.Forms.ToolStripButton()
        Me.ComputersLst = New System.Windows.Forms.ListView()
        Me.ComputerImagesLst = New System.Windows.Forms.ImageList(Me.components)
        Me.RemoteLogoutBtn2 = New System.Windows.Forms.ToolStripButton()
        Me.RemoteRestartBtn2 = New System.Windows.Forms.ToolStripButton()
        Me.RemoteShutdownBtn2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.RefreshLoggedInComputersBtn = New System.Windows.Forms.ToolStripButton()
        Me.RemoteLogoutBtn = New System.Windows.Forms.ToolStripButton()
        Me.RemoteRestartBtn = New System.Windows.Forms.ToolStripButton()
        Me.RemoteShutdownBtn = New System.Windows.Forms.ToolStripButton()
        Me.RefreshToolBtn = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.UnlockToolBtn = New System.Windows.Forms.ToolStripButton()
        Me.PasswordToolData = New System.Windows.Forms.ToolStripTextBox()
        Me.GroupsBelongingToLst = New System.Windows.Forms.ListBox()
        Me.RemoteCmdsTmr = New System.Windows.Forms.Timer(Me.components)
        Me.ProgressBarScrollTmr = New System.Windows.Forms.Timer(Me.components)
        Me.FinalGroupLst = New System.Windows.Forms.ListView()
        Me.ListViewImages = New System.Windows.Forms.ImageList(Me.components)
        Me.TimeRestrictionTmr = New System.Windows.Forms.Timer(Me.components)
        Me.SysTrayIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.SysTrayMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OpenToolStripMenuItemNEW = New System.Windows.Forms.ToolStripMenuItem()
        Me.TestToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripTextBox1 = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TasksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LogOutToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllOfMyComputersBesidesThisOneToolStripMenuItem4NEW = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.AllOfMyComputersINCLUDINGThisOneToolStripMenuItemNEW = New System.Windows.Forms.ToolStripMenuItem()
        Me.RestartToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllOfMyComputersBesidesThisOneToolStripMenuItemNEW = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem1NEW = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShutdownToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllOfMyComputersBesidesThisOneToolStripMenuItem1NEW = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem2NEW = New System.Windows.Forms.ToolStripMenuItem()
        Me.SuspendToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllOfMyComputersBesidesThisOneToolStripMenuItem2NEW = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem3NEW = New System.Windows.Forms.ToolStripMenuItem()
        Me.HibernateToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllOfMyComputersBesidesThisOneToolStripMenuItem3NEW = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem4NEW = New System.Windows.Forms.ToolStripMenuItem()
        Me.LockToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllOfMyComputersExceptThisOneToolStripMenuItemNEW = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem5NEW = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.SendAMessageToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.LogOutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllOfMyComputersBesidesThisOneToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RestartToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllOfMyComputersBesidesThisOneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShutdownToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllOfMyComputersBesidesThisOneToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SuspendToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllOfMyComputersBesidesThisOneToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HibernateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllOfMyComputersBesidesThisOneToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.LockToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllOfMyComputersExceptThisOneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.SendAMessageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScheduledEnforceTmr = New System.Windows.Forms.Timer(Me.components)
        Me.AdminViewGrp = New System.Windows.Forms.GroupBox()
        Me.DBPictureBox = New System.Windows.Forms.PictureBox()
        Me.ReloadNowBtn = New System.Windows.Forms.Button()
        Me.ReloadClientDisplayLbl = New System.Windows.Forms.Label()
        Me.ReloadClientFileStatusLbl = New System.Windows.Forms.Label()
        Me.ReloadClientProgress = New System.Windows.Forms.ProgressBar()
        Me.RemoteCmdsTimerLbl = New System.Windows.Forms.Label()
        Me.ServerShareData = New System.Windows.Forms.Label()
        Me.ServerShareLbl = New System.Windows.Forms.Label()
        Me.NoOfCALsOnShareData = New System.Windows.Forms.Label()
        Me.UserSettingsOnShareLbl = New System.Windows.Forms.Label()
        Me.DeleteMeLbl = New System.Windows.Forms.Label()
        Me.RemoteConnectProgress = New System.Windows.Forms.ProgressBar()
        Me.RemoteCommandsIntervalData = New System.Windows.Forms.Label()
        Me.RemoteCommandsLbl = New System.Windows.Forms.Label()
        Me.PolicySetFromData = New System.Windows.Forms.Label()
        Me.PolicySetFromLbl = New System.Windows.Forms.Label()
        Me.GroupsPriorityLbl = New System.Windows.Forms.Label()
        Me.ReadClientFileTmr = New System.Windows.Forms.Timer(Me.components)
        Me.DaysLoggedInData = New System.Windows.Forms.Label()
        Me.HoursLoggedInData = New System.Windows.Forms.Label()
        Me.MinutesLoggedInData = New System.Windows.Forms.Label()
        Me.LoggedInTimeTmr = New System.Windows.Forms.Timer(Me.components)
        Me.CurrentSettingsGrp.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LoggedInComputersGrp.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SysTrayMenu.SuspendLayout()
        Me.AdminViewGrp.SuspendLayout()
        CType(Me.DBPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CurrentSettingsGrp
        '
        Me.CurrentSettingsGrp.BackColor = System.Drawing.Color.Transparent
        Me.CurrentSettingsGrp.Controls.Add(Me.PictureBox2)
        Me.CurrentSettingsGrp.Controls.Add(Me.UserNameLbl)
        Me.CurrentSettingsGrp.Controls.Add(Me.PasswordBoxData)
        Me.CurrentSettingsGrp.Controls.Add(Me.AdvancedBtn)
        Me.CurrentSettingsGrp.Controls.Add(Me.CloseBtn)
        Me.CurrentSettingsGrp.Controls.Add(Me.LoginTimeData)
        Me.CurrentSettingsGrp.Controls.Add(Me.LoginTimeLbl)
        Me.CurrentSettingsGrp.Controls.Add(Me.SoundData)
        Me.CurrentSettingsGrp.Controls.Add(Me.SoundLbl)
        Me.CurrentSettingsGrp.Controls.Add(Me.ScheduledLogOffData)
        Me.CurrentSettingsGrp.Controls.Add(Me.ScheduledLogOffLbl)
        Me.CurrentSettingsGrp.Controls.Add(Me.TimeRestrictionData)
        Me.CurrentSettingsGrp.Controls.Add(Me.TimeRestrictionLbl)
        Me.CurrentSettingsGrp.Controls.Add(Me.SecondsData)
        Me.CurrentSettingsGrp.Controls.Add(Me.SecondsLbl)
        Me.CurrentSettingsGrp.Controls.Add(Me.EnforcementData)
        Me.CurrentSettingsGrp.Controls.Add(Me.EnforcementLbl)
        Me.CurrentSettingsGrp.Controls.Add(Me.CurrentLoginsData)
        Me.CurrentSettingsGrp.Controls.Add(Me.CurrentLoginsLbl)
        Me.CurrentSettingsGrp.Controls.Add(Me.LoginsAllowedData)
        Me.CurrentSettingsGrp.Controls.Add(Me.LoginsAllowedLbl)
        Me.CurrentSettingsGrp.Controls.Add(Me.ComputerNameLbl)
        Me.CurrentSettingsGrp.Controls.Add(Me.UserNameData)
        Me.CurrentSettingsGrp.Controls.Add(Me.PictureBox1)
        Me.CurrentSettingsGrp.Controls.Add(Me.ComputerNameData)
        Me.CurrentSettingsGrp.Location = New System.Drawing.Point(301, 78)
        Me.CurrentSettingsGrp.Name = "CurrentSettingsGrp"
        Me.CurrentSettingsGrp.Size = New System.Drawing.Size(302, 215)
        Me.CurrentSettingsGrp.TabIndex = 2
        Me.CurrentSettingsGrp.TabStop = False
        Me.CurrentSettingsGrp.Text = "Current Settings"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = Global.LimitLogins3Client.My.Resources.Resources.User_Home_Male
        Me.PictureBox2.Location = New System.Drawing.Point(165, 15)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(17, 17)
        Me.PictureBox2.TabIndex = 26
        Me.PictureBox2.TabStop = False
        '
        'UserNameLbl
        '
        Me.UserNameLbl.Location = New System.Drawing.Point(6, 16)
        Me.UserNameLbl.Name = "UserNameLbl"
        Me.UserNameLbl.Size = New System.Drawing.Size(150, 13)
        Me.UserNameLbl.TabIndex = 2
        Me.UserNameLbl.Text = "Username:"
        Me.UserNameLbl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PasswordBoxData
        '
        Me.PasswordBoxData.Location = New System.Drawing.Point(11, 189)
        Me.PasswordBoxData.Name = "PasswordBoxData"
        Me.PasswordBoxData.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.PasswordBoxData.Size = New System.Drawing.Size(120, 20)
        Me.PasswordBoxData.TabIndex = 24
        Me.PasswordBoxData.Visible = False
        '
        'AdvancedBtn
        '
        Me.AdvancedBtn.ImageIndex = 0
        Me.AdvancedBtn.ImageList = Me.AdvancedBtnImages
        Me.AdvancedBtn.Location = New System.Drawing.Point(132, 184)
        Me.AdvancedBtn.Name = "AdvancedBtn"
        Me.AdvancedBtn.Size = New System.Drawing.Size(96, 27)
        Me.AdvancedBtn.TabIndex = 23
        Me.AdvancedBtn.Text = "&Advanced"
        Me.AdvancedBtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.AdvancedBtn.UseVisualStyleBackColor = True
        '
        'AdvancedBtnImages
        '
        Me.AdvancedBtnImages.ImageStream = CType(resources.GetObject("AdvancedBtnImages.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.AdvancedBtnImages.TransparentColor = System.Drawing.Color.Transparent
        Me.AdvancedBtnImages.Images.SetKeyName(0, "Collapse Down.png")
        Me.AdvancedBtnImages.Images.SetKeyName(1, "Collapse Up.png")
        '
        'CloseBtn
        '
        Me.CloseBtn.Image = Global.LimitLogins3Client.My.Resources.Resources.Close
        Me.CloseBtn.Location = New System.Drawing.Point(227, 184)
        Me.CloseBtn.Name = "CloseBtn"
        Me.CloseBtn.Size = New System.Drawing.Size(69, 27)
        Me.CloseBtn.TabIndex = 22
        Me.CloseBtn.Text = "&Close"
        Me.CloseBtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.CloseBtn.UseVisualStyleBackColor = True
        '
        'LoginTimeData
        '
        Me.LoginTimeData.AutoSize = True
        Me.LoginTimeData.Location = New System.Drawing.Point(162, 160)
        Me.LoginTimeData.Name = "LoginTimeData"
        Me.LoginTimeData.Size = New System.Drawing.Size(102, 13)
        Me.LoginTimeData.TabIndex = 21
        Me.LoginTimeData.Text = "1/19/2008 1:57 PM"
        '
        'LoginTimeLbl
        '
        Me.LoginTimeLbl.Location = New System.Drawing.Point(9, 160)
        Me.LoginTimeLbl.Name = "LoginTimeLbl"
        Me.LoginTimeLbl.Size = New System.Drawing.Size(147, 13)
        Me.LoginTimeLbl.TabIndex = 20
        Me.LoginTimeLbl.Text = "Login Time:"
        Me.LoginTimeLbl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SoundData
        '
        Me.SoundData.AutoSize = True
        Me.SoundData.Location = New System.Drawing.Point(162, 144)
        Me.SoundData.Name = "SoundData"
        Me.SoundData.Size = New System.Drawing.Size(89, 13)
        Me.SoundData.TabIndex = 19
        Me.SoundData.Text = "ToneDefault.wav"
        '
        'SoundLbl
        '
        Me.SoundLbl.Location = New System.Drawing.Point(9, 144)
        Me.SoundLbl.Name = "SoundLbl"
        Me.SoundLbl.Size = New System.Drawing.Size(147, 13)
        Me.SoundLbl.TabIndex = 18
        Me.SoundLbl.Text = "Sound:"
        Me.SoundLbl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ScheduledLogOffData
        '
        Me.ScheduledLogOffData.AutoSize = True
        Me.ScheduledLogOffData.Location = New System.Drawing.Point(162, 128)
        Me.ScheduledLogOffData.Name = "ScheduledLogOffData"
        Me.ScheduledLogOffData.Size = New System.Drawing.Size(43, 13)
        Me.ScheduledLogOffData.TabIndex = 17
        Me.ScheduledLogOffData.Text = "Not Set"
        '
        'ScheduledLogOffLbl
        '
        Me.ScheduledLogOffLbl.Location = New System.Drawing.Point(6, 128)
        Me.ScheduledLogOffLbl.Name = "ScheduledLogOffLbl"
        Me.ScheduledLogOffLbl.Size = New System.Drawing.Size(150, 13)
        Me.ScheduledLogOffLbl.TabIndex = 16
        Me.ScheduledLogOffLbl.Text = "Scheduled LogOff:"
        Me.ScheduledLogOffLbl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TimeRestrictionData
        '
        Me.TimeRestrictionData.AutoSize = True
        Me.TimeRestrictionData.Location = New System.Drawing.Point(162, 112)
        Me.TimeRestrictionData.Name = "TimeRestrictionData"
        Me.TimeRestrictionData.Size = New System.Drawing.Size(43, 13)
        Me.TimeRestrictionData.TabIndex = 15
        Me.TimeRestrictionData.Text = "Not Set"
        '
        'TimeRestrictionLbl
        '
        Me.TimeRestrictionLbl.Location = New System.Drawing.Point(9, 112)
        Me.TimeRestrictionLbl.Name = "TimeRestrictionLbl"
        Me.TimeRestrictionLbl.Size = New System.Drawing.Size(147, 13)
        Me.TimeRestrictionLbl.TabIndex = 14
        Me.TimeRestrictionLbl.Text = "Time Restriction:"
        Me.TimeRestrictionLbl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SecondsData
        '
        Me.SecondsData.AutoSize = True
        Me.SecondsData.Location = New System.Drawing.Point(162, 96)
        Me.SecondsData.Name = "SecondsData"
        Me.SecondsData.Size = New System.Drawing.Size(19, 13)
        Me.SecondsData.TabIndex = 13
        Me.SecondsData.Text = "15"
        '
        'SecondsLbl
        '
        Me.SecondsLbl.Location = New System.Drawing.Point(6, 96)
        Me.SecondsLbl.Name = "SecondsLbl"
        Me.SecondsLbl.Size = New System.Drawing.Size(150, 13)
        Me.SecondsLbl.TabIndex = 12
        Me.SecondsLbl.Text = "Seconds Until Enforcement:"
        Me.SecondsLbl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'EnforcementData
        '
        Me.EnforcementData.AutoSize = True
        Me.EnforcementData.Location = New System.Drawing.Point(162, 80)
        Me.EnforcementData.Name = "EnforcementData"
        Me.EnforcementData.Size = New System.Drawing.Size(69, 13)
        Me.EnforcementData.TabIndex = 11
        Me.EnforcementData.Text = "Force LogOff"
        '
        'EnforcementLbl
        '
        Me.EnforcementLbl.Location = New System.Drawing.Point(12, 80)
        Me.EnforcementLbl.Name = "EnforcementLbl"
        Me.EnforcementLbl.Size = New System.Drawing.Size(144, 13)
        Me.EnforcementLbl.TabIndex = 10
        Me.EnforcementLbl.Text = "Enforcement:"
        Me.EnforcementLbl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CurrentLoginsData
        '
        Me.CurrentLoginsData.AutoSize = True
        Me.CurrentLoginsData.Location = New System.Drawing.Point(162, 64)
        Me.CurrentLoginsData.Name = "CurrentLoginsData"
        Me.CurrentLoginsData.Size = New System.Drawing.Size(13, 13)
        Me.CurrentLoginsData.TabIndex = 9
        Me.CurrentLoginsData.Text = "0"
        '
        'CurrentLoginsLbl
        '
        Me.CurrentLoginsLbl.Location = New System.Drawing.Point(15, 64)
        Me.CurrentLoginsLbl.Name = "CurrentLoginsLbl"
        Me.CurrentLoginsLbl.Size = New System.Drawing.Size(141, 13)
        Me.CurrentLoginsLbl.TabIndex = 8
        Me.CurrentLoginsLbl.Text = "Current Logins:"
        Me.CurrentLoginsLbl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LoginsAllowedData
        '
        Me.LoginsAllowedData.AutoSize = True
        Me.LoginsAllowedData.Location = New System.Drawing.Point(162, 48)
        Me.LoginsAllowedData.Name = "LoginsAllowedData"
        Me.LoginsAllowedData.Size = New System.Drawing.Size(13, 13)
        Me.LoginsAllowedData.TabIndex = 7
        Me.LoginsAllowedData.Text = "1"
        '
        'LoginsAllowedLbl
        '
        Me.LoginsAllowedLbl.Location = New System.Drawing.Point(12, 48)
        Me.LoginsAllowedLbl.Name = "LoginsAllowedLbl"
        Me.LoginsAllowedLbl.Size = New System.Drawing.Size(144, 13)
        Me.LoginsAllowedLbl.TabIndex = 6
        Me.LoginsAllowedLbl.Text = "Logins Allowed:"
        Me.LoginsAllowedLbl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComputerNameLbl
        '
        Me.ComputerNameLbl.Location = New System.Drawing.Point(9, 32)
        Me.ComputerNameLbl.Name = "ComputerNameLbl"
        Me.ComputerNameLbl.Size = New System.Drawing.Size(147, 13)
        Me.ComputerNameLbl.TabIndex = 4
        Me.ComputerNameLbl.Text = "Computername:"
        Me.ComputerNameLbl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'UserNameData
        '
        Me.UserNameData.AutoSize = True
        Me.UserNameData.Location = New System.Drawing.Point(179, 16)
        Me.UserNameData.Name = "UserNameData"
        Me.UserNameData.Size = New System.Drawing.Size(29, 13)
        Me.UserNameData.TabIndex = 3
        Me.UserNameData.Text = "User"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.LimitLogins3Client.My.Resources.Resources.Display_4
        Me.PictureBox1.Location = New System.Drawing.Point(165, 32)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(17, 17)
        Me.PictureBox1.TabIndex = 25
        Me.PictureBox1.TabStop = False
        '
        'ComputerNameData
        '
        Me.ComputerNameData.AutoSize = True
        Me.ComputerNameData.Location = New System.Drawing.Point(179, 32)
        Me.ComputerNameData.Name = "ComputerNameData"
        Me.ComputerNameData.Size = New System.Drawing.Size(52, 13)
        Me.ComputerNameData.TabIndex = 5
        Me.ComputerNameData.Text = "Computer"
        '
        'LoggedInComputersGrp
        '
        Me.LoggedInComputersGrp.BackColor = System.Drawing.Color.Transparent
        Me.LoggedInComputersGrp.Controls.Add(Me.ToolStrip1)
        Me.LoggedInComputersGrp.Controls.Add(Me.ComputersLst)
        Me.LoggedInComputersGrp.Location = New System.Drawing.Point(30, 79)
        Me.LoggedInComputersGrp.Name = "LoggedInComputersGrp"
        Me.LoggedInComputersGrp.Size = New System.Drawing.Size(266, 214)
        Me.LoggedInComputersGrp.TabIndex = 3
        Me.LoggedInComputersGrp.TabStop = False
        Me.LoggedInComputersGrp.Text = "You are logged into the following computers:"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RemoteLogoutBtn3, Me.RemoteRestartBtn3, Me.RemoteShutdownBtn3, Me.ToolStripSeparator11, Me.RefreshLoggedInComputersBtn3})
        Me.ToolStrip1.Location = New System.Drawing.Point(3, 186)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(260, 25)
        Me.ToolStrip1.TabIndex = 3
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'RemoteLogoutBtn3
        '
        Me.RemoteLogoutBtn3.Image = Global.LimitLogins3Client.My.Resources.Resources.LogOff
        Me.RemoteLogoutBtn3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RemoteLogoutBtn3.Name = "RemoteLogoutBtn3"
        Me.RemoteLogoutBtn3.Size = New System.Drawing.Size(62, 22)
        Me.RemoteLogoutBtn3.Text = "LogOut"
        '
        'RemoteRestartBtn3
        '
        Me.RemoteRestartBtn3.Image = Global.LimitLogins3Client.My.Resources.Resources.Restart
        Me.RemoteRestartBtn3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RemoteRestartBtn3.Name = "RemoteRestartBtn3"
        Me.RemoteRestartBtn3.Size = New System.Drawing.Size(63, 22)
        Me.RemoteRestartBtn3.Text = "Restart"
        '
        'RemoteShutdownBtn3
        '
        Me.RemoteShutdownBtn3.Image = Global.LimitLogins3Client.My.Resources.Resources.Shutdown
        Me.RemoteShutdownBtn3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RemoteShutdownBtn3.Name = "RemoteShutdownBtn3"
        Me.RemoteShutdownBtn3.Size = New System.Drawing.Size(75, 22)
        Me.RemoteShutdownBtn3.Text = "Shutdown"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 25)
        '
        'RefreshLoggedInComputersBtn3
        '
        Me.RefreshLoggedInComputersBtn3.Image = Global.LimitLogins3Client.My.Resources.Resources.Refresh
        Me.RefreshLoggedInComputersBtn3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RefreshLoggedInComputersBtn3.Name = "RefreshLoggedInComputersBtn3"
        Me.RefreshLoggedInComputersBtn3.Size = New System.Drawing.Size(23, 22)
        Me.RefreshLoggedInComputersBtn3.ToolTipText = "Refresh"
        '
        'ComputersLst
        '
        Me.ComputersLst.BackgroundImage = Global.LimitLogins3Client.My.Resources.Resources.Computer_Light
        Me.ComputersLst.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ComputersLst.HideSelection = False
        Me.ComputersLst.Location = New System.Drawing.Point(6, 15)
        Me.ComputersLst.Name = "ComputersLst"
        Me.ComputersLst.Size = New System.Drawing.Size(254, 168)
        Me.ComputersLst.SmallImageList = Me.ComputerImagesLst
        Me.ComputersLst.TabIndex = 0
        Me.ComputersLst.UseCompatibleStateImageBehavior = False
        '
        'ComputerImagesLst
        '
        Me.ComputerImagesLst.ImageStream = CType(resources.GetObject("ComputerImagesLst.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ComputerImagesLst.TransparentColor = System.Drawing.Color.Transparent
        Me.ComputerImagesLst.Images.SetKeyName(0, "Display 2.png")
        Me.ComputerImagesLst.Images.SetKeyName(1, "Display 1.png")
        Me.ComputerImagesLst.Images.SetKeyName(2, "Display 3.png")
        Me.ComputerImagesLst.Images.SetKeyName(3, "Display 4.png")
        '
        'RemoteLogoutBtn2
        '
        Me.RemoteLogoutBtn2.Image = Global.LimitLogins3Client.My.Resources.Resources.LogOff
        Me.RemoteLogoutBtn2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RemoteLogoutBtn2.Name = "RemoteLogoutBtn2"
        Me.RemoteLogoutBtn2.Size = New System.Drawing.Size(62, 22)
        Me.RemoteLogoutBtn2.Text = "LogOut"
        '
        'RemoteRestartBtn2
        '
        Me.RemoteRestartBtn2.Image = Global.LimitLogins3Client.My.Resources.Resources.Restart
        Me.RemoteRestartBtn2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RemoteRestartBtn2.Name = "RemoteRestartBtn2"
        Me.RemoteRestartBtn2.Size = New System.Drawing.Size(63, 22)
        Me.RemoteRestartBtn2.Text = "Restart"
        '
        'RemoteShutdownBtn2
        '
        Me.RemoteShutdownBtn2.Image = Global.LimitLogins3Client.My.Resources.Resources.Shutdown
        Me.RemoteShutdownBtn2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RemoteShutdownBtn2.Name = "RemoteShutdownBtn2"
        Me.RemoteShutdownBtn2.Size = New System.Drawing.Size(75, 22)
        Me.RemoteShutdownBtn2.Text = "Shutdown"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 25)
        '
        'RefreshLoggedInComputersBtn
        '
        Me.RefreshLoggedInComputersBtn.Image = Global.LimitLogins3Client.My.Resources.Resources.Refresh
        Me.RefreshLoggedInComputersBtn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RefreshLoggedInComputersBtn.Name = "RefreshLoggedInComputersBtn"
        Me.RefreshLoggedInComputersBtn.Size = New System.Drawing.Size(23, 22)
        Me.RefreshLoggedInComputersBtn.ToolTipText = "Refresh"
        '
        'RemoteLogoutBtn
        '
        Me.RemoteLogoutBtn.Image = CType(resources.GetObject("RemoteLogoutBtn.Image"), System.Drawing.Image)
        Me.RemoteLogoutBtn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RemoteLogoutBtn.Name = "RemoteLogoutBtn"
        Me.RemoteLogoutBtn.Size = New System.Drawing.Size(62, 22)
        Me.RemoteLogoutBtn.Text = "LogOut"
        '
        'RemoteRestartBtn
        '
        Me.RemoteRestartBtn.Image = CType(resources.GetObject("RemoteRestartBtn.Image"), System.Drawing.Image)
        Me.RemoteRestartBtn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RemoteRestartBtn.Name = "RemoteRestartBtn"
        Me.RemoteRestartBtn.Size = New System.Drawing.Size(63, 22)
        Me.RemoteRestartBtn.Text = "Restart"
        '
        'RemoteShutdownBtn
        '
        Me.RemoteShutdownBtn.Image = CType(resources.GetObject("RemoteShutdownBtn.Image"), System.Drawing.Image)
        Me.RemoteShutdownBtn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RemoteShutdownBtn.Name = "RemoteShutdownBtn"
        Me.RemoteShutdownBtn.Size = New System.Drawing.Size(75, 22)
        Me.RemoteShutdownBtn.Text = "Shutdown"
        '
        'RefreshToolBtn
        '
        Me.RefreshToolBtn.Image = Global.LimitLogins3Client.My.Resources.Resources.Refresh
        Me.RefreshToolBtn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RefreshToolBtn.Name = "RefreshToolBtn"
        Me.RefreshToolBtn.Size = New System.Drawing.Size(65, 22)
        Me.RefreshToolBtn.Text = "Refresh"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'UnlockToolBtn
        '
        Me.UnlockToolBtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.UnlockToolBtn.Image = CType(resources.GetObject("UnlockToolBtn.Image"), System.Drawing.Image)
        Me.UnlockToolBtn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.UnlockToolBtn.Name = "UnlockToolBtn"
        Me.UnlockToolBtn.Size = New System.Drawing.Size(23, 22)
        Me.UnlockToolBtn.Text = "ToolStripButton5"
        '
        'PasswordToolData
        '
        Me.PasswordToolData.Name = "PasswordToolData"
        Me.PasswordToolData.Size = New System.Drawing.Size(100, 25)
        Me.PasswordToolData.Visible = False
        '
        'GroupsBelongingToLst
        '
        Me.GroupsBelongingToLst.FormattingEnabled = True
        Me.GroupsBelongingToLst.Location = New System.Drawing.Point(673, 66)
        Me.GroupsBelongingToLst.Name = "GroupsBelongingToLst"
        Me.GroupsBelongingToLst.Size = New System.Drawing.Size(247, 199)
        Me.GroupsBelongingToLst.Sorted = True
        Me.GroupsBelongingToLst.TabIndex = 7
        '
        'RemoteCmdsTmr
        '
        Me.RemoteCmdsTmr.Interval = 1000
        '
        'ProgressBarScrollTmr
        '
        Me.ProgressBarScrollTmr.Interval = 250
        '
        'FinalGroupLst
        '
        Me.FinalGroupLst.FullRowSelect = True
        Me.FinalGroupLst.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.FinalGroupLst.HideSelection = False
        Me.FinalGroupLst.Location = New System.Drawing.Point(30, 446)
        Me.FinalGroupLst.Name = "FinalGroupLst"
        Me.FinalGroupLst.Size = New System.Drawing.Size(573, 78)
        Me.FinalGroupLst.SmallImageList = Me.ListViewImages
        Me.FinalGroupLst.Sorting = System.Windows.Forms.SortOrder.Descending
        Me.FinalGroupLst.TabIndex = 8
        Me.FinalGroupLst.UseCompatibleStateImageBehavior = False
        '
        'ListViewImages
        '
        Me.ListViewImages.ImageStream = CType(resources.GetObject("ListViewImages.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ListViewImages.TransparentColor = System.Drawing.Color.Transparent
        Me.ListViewImages.Images.SetKeyName(0, "Save.gif")
        '
        'TimeRestrictionTmr
        '
        Me.TimeRestrictionTmr.Interval = 1000
        '
        'SysTrayIcon
        '
        Me.SysTrayIcon.BalloonTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.SysTrayIcon.BalloonTipText = "Version 3.0"
        Me.SysTrayIcon.BalloonTipTitle = "Limit Logins"
        Me.SysTrayIcon.ContextMenuStrip = Me.SysTrayMenu
        Me.SysTrayIcon.Icon = CType(resources.GetObject("SysTrayIcon.Icon"), System.Drawing.Icon)
        Me.SysTrayIcon.Text = "Limit Logins"
        Me.SysTrayIcon.Visible = True
        '
        'SysTrayMenu
        '
        Me.SysTrayMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItemNEW, Me.TestToolStripMenuItem, Me.TasksToolStripMenuItem})
        Me.SysTrayMenu.Name = "SysTrayMenu"
        Me.SysTrayMenu.Size = New System.Drawing.Size(178, 70)
        '
        'OpenToolStripMenuItemNEW
        '
        Me.OpenToolStripMenuItemNEW.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.OpenToolStripMenuItemNEW.Image = Global.LimitLogins3Client.My.Resources.Resources.Collapse_Up
        Me.OpenToolStripMenuItemNEW.Name = "OpenToolStripMenuItemNEW"
        Me.OpenToolStripMenuItemNEW.Size = New System.Drawing.Size(177, 22)
        Me.OpenToolStripMenuItemNEW.Text = "&Open"
        '
        'TestToolStripMenuItem
        '
        Me.TestToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripTextBox1, Me.ToolStripSeparator2})
        Me.TestToolStripMenuItem.Name = "TestToolStripMenuItem"
        Me.TestToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.TestToolStripMenuItem.Text = "Logged In Computers"
        Me.TestToolStripMenuItem.Visible = False
        '
        'ToolStripTextBox1
        '
        Me.ToolStripTextBox1.Font = New System.Drawing.Font("Tahoma", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))
        Me.ToolStripTextBox1.Name = "ToolStripTextBox1"
        Me.ToolStripTextBox1.ReadOnly = True
        Me.ToolStripTextBox1.Size = New System.Drawing.Size(100, 21)
        Me.ToolStripTextBox1.Text = "Computers"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(157, 6)
        '
        'TasksToolStripMenuItem
        '
        Me.TasksToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LogOutToolStripMenuItem2, Me.RestartToolStripMenuItem2, Me.ShutdownToolStripMenuItem2, Me.SuspendToolStripMenuItem2, Me.HibernateToolStripMenuItem2, Me.LockToolStripMenuItem2, Me.ToolStripSeparator18, Me.SendAMessageToolStripMenuItem2})
        Me.TasksToolStripMenuItem.Image = Global.LimitLogins3Client.My.Resources.Resources.Task
        Me.TasksToolStripMenuItem.Name = "TasksToolStripMenuItem"
        Me.TasksToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.TasksToolStripMenuItem.Text = "Tasks"
        '
        'LogOutToolStripMenuItem2
        '
        Me.LogOutToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AllOfMyComputersBesidesThisOneToolStripMenuItem4NEW, Me.ToolStripSeparator12, Me.AllOfMyComputersINCLUDINGThisOneToolStripMenuItemNEW})
        Me.LogOutToolStripMenuItem2.Image = Global.LimitLogins3Client.My.Resources.Resources.LogOff
        Me.LogOutToolStripMenuItem2.Name = "LogOutToolStripMenuItem2"
        Me.LogOutToolStripMenuItem2.Size = New System.Drawing.Size(153, 22)
        Me.LogOutToolStripMenuItem2.Text = "Log Out"
        '
        'AllOfMyComputersBesidesThisOneToolStripMenuItem4NEW
        '
        Me.AllOfMyComputersBesidesThisOneToolStripMenuItem4NEW.Image = Global.LimitLogins3Client.My.Resources.Resources.Window_Tile2
        Me.AllOfMyComputersBesidesThisOneToolStripMenuItem4NEW.Name = "AllOfMyComputersBesidesThisOneToolStripMenuItem4NEW"
        Me.AllOfMyComputersBesidesThisOneToolStripMenuItem4NEW.Size = New System.Drawing.Size(277, 22)
        Me.AllOfMyComputersBesidesThisOneToolStripMenuItem4NEW.Text = "All of My Computers (Except this one)"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(274, 6)
        '
        'AllOfMyComputersINCLUDINGThisOneToolStripMenuItemNEW
        '
        Me.AllOfMyComputersINCLUDINGThisOneToolStripMenuItemNEW.Image = Global.LimitLogins3Client.My.Resources.Resources.Window_Tile
        Me.AllOfMyComputersINCLUDINGThisOneToolStripMenuItemNEW.Name = "AllOfMyComputersINCLUDINGThisOneToolStripMenuItemNEW"
        Me.AllOfMyComputersINCLUDINGThisOneToolStripMenuItemNEW.Size = New System.Drawing.Size(277, 22)
        Me.AllOfMyComputersINCLUDINGThisOneToolStripMenuItemNEW.Text = "All of My Computers (INCLUDING this one)"
        '
        'RestartToolStripMenuItem2
        '
        Me.RestartToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AllOfMyComputersBesidesThisOneToolStripMenuItemNEW, Me.ToolStripSeparator13, Me.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem1NEW})
        Me.RestartToolStripMenuItem2.Image = Global.LimitLogins3Client.My.Resources.Resources.Restart
        Me.RestartToolStripMenuItem2.Name = "RestartToolStripMenuItem2"
        Me.RestartToolStripMenuItem2.Size = New System.Drawing.Size(153, 22)
        Me.RestartToolStripMenuItem2.Text = "Restart"
        '
        'AllOfMyComputersBesidesThisOneToolStripMenuItemNEW
        '
        Me.AllOfMyComputersBesidesThisOneToolStripMenuItemNEW.Image = Global.LimitLogins3Client.My.Resources.Resources.Window_Tile2
        Me.AllOfMyComputersBesidesThisOneToolStripMenuItemNEW.Name = "AllOfMyComputersBesidesThisOneToolStripMenuItemNEW"
        Me.AllOfMyComputersBesidesThisOneToolStripMenuItemNEW.Size = New System.Drawing.Size(277, 22)
        Me.AllOfMyComputersBesidesThisOneToolStripMenuItemNEW.Text = "All of My Computers (Except this one)"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(274, 6)
        '
        'AllOfMyComputersINCLUDINGThisOneToolStripMenuItem1NEW
        '
        Me.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem1NEW.Image = Global.LimitLogins3Client.My.Resources.Resources.Window_Tile
        Me.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem1NEW.Name = "AllOfMyComputersINCLUDINGThisOneToolStripMenuItem1NEW"
        Me.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem1NEW.Size = New System.Drawing.Size(277, 22)
        Me.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem1NEW.Text = "All of My Computers (INCLUDING this one)"
        '
        'ShutdownToolStripMenuItem2
        '
        Me.ShutdownToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AllOfMyComputersBesidesThisOneToolStripMenuItem1NEW, Me.ToolStripSeparator14, Me.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem2NEW})
        Me.ShutdownToolStripMenuItem2.Image = Global.LimitLogins3Client.My.Resources.Resources.Shutdown
        Me.ShutdownToolStripMenuItem2.Name = "ShutdownToolStripMenuItem2"
        Me.ShutdownToolStripMenuItem2.Size = New System.Drawing.Size(153, 22)
        Me.ShutdownToolStripMenuItem2.Text = "Shutdown"
        '
        'AllOfMyComputersBesidesThisOneToolStripMenuItem1NEW
        '
        Me.AllOfMyComputersBesidesThisOneToolStripMenuItem1NEW.Image = Global.LimitLogins3Client.My.Resources.Resources.Window_Tile2
        Me.AllOfMyComputersBesidesThisOneToolStripMenuItem1NEW.Name = "AllOfMyComputersBesidesThisOneToolStripMenuItem1NEW"
        Me.AllOfMyComputersBesidesThisOneToolStripMenuItem1NEW.Size = New System.Drawing.Size(277, 22)
        Me.AllOfMyComputersBesidesThisOneToolStripMenuItem1NEW.Text = "All of My Computers (Except this one)"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(274, 6)
        '
        'AllOfMyComputersINCLUDINGThisOneToolStripMenuItem2NEW
        '
        Me.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem2NEW.Image = Global.LimitLogins3Client.My.Resources.Resources.Window_Tile
        Me.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem2NEW.Name = "AllOfMyComputersINCLUDINGThisOneToolStripMenuItem2NEW"
        Me.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem2NEW.Size = New System.Drawing.Size(277, 22)
        Me.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem2NEW.Text = "All of My Computers (INCLUDING this one)"
        '
        'SuspendToolStripMenuItem2
        '
        Me.SuspendToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AllOfMyComputersBesidesThisOneToolStripMenuItem2NEW, Me.ToolStripSeparator15, Me.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem3NEW})
        Me.SuspendToolStripMenuItem2.Image = Global.LimitLogins3Client.My.Resources.Resources.Suspend2
        Me.SuspendToolStripMenuItem2.Name = "SuspendToolStripMenuItem2"
        Me.SuspendToolStripMenuItem2.Size = New System.Drawing.Size(153, 22)
        Me.SuspendToolStripMenuItem2.Text = "Suspend"
        '
        'AllOfMyComputersBesidesThisOneToolStripMenuItem2NEW
        '
        Me.AllOfMyComputersBesidesThisOneToolStripMenuItem2NEW.Image = Global.LimitLogins3Client.My.Resources.Resources.Window_Tile2
        Me.AllOfMyComputersBesidesThisOneToolStripMenuItem2NEW.Name = "AllOfMyComputersBesidesThisOneToolStripMenuItem2NEW"
        Me.AllOfMyComputersBesidesThisOneToolStripMenuItem2NEW.Size = New System.Drawing.Size(277, 22)
        Me.AllOfMyComputersBesidesThisOneToolStripMenuItem2NEW.Text = "All of My Computers (Except this one)"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(274, 6)
        '
        'AllOfMyComputersINCLUDINGThisOneToolStripMenuItem3NEW
        '
        Me.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem3NEW.Image = Global.LimitLogins3Client.My.Resources.Resources.Window_Tile
        Me.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem3NEW.Name = "AllOfMyComputersINCLUDINGThisOneToolStripMenuItem3NEW"
        Me.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem3NEW.Size = New System.Drawing.Size(277, 22)
        Me.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem3NEW.Text = "All of My Computers (INCLUDING this one)"
        '
        'HibernateToolStripMenuItem2
        '
        Me.HibernateToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AllOfMyComputersBesidesThisOneToolStripMenuItem3NEW, Me.ToolStripSeparator16, Me.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem4NEW})
        Me.HibernateToolStripMenuItem2.Image = Global.LimitLogins3Client.My.Resources.Resources.Hibernate1
        Me.HibernateToolStripMenuItem2.Name = "HibernateToolStripMenuItem2"
        Me.HibernateToolStripMenuItem2.Size = New System.Drawing.Size(153, 22)
        Me.HibernateToolStripMenuItem2.Text = "Hibernate"
        '
        'AllOfMyComputersBesidesThisOneToolStripMenuItem3NEW
        '
        Me.AllOfMyComputersBesidesThisOneToolStripMenuItem3NEW.Image = Global.LimitLogins3Client.My.Resources.Resources.Window_Tile2
        Me.AllOfMyComputersBesidesThisOneToolStripMenuItem3NEW.Name = "AllOfMyComputersBesidesThisOneToolStripMenuItem3NEW"
        Me.AllOfMyComputersBesidesThisOneToolStripMenuItem3NEW.Size = New System.Drawing.Size(277, 22)
        Me.AllOfMyComputersBesidesThisOneToolStripMenuItem3NEW.Text = "All of My Computers (Except this one)"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(274, 6)
        '
        'AllOfMyComputersINCLUDINGThisOneToolStripMenuItem4NEW
        '
        Me.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem4NEW.Image = Global.LimitLogins3Client.My.Resources.Resources.Window_Tile
        Me.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem4NEW.Name = "AllOfMyComputersINCLUDINGThisOneToolStripMenuItem4NEW"
        Me.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem4NEW.Size = New System.Drawing.Size(277, 22)
        Me.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem4NEW.Text = "All of My Computers (INCLUDING this one)"
        '
        'LockToolStripMenuItem2
        '
        Me.LockToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AllOfMyComputersExceptThisOneToolStripMenuItemNEW, Me.ToolStripSeparator17, Me.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem5NEW})
        Me.LockToolStripMenuItem2.Image = Global.LimitLogins3Client.My.Resources.Resources.Symbol_Security
        Me.LockToolStripMenuItem2.Name = "LockToolStripMenuItem2"
        Me.LockToolStripMenuItem2.Size = New System.Drawing.Size(153, 22)
        Me.LockToolStripMenuItem2.Text = "Lock"
        '
        'AllOfMyComputersExceptThisOneToolStripMenuItemNEW
        '
        Me.AllOfMyComputersExceptThisOneToolStripMenuItemNEW.Image = Global.LimitLogins3Client.My.Resources.Resources.Window_Tile2
        Me.AllOfMyComputersExceptThisOneToolStripMenuItemNEW.Name = "AllOfMyComputersExceptThisOneToolStripMenuItemNEW"
        Me.AllOfMyComputersExceptThisOneToolStripMenuItemNEW.Size = New System.Drawing.Size(277, 22)
        Me.AllOfMyComputersExceptThisOneToolStripMenuItemNEW.Text = "All of My Computers (Except this one)"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(274, 6)
        '
        'AllOfMyComputersINCLUDINGThisOneToolStripMenuItem5NEW
        '
        Me.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem5NEW.Image = Global.LimitLogins3Client.My.Resources.Resources.Window_Tile
        Me.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem5NEW.Name = "AllOfMyComputersINCLUDINGThisOneToolStripMenuItem5NEW"
        Me.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem5NEW.Size = New System.Drawing.Size(277, 22)
        Me.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem5NEW.Text = "All of My Computers (INCLUDING this one)"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(150, 6)
        '
        'SendAMessageToolStripMenuItem2
        '
        Me.SendAMessageToolStripMenuItem2.Name = "SendAMessageToolStripMenuItem2"
        Me.SendAMessageToolStripMenuItem2.Size = New System.Drawing.Size(153, 22)
        Me.SendAMessageToolStripMenuItem2.Text = "Send A Message"
        Me.SendAMessageToolStripMenuItem2.Visible = False
        '
        'LogOutToolStripMenuItem
        '
        Me.LogOutToolStripMenuItem.Image = Global.LimitLogins3Client.My.Resources.Resources.LogOff
        Me.LogOutToolStripMenuItem.Name = "LogOutToolStripMenuItem"
        Me.LogOutToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.LogOutToolStripMenuItem.Text = "Log Out"
        '
        'AllOfMyComputersBesidesThisOneToolStripMenuItem4
        '
        Me.AllOfMyComputersBesidesThisOneToolStripMenuItem4.Name = "AllOfMyComputersBesidesThisOneToolStripMenuItem4"
        Me.AllOfMyComputersBesidesThisOneToolStripMenuItem4.Size = New System.Drawing.Size(277, 22)
        Me.AllOfMyComputersBesidesThisOneToolStripMenuItem4.Text = "All of My Computers (Except this one)"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(274, 6)
        '
        'AllOfMyComputersINCLUDINGThisOneToolStripMenuItem
        '
        Me.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem.Name = "AllOfMyComputersINCLUDINGThisOneToolStripMenuItem"
        Me.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem.Size = New System.Drawing.Size(277, 22)
        Me.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem.Text = "All of My Computers (INCLUDING this one)"
        '
        'RestartToolStripMenuItem
        '
        Me.RestartToolStripMenuItem.Image = Global.LimitLogins3Client.My.Resources.Resources.Restart
        Me.RestartToolStripMenuItem.Name = "RestartToolStripMenuItem"
        Me.RestartToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.RestartToolStripMenuItem.Text = "Restart"
        '
        'AllOfMyComputersBesidesThisOneToolStripMenuItem
        '
        Me.AllOfMyComputersBesidesThisOneToolStripMenuItem.Name = "AllOfMyComputersBesidesThisOneToolStripMenuItem"
        Me.AllOfMyComputersBesidesThisOneToolStripMenuItem.Size = New System.Drawing.Size(277, 22)
        Me.AllOfMyComputersBesidesThisOneToolStripMenuItem.Text = "All of My Computers (Except this one)"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(274, 6)
        '
        'AllOfMyComputersINCLUDINGThisOneToolStripMenuItem1
        '
        Me.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem1.Name = "AllOfMyComputersINCLUDINGThisOneToolStripMenuItem1"
        Me.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem1.Size = New System.Drawing.Size(277, 22)
        Me.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem1.Text = "All of My Computers (INCLUDING this one)"
        '
        'ShutdownToolStripMenuItem
        '
        Me.ShutdownToolStripMenuItem.Image = Global.LimitLogins3Client.My.Resources.Resources.Shutdown
        Me.ShutdownToolStripMenuItem.Name = "ShutdownToolStripMenuItem"
        Me.ShutdownToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.ShutdownToolStripMenuItem.Text = "Shutdown"
        '
        'AllOfMyComputersBesidesThisOneToolStripMenuItem1
        '
        Me.AllOfMyComputersBesidesThisOneToolStripMenuItem1.Name = "AllOfMyComputersBesidesThisOneToolStripMenuItem1"
        Me.AllOfMyComputersBesidesThisOneToolStripMenuItem1.Size = New System.Drawing.Size(277, 22)
        Me.AllOfMyComputersBesidesThisOneToolStripMenuItem1.Text = "All of My Computers (Except this one)"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(274, 6)
        '
        'AllOfMyComputersINCLUDINGThisOneToolStripMenuItem2
        '
        Me.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem2.Name = "AllOfMyComputersINCLUDINGThisOneToolStripMenuItem2"
        Me.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem2.Size = New System.Drawing.Size(277, 22)
        Me.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem2.Text = "All of My Computers (INCLUDING this one)"
        '
        'SuspendToolStripMenuItem
        '
        Me.SuspendToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AllOfMyComputersBesidesThisOneToolStripMenuItem2, Me.ToolStripSeparator5, Me.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem3})
        Me.SuspendToolStripMenuItem.Name = "SuspendToolStripMenuItem"
        Me.SuspendToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.SuspendToolStripMenuItem.Text = "Suspend"
        '
        'AllOfMyComputersBesidesThisOneToolStripMenuItem2
        '
        Me.AllOfMyComputersBesidesThisOneToolStripMenuItem2.Name = "AllOfMyComputersBesidesThisOneToolStripMenuItem2"
        Me.AllOfMyComputersBesidesThisOneToolStripMenuItem2.Size = New System.Drawing.Size(277, 22)
        Me.AllOfMyComputersBesidesThisOneToolStripMenuItem2.Text = "All of My Computers (Except this one)"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(274, 6)
        '
        'AllOfMyComputersINCLUDINGThisOneToolStripMenuItem3
        '
        Me.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem3.Name = "AllOfMyComputersINCLUDINGThisOneToolStripMenuItem3"
        Me.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem3.Size = New System.Drawing.Size(277, 22)
        Me.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem3.Text = "All of My Computers (INCLUDING this one)"
        '
        'HibernateToolStripMenuItem
        '
        Me.HibernateToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AllOfMyComputersBesidesThisOneToolStripMenuItem3, Me.ToolStripSeparator6, Me.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem4})
        Me.HibernateToolStripMenuItem.Name = "HibernateToolStripMenuItem"
        Me.HibernateToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.HibernateToolStripMenuItem.Text = "Hibernate"
        '
        'AllOfMyComputersBesidesThisOneToolStripMenuItem3
        '
        Me.AllOfMyComputersBesidesThisOneToolStripMenuItem3.Name = "AllOfMyComputersBesidesThisOneToolStripMenuItem3"
        Me.AllOfMyComputersBesidesThisOneToolStripMenuItem3.Size = New System.Drawing.Size(277, 22)
        Me.AllOfMyComputersBesidesThisOneToolStripMenuItem3.Text = "All of My Computers (Except this one)"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(274, 6)
        '
        'AllOfMyComputersINCLUDINGThisOneToolStripMenuItem4
        '
        Me.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem4.Name = "AllOfMyComputersINCLUDINGThisOneToolStripMenuItem4"
        Me.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem4.Size = New System.Drawing.Size(277, 22)
        Me.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem4.Text = "All of My Computers (INCLUDING this one)"
        '
        'LockToolStripMenuItem
        '
        Me.LockToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AllOfMyComputersExceptThisOneToolStripMenuItem, Me.ToolStripSeparator9, Me.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem5})
        Me.LockToolStripMenuItem.Name = "LockToolStripMenuItem"
        Me.LockToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.LockToolStripMenuItem.Text = "Lock"
        '
        'AllOfMyComputersExceptThisOneToolStripMenuItem
        '
        Me.AllOfMyComputersExceptThisOneToolStripMenuItem.Name = "AllOfMyComputersExceptThisOneToolStripMenuItem"
        Me.AllOfMyComputersExceptThisOneToolStripMenuItem.Size = New System.Drawing.Size(277, 22)
        Me.AllOfMyComputersExceptThisOneToolStripMenuItem.Text = "All of My Computers (Except this one)"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(274, 6)
        '
        'AllOfMyComputersINCLUDINGThisOneToolStripMenuItem5
        '
        Me.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem5.Name = "AllOfMyComputersINCLUDINGThisOneToolStripMenuItem5"
        Me.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem5.Size = New System.Drawing.Size(277, 22)
        Me.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem5.Text = "All of My Computers (INCLUDING this one)"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(150, 6)
        '
        'SendAMessageToolStripMenuItem
        '
        Me.SendAMessageToolStripMenuItem.Name = "SendAMessageToolStripMenuItem"
        Me.SendAMessageToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.SendAMessageToolStripMenuItem.Text = "Send A Message"
        Me.SendAMessageToolStripMenuItem.Visible = False
        '
        'ScheduledEnforceTmr
        '
        Me.ScheduledEnforceTmr.Interval = 1000
        '
        'AdminViewGrp
        '
        Me.AdminViewGrp.BackColor = System.Drawing.Color.Transparent
        Me.AdminViewGrp.Controls.Add(Me.DBPictureBox)
        Me.AdminViewGrp.Controls.Add(Me.ReloadNowBtn)
        Me.AdminViewGrp.Controls.Add(Me.ReloadClientDisplayLbl)
        Me.AdminViewGrp.Controls.Add(Me.ReloadClientFileStatusLbl)
        Me.AdminViewGrp.Controls.Add(Me.ReloadClientProgress)
        Me.AdminViewGrp.Controls.Add(Me.RemoteCmdsTimerLbl)
        Me.AdminViewGrp.Controls.Add(Me.ServerShareData)
        Me.AdminViewGrp.Controls.Add(Me.ServerShareLbl)
        Me.AdminViewGrp.Controls.Add(Me.NoOfCALsOnShareData)
        Me.AdminViewGrp.Controls.Add(Me.UserSettingsOnShareLbl)
        Me.AdminViewGrp.Controls.Add(Me.DeleteMeLbl)
        Me.AdminViewGrp.Controls.Add(Me.RemoteConnectProgress)
        Me.AdminViewGrp.Controls.Add(Me.RemoteCommandsIntervalData)
        Me.AdminViewGrp.Controls.Add(Me.RemoteCommandsLbl)
        Me.AdminViewGrp.Controls.Add(Me.PolicySetFromData)
        Me.AdminViewGrp.Controls.Add(Me.PolicySetFromLbl)
        Me.AdminViewGrp.Location = New System.Drawing.Point(30, 302)
        Me.AdminViewGrp.Name = "AdminViewGrp"
        Me.AdminViewGrp.Size = New System.Drawing.Size(573, 125)
        Me.AdminViewGrp.TabIndex = 9
        Me.AdminViewGrp.TabStop = False
        Me.AdminViewGrp.Text = "Advanced View"
        Me.AdminViewGrp.Visible = False
        '
        'DBPictureBox
        '
        Me.DBPictureBox.BackColor = System.Drawing.Color.Transparent
        Me.DBPictureBox.Image = Global.LimitLogins3Client.My.Resources.Resources.Database32px
        Me.DBPictureBox.Location = New System.Drawing.Point(9, 14)
        Me.DBPictureBox.Name = "DBPictureBox"
        Me.DBPictureBox.Size = New System.Drawing.Size(40, 42)
        Me.DBPictureBox.TabIndex = 14
        Me.DBPictureBox.TabStop = False
        Me.DBPictureBox.Visible = False
        '
        'ReloadNowBtn
        '
        Me.ReloadNowBtn.AutoSize = True
        Me.ReloadNowBtn.Image = Global.LimitLogins3Client.My.Resources.Resources.Refresh
        Me.ReloadNowBtn.Location = New System.Drawing.Point(373, 43)
        Me.ReloadNowBtn.Name = "ReloadNowBtn"
        Me.ReloadNowBtn.Size = New System.Drawing.Size(117, 27)
        Me.ReloadNowBtn.TabIndex = 40
        Me.ReloadNowBtn.Text = "&Reload Settings"
        Me.ReloadNowBtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ReloadNowBtn.UseVisualStyleBackColor = True
        '
        'ReloadClientDisplayLbl
        '
        Me.ReloadClientDisplayLbl.AutoSize = True
        Me.ReloadClientDisplayLbl.Location = New System.Drawing.Point(496, 90)
        Me.ReloadClientDisplayLbl.Name = "ReloadClientDisplayLbl"
        Me.ReloadClientDisplayLbl.Size = New System.Drawing.Size(30, 13)
        Me.ReloadClientDisplayLbl.TabIndex = 39
        Me.ReloadClientDisplayLbl.Text = "(0/0)"
        '
        'ReloadClientFileStatusLbl
        '
        Me.ReloadClientFileStatusLbl.Location = New System.Drawing.Point(6, 91)
        Me.ReloadClientFileStatusLbl.Name = "ReloadClientFileStatusLbl"
        Me.ReloadClientFileStatusLbl.Size = New System.Drawing.Size(218, 13)
        Me.ReloadClientFileStatusLbl.TabIndex = 38
        Me.ReloadClientFileStatusLbl.Text = "Reload Client File Settings Status:"
        Me.ReloadClientFileStatusLbl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ReloadClientProgress
        '
        Me.ReloadClientProgress.Location = New System.Drawing.Point(233, 93)
        Me.ReloadClientProgress.Name = "ReloadClientProgress"
        Me.ReloadClientProgress.Size = New System.Drawing.Size(257, 10)
        Me.ReloadClientProgress.Step = 1
        Me.ReloadClientProgress.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ReloadClientProgress.TabIndex = 37
        '
        'RemoteCmdsTimerLbl
        '
        Me.RemoteCmdsTimerLbl.Location = New System.Drawing.Point(9, 75)
        Me.RemoteCmdsTimerLbl.Name = "RemoteCmdsTimerLbl"
        Me.RemoteCmdsTimerLbl.Size = New System.Drawing.Size(215, 13)
        Me.RemoteCmdsTimerLbl.TabIndex = 36
        Me.RemoteCmdsTimerLbl.Text = "Remote Commands Interval Status:"
        Me.RemoteCmdsTimerLbl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ServerShareData
        '
        Me.ServerShareData.AutoSize = True
        Me.ServerShareData.Location = New System.Drawing.Point(230, 27)
        Me.ServerShareData.Name = "ServerShareData"
        Me.ServerShareData.Size = New System.Drawing.Size(77, 13)
        Me.ServerShareData.TabIndex = 35
        Me.ServerShareData.Text = "\\server\share"
        '
        'ServerShareLbl
        '
        Me.ServerShareLbl.Location = New System.Drawing.Point(9, 27)
        Me.ServerShareLbl.Name = "ServerShareLbl"
        Me.ServerShareLbl.Size = New System.Drawing.Size(214, 13)
        Me.ServerShareLbl.TabIndex = 34
        Me.ServerShareLbl.Text = "Server Share Location:"
        Me.ServerShareLbl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NoOfCALsOnShareData
        '
        Me.NoOfCALsOnShareData.AutoSize = True
        Me.NoOfCALsOnShareData.Location = New System.Drawing.Point(231, 59)
        Me.NoOfCALsOnShareData.Name = "NoOfCALsOnShareData"
        Me.NoOfCALsOnShareData.Size = New System.Drawing.Size(13, 13)
        Me.NoOfCALsOnShareData.TabIndex = 33
        Me.NoOfCALsOnShareData.Text = "0"
        '
        'UserSettingsOnShareLbl
        '
        Me.UserSettingsOnShareLbl.Location = New System.Drawing.Point(15, 59)
        Me.UserSettingsOnShareLbl.Name = "UserSettingsOnShareLbl"
        Me.UserSettingsOnShareLbl.Size = New System.Drawing.Size(209, 13)
        Me.UserSettingsOnShareLbl.TabIndex = 32
        Me.UserSettingsOnShareLbl.Text = "Number of Users Logged In:"
        Me.UserSettingsOnShareLbl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DeleteMeLbl
        '
        Me.DeleteMeLbl.AutoSize = True
        Me.DeleteMeLbl.Location = New System.Drawing.Point(496, 74)
        Me.DeleteMeLbl.Name = "DeleteMeLbl"
        Me.DeleteMeLbl.Size = New System.Drawing.Size(30, 13)
        Me.DeleteMeLbl.TabIndex = 26
        Me.DeleteMeLbl.Text = "(0/0)"
        '
        'RemoteConnectProgress
        '
        Me.RemoteConnectProgress.Location = New System.Drawing.Point(233, 77)
        Me.RemoteConnectProgress.Name = "RemoteConnectProgress"
        Me.RemoteConnectProgress.Size = New System.Drawing.Size(257, 10)
        Me.RemoteConnectProgress.Step = 1
        Me.RemoteConnectProgress.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.RemoteConnectProgress.TabIndex = 27
        '
        'RemoteCommandsIntervalData
        '
        Me.RemoteCommandsIntervalData.AutoSize = True
        Me.RemoteCommandsIntervalData.Location = New System.Drawing.Point(229, 9)
        Me.RemoteCommandsIntervalData.Name = "RemoteCommandsIntervalData"
        Me.RemoteCommandsIntervalData.Size = New System.Drawing.Size(13, 13)
        Me.RemoteCommandsIntervalData.TabIndex = 31
        Me.RemoteCommandsIntervalData.Text = "0"
        Me.RemoteCommandsIntervalData.Visible = False
        '
        'RemoteCommandsLbl
        '
        Me.RemoteCommandsLbl.Location = New System.Drawing.Point(6, 9)
        Me.RemoteCommandsLbl.Name = "RemoteCommandsLbl"
        Me.RemoteCommandsLbl.Size = New System.Drawing.Size(217, 13)
        Me.RemoteCommandsLbl.TabIndex = 30
        Me.RemoteCommandsLbl.Text = "Remote Connection Interval:"
        Me.RemoteCommandsLbl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RemoteCommandsLbl.Visible = False
        '
        'PolicySetFromData
        '
        Me.PolicySetFromData.AutoSize = True
        Me.PolicySetFromData.Location = New System.Drawing.Point(230, 43)
        Me.PolicySetFromData.Name = "PolicySetFromData"
        Me.PolicySetFromData.Size = New System.Drawing.Size(29, 13)
        Me.PolicySetFromData.TabIndex = 29
        Me.PolicySetFromData.Text = "User"
        '
        'PolicySetFromLbl
        '
        Me.PolicySetFromLbl.Location = New System.Drawing.Point(12, 43)
        Me.PolicySetFromLbl.Name = "PolicySetFromLbl"
        Me.PolicySetFromLbl.Size = New System.Drawing.Size(211, 13)
        Me.PolicySetFromLbl.TabIndex = 28
        Me.PolicySetFromLbl.Text = "Policy Set For:"
        Me.PolicySetFromLbl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupsPriorityLbl
        '
        Me.GroupsPriorityLbl.AutoSize = True
        Me.GroupsPriorityLbl.BackColor = System.Drawing.Color.Transparent
        Me.GroupsPriorityLbl.Location = New System.Drawing.Point(27, 430)
        Me.GroupsPriorityLbl.Name = "GroupsPriorityLbl"
        Me.GroupsPriorityLbl.Size = New System.Drawing.Size(70, 13)
        Me.GroupsPriorityLbl.TabIndex = 10
        Me.GroupsPriorityLbl.Text = "Group Priority"
        '
        'ReadClientFileTmr
        '
        Me.ReadClientFileTmr.Enabled = True
        Me.ReadClientFileTmr.Interval = 1000
        '
        'DaysLoggedInData
        '
        Me.DaysLoggedInData.BackColor = System.Drawing.Color.Transparent
        Me.DaysLoggedInData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DaysLoggedInData.ForeColor = System.Drawing.Color.MidnightBlue
        Me.DaysLoggedInData.Location = New System.Drawing.Point(487, 5)
        Me.DaysLoggedInData.Name = "DaysLoggedInData"
        Me.DaysLoggedInData.Size = New System.Drawing.Size(70, 15)
        Me.DaysLoggedInData.TabIndex = 11
        Me.DaysLoggedInData.Text = "0"
        Me.DaysLoggedInData.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'HoursLoggedInData
        '
        Me.HoursLoggedInData.BackColor = System.Drawing.Color.Transparent
        Me.HoursLoggedInData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HoursLoggedInData.ForeColor = System.Drawing.Color.MidnightBlue
        Me.HoursLoggedInData.Location = New System.Drawing.Point(487, 23)
        Me.HoursLoggedInData.Name = "HoursLoggedInData"
        Me.HoursLoggedInData.Size = New System.Drawing.Size(70, 13)
        Me.HoursLoggedInData.TabIndex = 12
        Me.HoursLoggedInData.Text = "0"
        Me.HoursLoggedInData.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MinutesLoggedInData
        '
        Me.MinutesLoggedInData.BackColor = System.Drawing.Color.Transparent
        Me.MinutesLoggedInData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MinutesLoggedInData.ForeColor = System.Drawing.Color.MidnightBlue
        Me.MinutesLoggedInData.Location = New System.Drawing.Point(487, 40)
        Me.MinutesLoggedInData.Name = "MinutesLoggedInData"
        Me.MinutesLoggedInData.Size = New System.Drawing.Size(70, 13)
        Me.MinutesLoggedInData.TabIndex = 13
        Me.MinutesLoggedInData.Text = "0"
        Me.MinutesLoggedInData.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LoggedInTimeTmr
        '
        Me.LoggedInTimeTmr.Enabled = True
        Me.LoggedInTimeTmr.Interval = 3000
        '
        'MainFrm
        '
        Me.AcceptButton = Me.CloseBtn
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.RoyalBlue
        Me.BackgroundImage = Global.LimitLogins3Client.My.Resources.Resources.ClientBackground_Collapsed
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(631, 328)
        Me.Controls.Add(Me.MinutesLoggedInData)
        Me.Controls.Add(Me.HoursLoggedInData)
        Me.Controls.Add(Me.DaysLoggedInData)
        Me.Controls.Add(Me.GroupsBelongingToLst)
        Me.Controls.Add(Me.GroupsPriorityLbl)
        Me.Controls.Add(Me.AdminViewGrp)
        Me.Controls.Add(Me.FinalGroupLst)
        Me.Controls.Add(Me.LoggedInComputersGrp)
        Me.Controls.Add(Me.CurrentSettingsGrp)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "MainFrm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Limit Logins"
        Me.TopMost = True
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        Me.CurrentSettingsGrp.ResumeLayout(False)
        Me.CurrentSettingsGrp.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LoggedInComputersGrp.ResumeLayout(False)
        Me.LoggedInComputersGrp.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.SysTrayMenu.ResumeLayout(False)
        Me.AdminViewGrp.ResumeLayout(False)
        Me.AdminViewGrp.PerformLayout()
        CType(Me.DBPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
