''' <summary>
''' Runs a backup at most once per load: a one-shot timer tick consumes the shared start flag, sets
''' the in-backup flag and calls workBackup. Cancelling only sets a shared flag, and the second
''' button hides the window behind the tray icon.
''' </summary>
Public Class backupWindow

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.labelProgress.Text = "Cancelling & cleaning up...."
        boolCancelBackup = True
    End Sub


    Private Sub backupWindow_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Disabled first so this tick runs once per load.
        Timer1.Enabled = False

        If Not boolStartBackup Then Exit Sub
        boolInBackup = True
        boolStartBackup = False
        workBackup()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Visible = False
        fbackupWindow.Visible = False
        TrayIcon.Visible = True
    End Sub
End Class
