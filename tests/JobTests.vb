' Tests of what the program does, each through its own windows and code.
Public Class JobTests
    Inherits GallaFenTest

    <Fact>
    Public Sub StartPutsSavedSettingsInForce()
        Dim oRegKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\\GallaFen\\GallaFenApp\\Settings")
        oRegKey.SetValue("serverUser", "ann")
        oRegKey.SetValue("serverPass", SimpleCrypt("server-pw"))
        oRegKey.SetValue("encryptionPass", SimpleCrypt("secret-key"))
        ' The date and the time are saved as two separate short strings. The start is expected to
        ' join them into the single Date 4 March 2026 17:30 in lastBackup.
        oRegKey.SetValue("lastBackupDate", New Date(2026, 3, 4).ToShortDateString)
        oRegKey.SetValue("lastBackupTime", New Date(2026, 3, 4, 17, 30, 0).ToShortTimeString)

        ' StartMainForm shows the form and pumps messages once, so the form's start-up work has
        ' run before the asserts.
        Dim f As mainForm = StartMainForm()

        Assert.Same(f, fmainForm)
        Assert.Equal("GallaFen", TrayIcon.Text)
        Assert.Equal("ann", username)
        Assert.Equal("server-pw", password)
        Assert.Equal("secret-key", encryptionPassword)
        Assert.Equal(New Date(2026, 3, 4, 17, 30, 0), lastBackup)
        Assert.Contains(lastBackup.ToShortDateString, f.labelLastBackup.Text)
    End Sub

    <Fact>
    Public Sub FirstStartLeadsThroughSettingsToScheduler()
        Dim opened As New List(Of String)
        ' With no Settings key, the start is expected to open windows as dialogs. The Answerer
        ' calls this for each modal window, which records its Tag and first panel's visibility and
        ' then closes it with its button. The list therefore keeps the order in which the windows
        ' came.
        answerer.OnWindow = Sub(f)
                                If TypeOf f Is settingsWindow Then
                                    Dim w As settingsWindow = DirectCast(f, settingsWindow)
                                    opened.Add("settings:" & CStr(w.Tag) & ":" & w.Panel1.Visible)
                                    w.treeDirs.SelectedNode = w.treeDirs.Nodes(0)
                                    w.Button6.PerformClick()
                                ElseIf TypeOf f Is schedulerWindow Then
                                    Dim w As schedulerWindow = DirectCast(f, schedulerWindow)
                                    opened.Add("scheduler:" & CStr(w.Tag) & ":" & w.Panel3.Visible)
                                    w.Button1.PerformClick()
                                End If
                            End Sub

        Dim main As mainForm = StartMainForm()

        ' The settings window must come before the scheduler, and both must be tagged "setup" with
        ' their first panel shown.
        Assert.Equal({"settings:setup:True", "scheduler:setup:True"}, opened)
        Assert.True(main.Enabled)
        Assert.NotNull(Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\GallaFen\\GallaFenApp\\Scheduler"))
    End Sub

    <Fact>
    Public Sub FoldersPickedInTheTreeAreSavedAndShownAgain()
        ' MakeFolder returns sWork/docs, holding a.txt and sub/b.txt, each file containing its own
        ' relative name.
        Dim sDocs As String = MakeFolder("docs", "a.txt", "sub/b.txt")
        Dim w As New settingsWindow
        w.Show()
        w.radioSomeData.PerformClick()
        Dim node As TreeNode = w.treeDirs.Nodes(0)
        Assert.Equal("/.", node.Text)
        ' The first part of the absolute folder path is empty, so it is skipped. Each remaining
        ' part, for example tmp, then the test folder, then docs, is found among the children of
        ' the node just expanded.
        For Each sPart As String In sDocs.Split("/"c).Skip(1)
            node.Expand()
            node = node.Nodes.Cast(Of TreeNode).First(Function(n) n.Text = sPart)
        Next
        w.treeDirs.SelectedNode = node
        w.Button1.PerformClick()
        ' Adding docs' first child after docs itself is expected to be refused with one message.
        ' This leaves only docs in the list.
        node.Expand()
        w.treeDirs.SelectedNode = node.Nodes(0)
        w.Button1.PerformClick()

        Assert.Equal({TreePath(sDocs)}, w.listSelected.Items.Cast(Of String))
        Assert.StartsWith("You have already added " & TreePath(sDocs), answerer.Messages.Single())

        w.Button6.PerformClick()

        ' After OK the update window has been shown and hidden again. Its count of 2 files matches
        ' a.txt and sub/b.txt.
        Assert.Equal("Please wait while we update your settings", fupdateWindow.Label1.Text)
        Assert.False(fupdateWindow.Visible)
        Assert.Equal(2, lRunningFiles)
        ' A fresh window must read the choice and the list back from what OK saved.
        Dim w2 As New settingsWindow
        w2.Show()
        Assert.True(w2.radioSomeData.Checked)
        Assert.Equal({TreePath(sDocs)}, w2.listSelected.Items.Cast(Of String))
    End Sub

    <Fact>
    Public Sub PasswordsAndExclusionsAreSavedAndShownAgain()
        Dim w As New settingsWindow
        w.Show()
        w.TabControl1.SelectedTab = w.TabPage2
        ' Button2, the two matching entries and Button5 set a new encryption password. The only
        ' message expected is "Password Changed".
        w.Button2.PerformClick()
        w.textNew.Text = "secret-key"
        w.textConfirm.Text = "secret-key"
        w.Button5.PerformClick()
        w.checkExcludeTMP.Checked = False
        w.checkExcludeWindowsDir.Checked = True
        w.textUser.Text = "ann"
        w.textPass.Text = "server-pw"
        w.Button6.PerformClick()

        Assert.Equal({"Password Changed"}, answerer.Messages)
        Dim oRegKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\GallaFen\\GallaFenApp\\Settings")
        Assert.Equal(SimpleCrypt("secret-key"), oRegKey.GetValue("encryptionPass"))
        Assert.Equal(SimpleCrypt("server-pw"), oRegKey.GetValue("serverPass"))
        encryptionPassword = ""
        Dim w2 As New settingsWindow
        w2.Show()
        Assert.Equal("secret-key", encryptionPassword)
        Assert.Equal("ann", w2.textUser.Text)
        Assert.Equal("server-pw", w2.textPass.Text)
        Assert.False(w2.checkExcludeTMP.Checked)
        ' This box was never touched, yet it is expected ticked.
        Assert.True(w2.checkExcludeWordTemp.Checked)
        Assert.True(w2.checkExcludeWindowsDir.Checked)
    End Sub

    <Fact>
    Public Sub ScheduleSetFromTheMainWindowIsSavedAndShownAgain()
        ' An existing Settings key keeps the start off the first-run path that
        ' FirstStartLeadsThroughSettingsToScheduler follows.
        Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\\GallaFen\\GallaFenApp\\Settings")
        Dim f As mainForm = StartMainForm()
        answerer.OnWindow = Sub(form)
                                Dim w As schedulerWindow = DirectCast(form, schedulerWindow)
                                w.radioWeekly.Checked = True
                                ' Each field gets focus before its text is set and loses it to the
                                ' next, as when a user types. Button1 is clicked only after the
                                ' last field has lost focus.
                                w.textHour.Focus()
                                w.textHour.Text = "15"
                                w.textMinute.Focus()
                                w.textMinute.Text = "5"
                                w.textAMPM.Focus()
                                w.Button1.PerformClick()
                            End Sub
        f.Button4.PerformClick()

        Assert.True(f.Enabled)
        Dim ws As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\GallaFen\\GallaFenApp\\Scheduler")
        Assert.Equal("True", ws.GetValue("Monday"))
        Assert.Equal("False", ws.GetValue("Thursday"))
        Assert.Equal(New Date(1, 1, 1, 15, 5, 0).ToShortTimeString, ws.GetValue("backupTime"))
        Dim w2 As New schedulerWindow
        w2.Show()
        Assert.True(w2.radioWeekly.Checked)
        Assert.True(w2.CheckBox2.Checked)
        Assert.False(w2.CheckBox5.Checked)
        Assert.Equal({"3", "5", "PM"}, {w2.textHour.Text, w2.textMinute.Text, w2.textAMPM.Text})
    End Sub

    <Fact>
    Public Sub BackUpNowFilesEncryptedBlocksOnTheServer()
        ' MakeAccount makes the user's folder, with its password file, under the folder that
        ' GALLAFEN_SERVER names.
        MakeAccount("ann", "server-pw")
        Dim sDocs As String = MakeFolder("docs", "a.txt", "sub/b.txt")
        SaveSettings({sDocs}, "ann", "server-pw", "secret-key")
        Dim f As mainForm = StartMainForm()

        f.Button1.PerformClick()

        Assert.Equal({"Your backup has completed successfully."}, answerer.Messages)
        ' Ordinal order puts the upper-case block names before the lower-case .tmp names.
        Dim sFiles() As String = Directory.GetFiles(BackupDirs("ann").Single()).Select(Function(s) Path.GetFileName(s)).OrderBy(Function(s) s, StringComparer.Ordinal).ToArray()
        Assert.Equal({"DHBLOCK1.ZIP.ENC", "DHBLOCK2.ZIP.ENC", "backupinfo.tmp", "dirtree.tmp"}, sFiles)
        Dim block() As Byte = File.ReadAllBytes(Path.Combine(BackupDirs("ann")(0), "DHBLOCK1.ZIP.ENC"))
        ' A zip file starts with "PK", so a block that does not start with it has been encrypted.
        Assert.NotEqual("PK", Text.Encoding.ASCII.GetString(block, 0, 2))
        Assert.DoesNotContain("server-pw", File.ReadAllText(Path.Combine(BackupDirs("ann")(0), "backupinfo.tmp")))
        Assert.False(File.Exists(DataDir & "backupinfo.tmp"))
        Assert.Contains(Date.Now.ToShortDateString, f.labelLastBackup.Text)
        Assert.False(fbackupWindow.Visible)
    End Sub

    <Fact>
    Public Sub TickedDayAndTimeStartABackupByItself()
        MakeAccount("ann", "server-pw")
        SaveSettings({MakeFolder("docs", "a.txt")}, "ann", "server-pw", "secret-key")
        ' If fewer than 15 seconds of the minute remain, the test sleeps into the next minute. For
        ' example, at second 50 it sleeps 11 s, to second 1. This keeps setup and the due checks
        ' inside tNow's minute.
        If Now.Second > 45 Then Threading.Thread.Sleep((61 - Now.Second) * 1000)
        Dim tNow As Date = Now
        Dim ws As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\\GallaFen\\GallaFenApp\\Scheduler")
        For Each sDay As String In [Enum].GetNames(GetType(DayOfWeek))
            ' Only today's weekday is ticked, and the time is set to this minute.
            ws.SetValue(sDay, If(sDay = tNow.DayOfWeek.ToString, "True", "False"))
        Next
        ws.SetValue("backupTime", tNow.ToShortTimeString)
        Dim f As mainForm = StartMainForm()

        Assert.True(f.funcBackupDue(tNow))
        ' A minute later, or a day later (a different weekday), the backup must not be due.
        Assert.False(f.funcBackupDue(tNow.AddMinutes(1)))
        Assert.False(f.funcBackupDue(tNow.AddDays(1)))

        ' The short interval lets the timer tick quickly. The loop then pumps events for up to 30
        ' s until a backup folder appears.
        f.Timer1.Interval = 100
        Dim tWait As Date = Now.AddSeconds(30)
        Do Until BackupDirs("ann").Length > 0 Or Now > tWait
            Application.DoEvents()
        Loop
        Assert.Single(BackupDirs("ann"))
        ' A scheduled backup is expected to show no message box. Afterwards the same minute is no
        ' longer due.
        Assert.Empty(answerer.Messages)
        Assert.False(f.funcBackupDue(tNow))
    End Sub

    <Fact>
    Public Sub RecoveryWizardBringsBackTheFilesOfAFolderAndItsSubfolder()
        MakeAccount("ann", "server-pw")
        Dim sDocs As String = MakeFolder("docs", "a.txt", "sub/b.txt")
        SaveSettings({sDocs}, "ann", "server-pw", "secret-key")
        StartMainForm().Button1.PerformClick()
        ' The source folder is deleted, so recovery has to recreate both files and the sub folder.
        Directory.Delete(sDocs, True)

        Dim w As recoverWindow = RecoverToFileList("ann", "server-pw", 0)
        Assert.Equal(2, w.listFiles.Items.Count)
        w.Button13.PerformClick()
        w.Button9.PerformClick()

        ' MakeFolder wrote each file's relative name into it, so this content proves each file
        ' came back at its own path.
        Assert.Equal("contents of a.txt", File.ReadAllText(Path.Combine(sDocs, "a.txt")))
        Assert.Equal("contents of sub/b.txt", File.ReadAllText(Path.Combine(sDocs, "sub", "b.txt")))
        Assert.StartsWith("The selected files were recovered.", answerer.Messages.Last())
    End Sub
End Class
