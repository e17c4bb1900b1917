Public Class Form2

    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Covering the whole screen for a moment makes everything below repaint, which wipes the
        ' marks that Form1.LinieMalen drew on the screen.
        Me.Bounds = Screen.PrimaryScreen.Bounds
        Timer1.Enabled = 1
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = 0
        Me.Close()
    End Sub
End Class
