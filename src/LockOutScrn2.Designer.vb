<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LockOutScrn2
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
        Me.SuspendLayout()
        '
        'ReActiveScreenTmr
        '
        Me.ReActiveScreenTmr.Enabled = True
        Me.ReActiveScreenTmr.Interval = 1
        '
        'LockOutScrn2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(486, 440)
        Me.ControlBox = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LockOutScrn2"
        Me.Opacity = 0.8
        Me.Text = "LockOutScrn2"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ReActiveScreenTmr As System.Windows.Forms.Timer
End Class
