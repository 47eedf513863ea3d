''' <summary>
''' Shows the same fade-in cover as LockOutScrn, but pinned to the primary display. Load moves the
''' form onto that screen and maximizes it there. The timer then raises opacity until it passes 0.8.
''' </summary>
Public Class LockOutScrn2

    Private Sub LockOutScrn2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Click
        Enforcement.TopMost = True
    End Sub

    Private Sub LockOutScrn2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim tmpScrn As System.Windows.Forms.Screen

        For Each tmpScrn In Screen.AllScreens
            ' Exit For leaves tmpScrn on the primary screen for the Bounds step below.
            If tmpScrn.Primary = True Then Exit For
        Next

        ' Bounds are set before maximizing so the form maximizes on the primary monitor rather
        ' than wherever it first opened.
        Me.Bounds = tmpScrn.Bounds
        Me.WindowState = FormWindowState.Maximized
        Me.Opacity = 0.01
    End Sub

    Private Sub ReActiveScreenTmr_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReActiveScreenTmr.Tick
        Me.Opacity = Me.Opacity + 0.05
        If Me.Opacity > 0.8 Then
            ReActiveScreenTmr.Enabled = False
        End If
    End Sub

    Private Sub LockPic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Enforcement.TopMost = True
    End Sub
End Class
