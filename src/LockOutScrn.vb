''' <summary>
''' Covers the screen with a maximized form that starts nearly invisible and fades in on a timer.
''' Clicking it raises the Enforcement form above other windows.
''' </summary>
Public Class LockOutScrn

    Private Sub LockOutScrn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Click
        Enforcement.TopMost = True
    End Sub

    Private Sub LockOutScrn_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized

        Me.Opacity = 0.01
    End Sub


    Private Sub ReActiveScreenTmr_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReActiveScreenTmr.Tick
        ' From 0.01, sixteen ticks reach 0.81, the first value above 0.8, and the fade stops
        ' there.
        Me.Opacity = Me.Opacity + 0.05
        If Me.Opacity > 0.8 Then
            ReActiveScreenTmr.Enabled = False
        End If
    End Sub
End Class
