Public Class LanvaVik_Tray

    ' The main form only hides itself when closed, and it is not in the taskbar, so the tray
    ' icon brings it back.
    Private Sub NotifyIcon1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NotifyIcon1.DoubleClick
        LanvaVik.Show()
        LanvaVik.Activate()
    End Sub

    Private Sub ExitNowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitNowToolStripMenuItem.Click
        NotifyIcon1.Visible = False
        Application.Exit()
    End Sub

End Class
