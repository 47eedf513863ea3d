<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Enforcement
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Enforcement))
        Me.EnforcementTmr = New System.Windows.Forms.Timer(Me.components)
        Me.EnforcementDescriptionLbl = New System.Windows.Forms.Label()
        Me.CountDownLbl = New System.Windows.Forms.Label()
        Me.SecondsLbl = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.BringToFrontTmr = New System.Windows.Forms.Timer(Me.components)
        Me.ComputerImgs = New System.Windows.Forms.ImageList(Me.components)
        Me.SpecialEnforcementLbl = New System.Windows.Forms.Label()
        Me.LogoutLocallyBtn = New System.Windows.Forms.Button()
        Me.CancelBtn = New System.Windows.Forms.Button()
        Me.PasswordData = New System.Windows.Forms.TextBox()
        Me.PasswordLbl = New System.Windows.Forms.Label()
        Me.LoggedInComputersGrp = New System.Windows.Forms.GroupBox()
        Me.RemoteShutdownBtn = New System.Windows.Forms.Button()
        Me.RemoteRestartBtn = New System.Windows.Forms.Button()
        Me.RemoteLogoutBtn = New System.Windows.Forms.Button()
        Me.RemoteLbl = New System.Windows.Forms.Label()
        Me.ComputersLst = New System.Windows.Forms.ListView()
        Me.StartupDescriptionLbl = New System.Windows.Forms.Label()
        Me.EnforcementPicture = New System.Windows.Forms.PictureBox()
        Me.MinutesLoggedInData = New System.Windows.Forms.Label()
        Me.HoursLoggedInData = New System.Windows.Forms.Label()
        Me.DaysLoggedInData = New System.Windows.Forms.Label()
        Me.LimitLoggedInTimeTmr = New System.Windows.Forms.Timer(Me.components)
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.LoggedInComputersGrp.SuspendLayout()
        CType(Me.EnforcementPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'EnforcementTmr
        '
        Me.EnforcementTmr.Interval = 1000
        '
        'EnforcementDescriptionLbl
        '
        Me.EnforcementDescriptionLbl.BackColor = System.Drawing.Color.Transparent
        Me.EnforcementDescriptionLbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnforcementDescriptionLbl.Location = New System.Drawing.Point(287, 1)
        Me.EnforcementDescriptionLbl.Name = "EnforcementDescriptionLbl"
        Me.EnforcementDescriptionLbl.Size = New System.Drawing.Size(225, 59)
        Me.EnforcementDescriptionLbl.TabIndex = 0
        Me.EnforcementDescriptionLbl.Text = "Logging Out!"
        Me.EnforcementDescriptionLbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CountDownLbl
        '
        Me.CountDownLbl.AutoSize = True
        Me.CountDownLbl.BackColor = System.Drawing.Color.Transparent
        Me.CountDownLbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CountDownLbl.Location = New System.Drawing.Point(233, 236)
        Me.CountDownLbl.Name = "CountDownLbl"
        Me.CountDownLbl.Size = New System.Drawing.Size(29, 20)
        Me.CountDownLbl.TabIndex = 1
        Me.CountDownLbl.Text = "15"
        '
        'SecondsLbl
        '
        Me.SecondsLbl.AutoSize = True
        Me.SecondsLbl.BackColor = System.Drawing.Color.Transparent
        Me.SecondsLbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondsLbl.Location = New System.Drawing.Point(268, 236)
        Me.SecondsLbl.Name = "SecondsLbl"
        Me.SecondsLbl.Size = New System.Drawing.Size(169, 20)
        Me.SecondsLbl.TabIndex = 2
        Me.SecondsLbl.Text = "Seconds Remaining"
        '
        'Button1
        '
        Me.Button1.Image = My.Resources.Resources.Close
        Me.Button1.Location = New System.Drawing.Point(131, 267)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(58, 24)
        Me.Button1.TabIndex = 3
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'BringToFrontTmr
        '
        Me.BringToFrontTmr.Enabled = True
        Me.BringToFrontTmr.Interval = 1000
        '
        'ComputerImgs
        '
        Me.ComputerImgs.ImageStream = CType(resources.GetObject("ComputerImgs.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ComputerImgs.TransparentColor = System.Drawing.Color.Transparent
        Me.ComputerImgs.Images.SetKeyName(0, "Computer.gif")
        Me.ComputerImgs.Images.SetKeyName(1, "Display 3.png")
        Me.ComputerImgs.Images.SetKeyName(2, "Display 3.png")
        Me.ComputerImgs.Images.SetKeyName(3, "Display 4.png")
        '
        'SpecialEnforcementLbl
        '
        Me.SpecialEnforcementLbl.AutoSize = True
        Me.SpecialEnforcementLbl.BackColor = System.Drawing.Color.Transparent
        Me.SpecialEnforcementLbl.Location = New System.Drawing.Point(28, 243)
        Me.SpecialEnforcementLbl.Name = "SpecialEnforcementLbl"
        Me.SpecialEnforcementLbl.Size = New System.Drawing.Size(41, 13)
        Me.SpecialEnforcementLbl.TabIndex = 6
        Me.SpecialEnforcementLbl.Text = "Startup"
        Me.SpecialEnforcementLbl.Visible = False
        '
        'LogoutLocallyBtn
        '
        Me.LogoutLocallyBtn.Location = New System.Drawing.Point(216, 259)
        Me.LogoutLocallyBtn.Name = "LogoutLocallyBtn"
        Me.LogoutLocallyBtn.Size = New System.Drawing.Size(112, 32)
        Me.LogoutLocallyBtn.TabIndex = 8
        Me.LogoutLocallyBtn.Text = "Skip the wait"
        Me.LogoutLocallyBtn.UseVisualStyleBackColor = True
        '
        'CancelBtn
        '
        Me.CancelBtn.Location = New System.Drawing.Point(334, 259)
        Me.CancelBtn.Name = "CancelBtn"
        Me.CancelBtn.Size = New System.Drawing.Size(109, 32)
        Me.CancelBtn.TabIndex = 9
        Me.CancelBtn.Text = "&Cancel"
        Me.CancelBtn.UseVisualStyleBackColor = True
        '
        'PasswordData
        '
        Me.PasswordData.Enabled = False
        Me.PasswordData.Location = New System.Drawing.Point(464, 266)
        Me.PasswordData.Name = "PasswordData"
        Me.PasswordData.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.PasswordData.Size = New System.Drawing.Size(116, 20)
        Me.PasswordData.TabIndex = 14
        '
        'PasswordLbl
        '
        Me.PasswordLbl.AutoSize = True
        Me.PasswordLbl.BackColor = System.Drawing.Color.Transparent
        Me.PasswordLbl.Enabled = False
        Me.PasswordLbl.Location = New System.Drawing.Point(461, 250)
        Me.PasswordLbl.Name = "PasswordLbl"
        Me.PasswordLbl.Size = New System.Drawing.Size(56, 13)
        Me.PasswordLbl.TabIndex = 15
        Me.PasswordLbl.Text = "Password:"
        '
        'LoggedInComputersGrp
        '
        Me.LoggedInComputersGrp.BackColor = System.Drawing.Color.Transparent
        Me.LoggedInComputersGrp.Controls.Add(Me.RemoteShutdownBtn)
        Me.LoggedInComputersGrp.Controls.Add(Me.RemoteRestartBtn)
        Me.LoggedInComputersGrp.Controls.Add(Me.RemoteLogoutBtn)
        Me.LoggedInComputersGrp.Controls.Add(Me.RemoteLbl)
        Me.LoggedInComputersGrp.Controls.Add(Me.ComputersLst)
        Me.LoggedInComputersGrp.Controls.Add(Me.StartupDescriptionLbl)
        Me.LoggedInComputersGrp.Location = New System.Drawing.Point(174, 81)
        Me.LoggedInComputersGrp.Name = "LoggedInComputersGrp"
        Me.LoggedInComputersGrp.Size = New System.Drawing.Size(419, 147)
        Me.LoggedInComputersGrp.TabIndex = 16
        Me.LoggedInComputersGrp.TabStop = False
        Me.LoggedInComputersGrp.Text = "You are logged into the following computers:"
        '
        'RemoteShutdownBtn
        '
        Me.RemoteShutdownBtn.Image = My.Resources.Resources.Shutdown
        Me.RemoteShutdownBtn.Location = New System.Drawing.Point(300, 113)
        Me.RemoteShutdownBtn.Name = "RemoteShutdownBtn"
        Me.RemoteShutdownBtn.Size = New System.Drawing.Size(90, 28)
        Me.RemoteShutdownBtn.TabIndex = 18
        Me.RemoteShutdownBtn.Text = "Shutdown"
        Me.RemoteShutdownBtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.RemoteShutdownBtn.UseVisualStyleBackColor = True
        '
        'RemoteRestartBtn
        '
        Me.RemoteRestartBtn.Image = My.Resources.Resources.Restart
        Me.RemoteRestartBtn.Location = New System.Drawing.Point(300, 85)
        Me.RemoteRestartBtn.Name = "RemoteRestartBtn"
        Me.RemoteRestartBtn.Size = New System.Drawing.Size(90, 28)
        Me.RemoteRestartBtn.TabIndex = 17
        Me.RemoteRestartBtn.Text = "Restart"
        Me.RemoteRestartBtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.RemoteRestartBtn.UseVisualStyleBackColor = True
        '
        'RemoteLogoutBtn
        '
        Me.RemoteLogoutBtn.Image = My.Resources.Resources.LogOff
        Me.RemoteLogoutBtn.Location = New System.Drawing.Point(300, 57)
        Me.RemoteLogoutBtn.Name = "RemoteLogoutBtn"
        Me.RemoteLogoutBtn.Size = New System.Drawing.Size(90, 28)
        Me.RemoteLogoutBtn.TabIndex = 16
        Me.RemoteLogoutBtn.Text = "Logout"
        Me.RemoteLogoutBtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.RemoteLogoutBtn.UseVisualStyleBackColor = True
        '
        'RemoteLbl
        '
        Me.RemoteLbl.AutoSize = True
        Me.RemoteLbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RemoteLbl.Location = New System.Drawing.Point(312, 31)
        Me.RemoteLbl.Name = "RemoteLbl"
        Me.RemoteLbl.Size = New System.Drawing.Size(54, 13)
        Me.RemoteLbl.TabIndex = 15
        Me.RemoteLbl.Text = "Remote:"
        '
        'ComputersLst
        '
        Me.ComputersLst.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ComputersLst.Location = New System.Drawing.Point(21, 57)
        Me.ComputersLst.MultiSelect = False
        Me.ComputersLst.Name = "ComputersLst"
        Me.ComputersLst.Size = New System.Drawing.Size(271, 84)
        Me.ComputersLst.SmallImageList = Me.ComputerImgs
        Me.ComputersLst.TabIndex = 14
        Me.ComputersLst.UseCompatibleStateImageBehavior = False
        '
        'StartupDescriptionLbl
        '
        Me.StartupDescriptionLbl.BackColor = System.Drawing.Color.Transparent
        Me.StartupDescriptionLbl.Location = New System.Drawing.Point(18, 21)
        Me.StartupDescriptionLbl.Name = "StartupDescriptionLbl"
        Me.StartupDescriptionLbl.Size = New System.Drawing.Size(274, 33)
        Me.StartupDescriptionLbl.TabIndex = 20
        Me.StartupDescriptionLbl.Text = "To remain logged in, select a computer and then click a button to the right (if a" & _
            "llowed)."
        Me.StartupDescriptionLbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'EnforcementPicture
        '
        Me.EnforcementPicture.BackColor = System.Drawing.Color.Transparent
        Me.EnforcementPicture.Image = My.Resources.Resources.Display_2_Stop
        Me.EnforcementPicture.Location = New System.Drawing.Point(31, 96)
        Me.EnforcementPicture.Name = "EnforcementPicture"
        Me.EnforcementPicture.Size = New System.Drawing.Size(166, 144)
        Me.EnforcementPicture.TabIndex = 17
        Me.EnforcementPicture.TabStop = False
        '
        'MinutesLoggedInData
        '
        Me.MinutesLoggedInData.BackColor = System.Drawing.Color.Transparent
        Me.MinutesLoggedInData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MinutesLoggedInData.ForeColor = System.Drawing.Color.MidnightBlue
        Me.MinutesLoggedInData.Location = New System.Drawing.Point(495, 39)
        Me.MinutesLoggedInData.Name = "MinutesLoggedInData"
        Me.MinutesLoggedInData.Size = New System.Drawing.Size(70, 13)
        Me.MinutesLoggedInData.TabIndex = 20
        Me.MinutesLoggedInData.Text = "0"
        Me.MinutesLoggedInData.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'HoursLoggedInData
        '
        Me.HoursLoggedInData.BackColor = System.Drawing.Color.Transparent
        Me.HoursLoggedInData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HoursLoggedInData.ForeColor = System.Drawing.Color.MidnightBlue
        Me.HoursLoggedInData.Location = New System.Drawing.Point(495, 22)
        Me.HoursLoggedInData.Name = "HoursLoggedInData"
        Me.HoursLoggedInData.Size = New System.Drawing.Size(70, 13)
        Me.HoursLoggedInData.TabIndex = 19
        Me.HoursLoggedInData.Text = "0"
        Me.HoursLoggedInData.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DaysLoggedInData
        '
        Me.DaysLoggedInData.BackColor = System.Drawing.Color.Transparent
        Me.DaysLoggedInData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DaysLoggedInData.ForeColor = System.Drawing.Color.MidnightBlue
        Me.DaysLoggedInData.Location = New System.Drawing.Point(495, 5)
        Me.DaysLoggedInData.Name = "DaysLoggedInData"
        Me.DaysLoggedInData.Size = New System.Drawing.Size(70, 15)
        Me.DaysLoggedInData.TabIndex = 18
        Me.DaysLoggedInData.Text = "0"
        Me.DaysLoggedInData.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LimitLoggedInTimeTmr
        '
        Me.LimitLoggedInTimeTmr.Enabled = True
        Me.LimitLoggedInTimeTmr.Interval = 1000
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.Computer_Speaker_Black
        Me.PictureBox1.Location = New System.Drawing.Point(31, 267)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(100, 50)
        Me.PictureBox1.TabIndex = 21
        Me.PictureBox1.TabStop = False
        '
        'Enforcement
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.ClientBackground_Collapsed
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(629, 326)
        Me.ControlBox = False
        Me.Controls.Add(Me.MinutesLoggedInData)
        Me.Controls.Add(Me.HoursLoggedInData)
        Me.Controls.Add(Me.DaysLoggedInData)
        Me.Controls.Add(Me.LoggedInComputersGrp)
        Me.Controls.Add(Me.PasswordLbl)
        Me.Controls.Add(Me.PasswordData)
        Me.Controls.Add(Me.CancelBtn)
        Me.Controls.Add(Me.LogoutLocallyBtn)
        Me.Controls.Add(Me.SpecialEnforcementLbl)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.SecondsLbl)
        Me.Controls.Add(Me.CountDownLbl)
        Me.Controls.Add(Me.EnforcementDescriptionLbl)
        Me.Controls.Add(Me.EnforcementPicture)
        Me.Controls.Add(Me.PictureBox1)
        Me.Name = "Enforcement"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Enforcement"
        Me.TopMost = True
        Me.LoggedInComputersGrp.ResumeLayout(False)
        Me.LoggedInComputersGrp.PerformLayout()
        CType(Me.EnforcementPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents EnforcementTmr As System.Windows.Forms.Timer
    Friend WithEvents EnforcementDescriptionLbl As System.Windows.Forms.Label
    Friend WithEvents CountDownLbl As System.Windows.Forms.Label
    Friend WithEvents SecondsLbl As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents BringToFrontTmr As System.Windows.Forms.Timer
    Friend WithEvents SpecialEnforcementLbl As System.Windows.Forms.Label
    Friend WithEvents LogoutLocallyBtn As System.Windows.Forms.Button
    Friend WithEvents CancelBtn As System.Windows.Forms.Button
    Friend WithEvents PasswordData As System.Windows.Forms.TextBox
    Friend WithEvents PasswordLbl As System.Windows.Forms.Label
    Friend WithEvents ComputerImgs As System.Windows.Forms.ImageList
    Friend WithEvents LoggedInComputersGrp As System.Windows.Forms.GroupBox
    Friend WithEvents RemoteShutdownBtn As System.Windows.Forms.Button
    Friend WithEvents RemoteRestartBtn As System.Windows.Forms.Button
    Friend WithEvents RemoteLogoutBtn As System.Windows.Forms.Button
    Friend WithEvents RemoteLbl As System.Windows.Forms.Label
    Friend WithEvents ComputersLst As System.Windows.Forms.ListView
    Friend WithEvents EnforcementPicture As System.Windows.Forms.PictureBox
    Friend WithEvents MinutesLoggedInData As System.Windows.Forms.Label
    Friend WithEvents HoursLoggedInData As System.Windows.Forms.Label
    Friend WithEvents DaysLoggedInData As System.Windows.Forms.Label
    Friend WithEvents LimitLoggedInTimeTmr As System.Windows.Forms.Timer
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents StartupDescriptionLbl As System.Windows.Forms.Label
End Class
