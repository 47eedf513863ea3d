<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Message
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
        Me.UserWhoSentLbl = New System.Windows.Forms.Label()
        Me.UserWhoSentData = New System.Windows.Forms.Label()
        Me.FromComputerLbl = New System.Windows.Forms.Label()
        Me.FromComputerData = New System.Windows.Forms.Label()
        Me.LastMessageTimeLbl = New System.Windows.Forms.Label()
        Me.LastMessageTimeData = New System.Windows.Forms.Label()
        Me.MessageTxt = New System.Windows.Forms.TextBox()
        Me.ReplyBtn = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'UserWhoSentLbl
        '
        Me.UserWhoSentLbl.AutoSize = True
        Me.UserWhoSentLbl.Location = New System.Drawing.Point(12, 12)
        Me.UserWhoSentLbl.Name = "UserWhoSentLbl"
        Me.UserWhoSentLbl.Text = "From User:"
        '
        'UserWhoSentData
        '
        Me.UserWhoSentData.AutoSize = True
        Me.UserWhoSentData.Location = New System.Drawing.Point(110, 12)
        Me.UserWhoSentData.Name = "UserWhoSentData"
        '
        'FromComputerLbl
        '
        Me.FromComputerLbl.AutoSize = True
        Me.FromComputerLbl.Location = New System.Drawing.Point(12, 34)
        Me.FromComputerLbl.Name = "FromComputerLbl"
        Me.FromComputerLbl.Text = "From Computer:"
        '
        'FromComputerData
        '
        Me.FromComputerData.AutoSize = True
        Me.FromComputerData.Location = New System.Drawing.Point(110, 34)
        Me.FromComputerData.Name = "FromComputerData"
        '
        'LastMessageTimeLbl
        '
        Me.LastMessageTimeLbl.AutoSize = True
        Me.LastMessageTimeLbl.Location = New System.Drawing.Point(12, 56)
        Me.LastMessageTimeLbl.Name = "LastMessageTimeLbl"
        Me.LastMessageTimeLbl.Text = "Sent:"
        '
        'LastMessageTimeData
        '
        Me.LastMessageTimeData.AutoSize = True
        Me.LastMessageTimeData.Location = New System.Drawing.Point(110, 56)
        Me.LastMessageTimeData.Name = "LastMessageTimeData"
        '
        'MessageTxt
        '
        Me.MessageTxt.Location = New System.Drawing.Point(12, 80)
        Me.MessageTxt.Multiline = True
        Me.MessageTxt.Name = "MessageTxt"
        Me.MessageTxt.ReadOnly = True
        Me.MessageTxt.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.MessageTxt.Size = New System.Drawing.Size(360, 140)
        '
        'ReplyBtn
        '
        Me.ReplyBtn.Enabled = False
        Me.ReplyBtn.Location = New System.Drawing.Point(297, 230)
        Me.ReplyBtn.Name = "ReplyBtn"
        Me.ReplyBtn.Size = New System.Drawing.Size(75, 23)
        Me.ReplyBtn.Text = "Reply"
        '
        'Message
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 265)
        Me.Controls.Add(Me.UserWhoSentLbl)
        Me.Controls.Add(Me.UserWhoSentData)
        Me.Controls.Add(Me.FromComputerLbl)
        Me.Controls.Add(Me.FromComputerData)
        Me.Controls.Add(Me.LastMessageTimeLbl)
        Me.Controls.Add(Me.LastMessageTimeData)
        Me.Controls.Add(Me.MessageTxt)
        Me.Controls.Add(Me.ReplyBtn)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "Message"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Message"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents UserWhoSentLbl As System.Windows.Forms.Label
    Friend WithEvents UserWhoSentData As System.Windows.Forms.Label
    Friend WithEvents FromComputerLbl As System.Windows.Forms.Label
    Friend WithEvents FromComputerData As System.Windows.Forms.Label
    Friend WithEvents LastMessageTimeLbl As System.Windows.Forms.Label
    Friend WithEvents LastMessageTimeData As System.Windows.Forms.Label
    Friend WithEvents MessageTxt As System.Windows.Forms.TextBox
    Friend WithEvents ReplyBtn As System.Windows.Forms.Button
End Class
