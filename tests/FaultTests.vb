' The checks and error paths that the jobs rest on.
Public Class BackupFaultTests
    Inherits GallaFenTest

    ''' <summary>
    ''' Starts the main window and clicks Button1, which sets boolUserStarted and runs subBackup.
    ''' PerformClick returns only once subBackup has come back, so the backup has ended by then, and
    ''' the window is returned so a test can check it was enabled again.
    ''' </summary>
    Private Function BackUpNow() As mainForm
        Dim f As mainForm = StartMainForm()
        f.Button1.PerformClick()
        Return f
    End Function

    <Fact>
    Public Sub BackupWithoutEncryptionPasswordStopsWithItsMessage()
        MakeAccount("ann", "server-pw")
        ' Server account and folder are set but the encryption password is empty, so that is the
        ' check that must stop the run; the last message shows the run was called off, not only
        ' warned about.
        SaveSettings({MakeFolder("docs", "a.txt")}, "ann", "server-pw", "")
        BackUpNow()
        Assert.StartsWith("You must set an encryption password", answerer.Messages.First())
        Assert.Equal("Your backup was cancelled", answerer.Messages.Last())
        Assert.Empty(BackupDirs("ann"))
        Assert.False(fbackupWindow.Visible)
    End Sub

    <Fact>
    Public Sub BackupWithoutFoldersStopsWithItsMessage()
        MakeAccount("ann", "server-pw")
        ' Everything but the folder list is in place, so only the check on what to back up can
        ' stop this run.
        SaveSettings({}, "ann", "server-pw", "secret-key")
        BackUpNow()
        Assert.StartsWith("You must specify which files to back up", answerer.Messages.First())
        Assert.Empty(BackupDirs("ann"))
        Assert.False(fbackupWindow.Visible)
    End Sub

    <Fact>
    Public Sub BackupBeforeAnySettingsStopsWithItsMessage()
        ' The Settings key is created holding only the encryption password, so it exists but
        ' carries no server or folder settings.
        Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\\GallaFen\\GallaFenApp\\Settings").SetValue("encryptionPass", SimpleCrypt("secret-key"))
        BackUpNow()
        Assert.StartsWith("Please run SETTINGS", answerer.Messages.First())
    End Sub

    <Fact>
    Public Sub BackupWithoutServerUserStopsWithItsMessage()
        ' The folders and encryption password are set while the server user and password are
        ' empty, so the first message must be this check rather than a server refusal.
        SaveSettings({MakeFolder("docs", "a.txt")}, "", "", "secret-key")
        BackUpNow()
        Assert.StartsWith("You must first set a server username and password", answerer.Messages.First())
        Assert.False(fbackupWindow.Visible)
    End Sub

    <Fact>
    Public Sub BackupRefusedByTheServerStopsWithItsMessage()
        MakeAccount("ann", "server-pw")
        SaveSettings({MakeFolder("docs", "a.txt")}, "ann", "wrong-pw", "secret-key")
        BackUpNow()
        Assert.StartsWith("Could not connect to server", answerer.Messages.First())
        Assert.Contains("wrong password", answerer.Messages.First())
        Assert.Empty(BackupDirs("ann"))
    End Sub

    <Fact>
    Public Sub BackupWithEncryptionOffUploadsThePlainBlocks()
        MakeAccount("ann", "server-pw")
        SaveSettings({MakeFolder("docs", "a.txt")}, "ann", "server-pw", "secret-key")
        ' Encryption is switched off in the registry after SaveSettings; "PK" is how every zip
        ' file begins, so the uploaded block must be the plain zip.
        Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\GallaFen\\GallaFenApp\\Settings", True).SetValue("enableEncryption", "False")
        BackUpNow()
        ' Single also asserts that exactly one backup was filed.
        Dim block() As Byte = File.ReadAllBytes(Path.Combine(BackupDirs("ann").Single(), "DHBLOCK1.ZIP"))
        Assert.Equal("PK", Text.Encoding.ASCII.GetString(block, 0, 2))
    End Sub

    <Fact>
    Public Sub BlockThatCannotBeEncryptedEndsTheBackup()
        MakeAccount("ann", "server-pw")
        SaveSettings({MakeFolder("docs", "a.txt")}, "ann", "server-pw", "secret-key")
        ' The old encrypted block can't be deleted, so the new one can't take its place.
        Dim sOldBlock As String = DataDir & "DHBLOCK1.ZIP.ENC"
        ' A directory, not a file, is made at this path.
        Directory.CreateDirectory(sOldBlock)
        ' Finally removes the blocking folder even when the backup throws, so it does not outlast
        ' this test.
        Try
            BackUpNow()
        Finally
            Directory.Delete(sOldBlock)
        End Try
        ' The error names the block, and the run must end with the cancel message and nothing
        ' filed on the server.
        Assert.StartsWith("Could not encrypt DHBLOCK1.ZIP", answerer.Messages.First())
        Assert.Equal("Your backup was cancelled", answerer.Messages.Last())
        Assert.Empty(BackupDirs("ann"))
    End Sub

    <Fact>
    Public Sub ExclusionsLeaveOutWhatTheyNameAsLastSaved()
        MakeAccount("ann", "server-pw")
        ' Three files: one under templates, one under temp, and a .tmp file. templates/a.txt must
        ' be added while temp/b.txt is excluded, so the temp exclusion must not catch every path
        ' that merely begins with "temp".
        SaveSettings({MakeFolder("docs", "templates/a.txt", "temp/b.txt", "c.tmp")}, "ann", "server-pw", "secret-key")
        BackUpNow()
        Dim sLog() As String = File.ReadAllLines(DataDir & "backuplog.txt")
        ' Each log line is matched with its surrounding quote characters.
        Assert.Contains(sLog, Function(s) s.StartsWith("""Added:") And s.EndsWith("/templates/a.txt"""))
        Assert.Contains(sLog, Function(s) s.StartsWith("""Excluded file:") And s.EndsWith("/temp/b.txt"""))
        Assert.Contains(sLog, Function(s) s.StartsWith("""Excluded file:") And s.EndsWith("/c.tmp"""))

        ' Unticking the .tmp exclusion and clicking Button6, then backing up again, must get
        ' c.txt's neighbour c.tmp added, so the backup follows the exclusions as last saved.
        Dim w As New settingsWindow
        w.Show()
        w.checkExcludeTMP.Checked = False
        w.Button6.PerformClick()
        BackUpNow()
        sLog = File.ReadAllLines(DataDir & "backuplog.txt")
        Assert.Contains(sLog, Function(s) s.StartsWith("""Added:") And s.EndsWith("/c.tmp"""))
    End Sub

    <Fact>
    Public Sub HideInSysTrayLetsTheBackupFinish()
        MakeAccount("ann", "server-pw")
        SaveSettings({MakeFolder("docs", "a.txt")}, "ann", "server-pw", "secret-key")
        ' The timer polls every 20 ms until boolInBackup shows a backup under way, then stops
        ' itself, so that it clicks the backup window's Button2 only once.
        Dim hider As New Timer With {.Interval = 20}
        AddHandler hider.Tick, Sub()
                                   If Not boolInBackup Then Exit Sub
                                   hider.Stop()
                                   fbackupWindow.Button2.PerformClick()
                               End Sub
        hider.Start()
        ' Afterwards the main window must be enabled, one backup must be filed and the tray icon
        ' must still be showing.
        Assert.True(BackUpNow().Enabled)
        ' A stopped timer proves a tick did come while the backup was running.
        Assert.False(hider.Enabled)
        Assert.Single(BackupDirs("ann"))
        Assert.True(TrayIcon.Visible)
    End Sub

    <Fact>
    Public Sub CancelBackupStopsIt()
        MakeAccount("ann", "server-pw")
        SaveSettings({MakeFolder("docs", "a.txt")}, "ann", "server-pw", "secret-key")
        ' answerer.OnWindow receives the backup window when it shows; clicking its Button1 must
        ' cancel, leaving the cancel notice as the only message.
        answerer.OnWindow = Sub(f) DirectCast(f, backupWindow).Button1.PerformClick()
        Assert.True(BackUpNow().Enabled)
        Assert.Equal({"Your backup was cancelled"}, answerer.Messages)
        Assert.Empty(BackupDirs("ann"))
        Assert.False(fbackupWindow.Visible)
    End Sub
End Class

Public Class MainWindowTests
    Inherits GallaFenTest

    <Fact>
    Public Sub ClosingTheMainWindowHidesItToTheTrayAndExitEndsTheProgram()
        ' Creating the Settings key keeps mainForm_Shown from opening the first-run settings
        ' dialog.
        Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\\GallaFen\\GallaFenApp\\Settings")
        Dim f As mainForm = StartMainForm()
        ' osexit is False, so FormClosing cancels the close and only hides the form, which is why
        ' it is not disposed.
        f.Close()
        Assert.False(f.Visible)
        Assert.False(f.IsDisposed)
        ' NotifyIcon's non-public OnDoubleClick is invoked by reflection to raise the tray icon's
        ' double-click; the window must then be visible again.
        GetType(NotifyIcon).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(TrayIcon, {EventArgs.Empty})
        Assert.True(f.Visible)
        ' Button5 sets osexit first, so this close goes through: the form is disposed and the tray
        ' icon hidden.
        f.Button5.PerformClick()
        Assert.True(f.IsDisposed)
        Assert.False(TrayIcon.Visible)
    End Sub
End Class

Public Class RecoveryFaultTests
    Inherits GallaFenTest

    ''' <summary>
    ''' xUnit creates a new instance for each test, so every recovery test starts from one finished
    ''' backup of three files for ann, with the messages from that backup cleared.
    ''' </summary>
    Public Sub New()
        MakeAccount("ann", "server-pw")
        SaveSettings({MakeFolder("docs", "a.txt", "b.txt", "c.txt")}, "ann", "server-pw", "secret-key")
        StartMainForm().Button1.PerformClick()
        answerer.Messages.Clear()
    End Sub

    <Fact>
    Public Sub WizardLoginRefusedShowsItsMessage()
        Dim w As New recoverWindow
        w.Show()
        ' A wrong server password in the wizard must give the refusal message and leave Button3
        ' disabled.
        w.textPass.Text = "wrong-pw"
        w.Button2.PerformClick()
        Assert.StartsWith("Cannot connect: Login refused", answerer.Messages.Single())
        Assert.False(w.Button3.Enabled)
    End Sub

    <Fact>
    Public Sub WrongEncryptionPasswordShowsItsMessage()
        encryptionPassword = "other-key"
        Dim w As recoverWindow = RecoverToFileList("ann", "server-pw", 0)
        Assert.Equal({"The wrong encryption password was supplied"}, answerer.Messages)
        Assert.Empty(w.listFiles.Items)
    End Sub

    <Fact>
    Public Sub BlockThatCannotBeDownloadedShowsItsMessage()
        File.Delete(Path.Combine(BackupDirs("ann")(0), "DHBLOCK1.ZIP.ENC"))
        RecoverToFileList("ann", "server-pw", 0)
        Assert.StartsWith("Could not download file.", answerer.Messages.Single())
    End Sub

    <Fact>
    Public Sub EachBackupIsListedAndRecoveredFrom()
        ' A changed a.txt and a second backup give the server two backup folders, so two backups
        ' must be listed, each starting with today's date.
        File.WriteAllText(Path.Combine(sWork, "docs", "a.txt"), "second version")
        StartMainForm().Button1.PerformClick()

        Dim w As recoverWindow = RecoverToFileList("ann", "server-pw", 0)
        Assert.Equal(2, w.ListBox1.Items.Count)
        Assert.All(w.ListBox1.Items.Cast(Of String), Sub(s) Assert.StartsWith(Date.Now.ToShortDateString & ", ", s))
        ' Only docs was backed up, so it is the one folder listed, in TreePath form.
        Assert.Equal({TreePath(Path.Combine(sWork, "docs"))}, w.listDirs.Items.Cast(Of String))
        w.checkOriginal.Checked = True
        File.Delete(Path.Combine(sWork, "docs", "a.txt"))
        w.listFiles.SelectedIndex = w.listFiles.Items.Cast(Of String).ToList().FindIndex(Function(s) s.EndsWith("a.txt"))
        w.Button9.PerformClick()
        Assert.Equal("contents of a.txt", File.ReadAllText(Path.Combine(sWork, "docs", "a.txt")))
    End Sub

    <Fact>
    Public Sub MoreThanThirtyOneBackupsAreListedAndRecoveredFrom()
        Dim sFirst As String = BackupDirs("ann")(0)
        ' i runs from 2 to 32, making 31 copies of the first backup folder and 32 backups in all.
        For i As Integer = 2 To 32
            Dim sCopy As String = Path.Combine(sServer, "ann", "backup" & i.ToString("0000"))
            Directory.CreateDirectory(sCopy)
            For Each sFile As String In Directory.GetFiles(sFirst)
                File.Copy(sFile, Path.Combine(sCopy, Path.GetFileName(sFile)))
            Next
        Next
        ' Index 31 is the last of the 32, and it must still list its three files.
        Dim w As recoverWindow = RecoverToFileList("ann", "server-pw", 31)
        Assert.Equal(32, w.ListBox1.Items.Count)
        Assert.Equal(3, w.listFiles.Items.Count)
    End Sub

    <Fact>
    Public Sub CancellingTheChoiceOfFolderRecoversNothing()
        Dim iDialogs As Integer = 0
        ' Every dialog is counted and closed without an answer.
        answerer.OnWindow = Sub(f)
                                iDialogs += 1
                                f.Close()
                            End Sub
        Dim w As recoverWindow = RecoverToFileList("ann", "server-pw", 0)
        ' With checkOriginal off, Button9 must ask for a folder exactly once; once that dialog is
        ' closed, nothing is recovered and no message appears.
        w.checkOriginal.Checked = False
        w.Button13.PerformClick()
        w.Button9.PerformClick()
        Assert.Equal(1, iDialogs)
        Assert.Empty(answerer.Messages)
    End Sub

    <Fact>
    Public Sub GoingBackAndChoosingTheSameFolderAgainListsItsFilesAgain()
        Dim w As recoverWindow = RecoverToFileList("ann", "server-pw", 0)
        ' Button12 and then Button7 go back and pick the same folder again; the list must hold the
        ' three files once more, neither emptied nor doubled.
        w.Button12.PerformClick()
        w.Button7.PerformClick()
        Assert.Equal(3, w.listFiles.Items.Count)
        Assert.Empty(answerer.Messages)
    End Sub

    <Fact>
    Public Sub ExistingFilesAreSkippedRenamedOrOverwrittenAsAnswered()
        ' All three files exist locally, so each one raises the exist question; the answer given
        ' depends on the name: SKIP for a.txt, RENAME for b.txt, OVERWRITE for c.txt.
        For Each sName As String In {"a.txt", "b.txt", "c.txt"}
            File.WriteAllText(Path.Combine(sWork, "docs", sName), "local " & sName)
        Next
        ' c.txt.old already exists, and after OVERWRITE it must still hold its own text, so
        ' overwriting replaces c.txt without moving the local file aside.
        File.WriteAllText(Path.Combine(sWork, "docs", "c.txt.old"), "left by an earlier recovery")
        answerer.ExistAnswer = Function(sFile) If(sFile.EndsWith("a.txt"), "SKIP", If(sFile.EndsWith("b.txt"), "RENAME", "OVERWRITE"))

        Dim w As recoverWindow = RecoverToFileList("ann", "server-pw", 0)
        w.Button13.PerformClick()
        w.Button9.PerformClick()

        Dim sDocs As String = Path.Combine(sWork, "docs")
        Assert.Equal("local a.txt", File.ReadAllText(Path.Combine(sDocs, "a.txt")))
        Assert.Equal("local b.txt", File.ReadAllText(Path.Combine(sDocs, "b.txt")))
        ' RENAME writes the recovered copy beside the local file as b.txt.recovered, while SKIP
        ' leaves no .recovered file at all.
        Assert.Equal("contents of b.txt", File.ReadAllText(Path.Combine(sDocs, "b.txt.recovered")))
        Assert.Equal("contents of c.txt", File.ReadAllText(Path.Combine(sDocs, "c.txt")))
        Assert.Equal("local c.txt", File.ReadAllText(Path.Combine(sDocs, "c.txt.old")))
        Assert.False(File.Exists(Path.Combine(sDocs, "a.txt.recovered")))
    End Sub

    <Fact>
    Public Sub RecoverCompleteDriveRecoversEverything()
        ' docs is deleted, and the whole-drive path (RadioDrive, connect, Button3, first backup,
        ' Button5) must recreate it with all three files and report a single success message.
        Directory.Delete(Path.Combine(sWork, "docs"), True)
        Dim w As New recoverWindow
        w.Show()
        w.RadioDrive.Checked = True
        w.Button2.PerformClick()
        w.Button3.PerformClick()
        w.ListBox1.SelectedIndex = 0
        w.Button5.PerformClick()

        Assert.Equal(3, Directory.GetFiles(Path.Combine(sWork, "docs")).Length)
        Assert.StartsWith("The selected files were recovered.", answerer.Messages.Single())
    End Sub
End Class

Public Class BlockTests
    Inherits GallaFenTest

    <Fact>
    Public Sub BlockRoundTripsThroughZipAndEncryption()
        ' A file in a subfolder is packed into a new block; the test requires the entry to be
        ' named b.txt, without its folder.
        Dim sFile As String = Path.Combine(MakeFolder("docs", "sub/b.txt"), "sub", "b.txt")
        Dim sBlock As String = Path.Combine(sWork, "DHBLOCK1.ZIP")
        Dim zip As MoleZip.ZipFile = New MoleZip.ZipFileClass
        startZip(zip, sBlock)
        addtozip(zip, sBlock, sFile)
        crypt.EncryptFile(sBlock, "secret-key")
        Assert.Throws(Of Security.Cryptography.CryptographicException)(Sub() crypt.DecryptFile(sBlock, "other-key"))
        crypt.DecryptFile(sBlock, "secret-key")

        zip.Open(sBlock, False)
        Dim records As MoleZip.IRecordsEnumerator = zip.Enumerate()
        ' value is "" until the first Next, then the one entry; a second Next moves past the end,
        ' where value is "" again.
        records.Next()
        Assert.Equal("b.txt", records.value)
        zip.Extract("b.txt", sFile & ".out")
        records.Next()
        Assert.Equal("", records.value)
        Assert.Equal("contents of sub/b.txt", File.ReadAllText(sFile & ".out"))
    End Sub
End Class

Public Class SettingsFaultTests
    Inherits GallaFenTest

    <Fact>
    Public Sub EncryptionPasswordMustMatchBeLongEnoughAndOldOneMustBeRight()
        Dim w As New settingsWindow
        w.Show()
        w.TabControl1.SelectedTab = w.TabPage2
        ' Messages come in order: the mismatch, then "abcd", which at 4 characters is under the
        ' minimum of 5, then the change. encryptionPassword stays empty until a valid pair is
        ' saved.
        w.Button2.PerformClick()
        w.textNew.Text = "secret-key"
        w.textConfirm.Text = "secret-kez"
        w.Button5.PerformClick()
        w.textNew.Text = "abcd"
        w.textConfirm.Text = "abcd"
        w.Button5.PerformClick()
        Assert.Equal("", encryptionPassword)
        w.textNew.Text = "secret-key"
        w.textConfirm.Text = "secret-key"
        w.Button5.PerformClick()
        ' Once a password is set, Button2 asks for the old one first; a wrong old password shows
        ' the error and keeps textNew from being both enabled and visible.
        w.Button2.PerformClick()
        w.textOld.Text = "wrong-key"
        w.Button3.PerformClick()
        Assert.False(w.textNew.Enabled AndAlso w.textNew.Visible)
        w.textOld.Text = "secret-key"
        w.Button3.PerformClick()

        Assert.Equal({"Passwords don't match!", "Password must be at least 5 characters", "Password Changed", "The password you have entered is incorrect. Please try again"}, answerer.Messages)
        Assert.True(w.textNew.Visible)
        Assert.Equal("secret-key", encryptionPassword)
    End Sub
End Class

Public Class SchedulerFaultTests
    Inherits GallaFenTest

    ''' <summary>
    ''' Reads the saved backupTime text straight from the Scheduler key.
    ''' </summary>
    Private Shared Function SavedTime() As Object
        Return Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\GallaFen\\GallaFenApp\\Scheduler").GetValue("backupTime")
    End Function

    <Fact>
    Public Sub NoonAndMidnightShowAsTwelveAndTextThatIsNoTimeIsRefused()
        ' 12:30 in the short time pattern must show as 12, 30, PM, and saving it unchanged must
        ' store the same text.
        Dim sNoon As String = New Date(1, 1, 1, 12, 30, 0).ToShortTimeString
        Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\\GallaFen\\GallaFenApp\\Scheduler").SetValue("backupTime", sNoon)
        Dim w As New schedulerWindow
        w.Show()
        Assert.Equal({"12", "30", "PM"}, {w.textHour.Text, w.textMinute.Text, w.textAMPM.Text})
        w.Button1.PerformClick()
        Assert.Equal(sNoon, SavedTime())

        ' 0:05 must show as 12, 5, AM: midnight maps to hour 12, and the minute is not padded.
        Dim sMidnight As String = New Date(1, 1, 1, 0, 5, 0).ToShortTimeString
        Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\\GallaFen\\GallaFenApp\\Scheduler").SetValue("backupTime", sMidnight)
        Dim w2 As New schedulerWindow
        w2.Show()
        Assert.Equal({"12", "5", "AM"}, {w2.textHour.Text, w2.textMinute.Text, w2.textAMPM.Text})
        ' Hour 25 is refused: the window stays open and the saved midnight time is left unchanged.
        w2.textHour.Text = "25"
        w2.Button1.PerformClick()
        Assert.Equal({"Please enter a valid time."}, answerer.Messages)
        Assert.True(w2.Visible)
        Assert.Equal(sMidnight, SavedTime())
    End Sub

    ' Clicks an arrow of the scroll bar as the mouse does: pressed and let go over it.
    Private Shared Sub ClickArrow(ByVal bar As VScrollBar, ByVal bUp As Boolean)
        ' Points at the middle of the bar's width, 2 pixels from the top for the up arrow or 3
        ' from the bottom for the down arrow, then calls Control's non-public OnMouseDown and
        ' OnMouseUp in turn.
        Dim args As New MouseEventArgs(MouseButtons.Left, 1, bar.Width \ 2, If(bUp, 2, bar.Height - 3), 0)
        For Each sName As String In {"OnMouseDown", "OnMouseUp"}
            GetType(Control).GetMethod(sName, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(bar, {args})
        Next
    End Sub

    <Fact>
    Public Sub EachArrowClickStepsTheFocusedFieldOnceInItsDirection()
        Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\\GallaFen\\GallaFenApp\\Settings")
        Dim f As mainForm = StartMainForm()
        Dim shown As New List(Of String)
        ' Button4 shows the kept fschedulerWindow through subShowDialog, and OnWindow drives it
        ' while it is shown. Minute 53 goes up to 54, then down to 53 and 52, one step per click;
        ' a down click on the AM/PM field gives PM.
        answerer.OnWindow = Sub(form)
                                Dim w As schedulerWindow = DirectCast(form, schedulerWindow)
                                w.radioDaily.Checked = True
                                w.textHour.Focus()
                                w.textHour.Text = "03"
                                w.textMinute.Focus()
                                w.textMinute.Text = "53"
                                For Each bUp As Boolean In {True, False, False}
                                    ClickArrow(w.VScrollBar1, bUp)
                                    shown.Add(w.textMinute.Text)
                                Next
                                w.textAMPM.Focus()
                                ClickArrow(w.VScrollBar1, False)
                                shown.Add(w.textAMPM.Text)
                                w.Button1.PerformClick()
                            End Sub
        f.Button4.PerformClick()

        Assert.Equal({"54", "53", "52", "PM"}, shown)
        Dim ws As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\GallaFen\\GallaFenApp\\Scheduler")
        ' Hour 03 PM with minute 52 is saved as 15:52 in the short time pattern.
        Assert.Equal(New Date(1, 1, 1, 15, 52, 0).ToShortTimeString, ws.GetValue("backupTime"))
    End Sub
End Class
