Public Class mainForm
    ' Kept for the whole run: its Hide keeps the edits, and it reads the registry on first show.
    Private fschedulerWindow As New schedulerWindow
    Private sLastAutoBackup As String

    Private Sub mainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        fmainForm = Me
        TrayIcon = New NotifyIcon(Me.components)
        TrayIcon.Icon = Me.Icon
        TrayIcon.Text = "GallaFen"
        TrayIcon.Visible = True
        Dim oRegKey As Microsoft.Win32.RegistryKey
        oRegKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\GallaFen\\GallaFenApp\\Settings")
        If oRegKey IsNot Nothing Then
            username = oRegKey.GetValue("serverUser", "")
            password = SimpleCrypt(oRegKey.GetValue("serverPass", ""))
            encryptionPassword = SimpleCrypt(oRegKey.GetValue("encryptionPass", ""))
        End If
        subShowLastBackup()
    End Sub

    Private Sub mainForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' First run, with no settings saved yet: the settings window leads on to the scheduler by itself.
        If Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\GallaFen\\GallaFenApp\\Settings") Is Nothing Then
            Dim fsettingsWindow As New settingsWindow
            fsettingsWindow.Tag = "setup"
            subShowDialog(fsettingsWindow)
        End If
    End Sub

    Sub subShowLastBackup()
        Dim oRegKey As Microsoft.Win32.RegistryKey
        oRegKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\GallaFen\\GallaFenApp\\Settings")
        If oRegKey Is Nothing OrElse oRegKey.GetValue("lastBackupDate", "") = "" Then Exit Sub
        lastBackup = CDate(oRegKey.GetValue("lastBackupDate") & " " & oRegKey.GetValue("lastBackupTime", ""))
        labelLastBackup.Text = "Last backup: " & lastBackup.ToShortDateString & " " & lastBackup.ToShortTimeString
    End Sub

    ' True when the day of tNow is ticked in the saved schedule, its hour and minute are the saved
    ' time, and no automatic backup has started in that minute yet.
    Function funcBackupDue(ByVal tNow As Date) As Boolean
        Dim ws As Microsoft.Win32.RegistryKey
        ws = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\GallaFen\\GallaFenApp\\Scheduler")
        If ws Is Nothing OrElse ws.GetValue(tNow.DayOfWeek.ToString, "False") <> "True" Then Return False
        Dim tSaved As Date = CDate(ws.GetValue("backupTime", ""))
        Return tSaved.Hour = tNow.Hour And tSaved.Minute = tNow.Minute And sLastAutoBackup <> tNow.ToString("g")
    End Function

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If boolInBackup OrElse Not funcBackupDue(Now) Then Exit Sub
        sLastAutoBackup = Now.ToString("g")
        Timer1.Enabled = False
        boolUserStarted = False
        subBackup()
        Timer1.Enabled = True
    End Sub

    ' The backup window and the dialogs end with Hide, which under Mono leaves the main window
    ' disabled after their ShowDialog.
    Private Sub subBackup()
        startBackup()
        Me.Enabled = True
        subShowLastBackup()
    End Sub

    Private Sub subShowDialog(ByVal fDialog As Form)
        fDialog.ShowDialog()
        Me.Enabled = True
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        boolUserStarted = True
        subBackup()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        subShowDialog(New recoverWindow)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        subShowDialog(New settingsWindow)
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        subShowDialog(fschedulerWindow)
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        osexit = True
        Me.Close()
    End Sub

    ' Closing the window only hides it to the tray, so that scheduled backups go on.
    Private Sub mainForm_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If osexit Then
            TrayIcon.Visible = False
        Else
            e.Cancel = True
            Me.Hide()
        End If
    End Sub

    Protected Overrides Sub WndProc(ByRef m As Message)
        If m.Msg = WM_ENDSESSION Then
            osexit = True
            Me.Close()
        End If
        MyBase.WndProc(m)
    End Sub
End Class
