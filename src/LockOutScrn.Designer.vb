<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LockOutScrn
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
        Me.components = New System.ComponentModel.Container
        Me.ReActiveScreenTmr = New System.Windows.Forms.Timer(Me.components)
        Me.LockPic = New System.Windows.Forms.PictureBox
        CType(Me.LockPic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ReActiveScreenTmr
        '
        Me.ReActiveScreenTmr.Enabled = True
        Me.ReActiveScreenTmr.Interval = 1
        '
        'LockPic
        '
        Me.LockPic.Image = My.Resources.Resources.smaller_lock_on_black
        Me.LockPic.InitialImage = My.Resources.Resources.smaller_lock_on_black
        Me.LockPic.Location = New System.Drawing.Point(-17, 2)
        Me.LockPic.Name = "LockPic"
        Me.LockPic.Size = New System.Drawing.Size(198, 149)
        Me.LockPic.TabIndex = 2
        Me.LockPic.TabStop = False
        '
        'LockOutScrn
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(426, 377)
        Me.ControlBox = False
        Me.Controls.Add(Me.LockPic)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "LockOutScrn"
        Me.Opacity = 0.85
        Me.ShowInTaskbar = False
        Me.Text = "LockOutScrn"
        Me.TopMost = True
        CType(Me.LockPic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ReActiveScreenTmr As System.Windows.Forms.Timer
    Friend WithEvents LockPic As System.Windows.Forms.PictureBox
End Class
