Option Explicit

Imports Microsoft.Win32
Imports System.IO
Public Module gallaFen
	Public Const Sunday = 1
	Public Const Monday = 2
	Public Const Tuesday = 3
	Public Const Wednesday = 4
	Public Const Thursday = 5
	Public Const Friday = 6
	Public Const Saturday = 7
	Public Const WM_ENDSESSION = 22

	Public backuptime As String
	Public tBackupTime As Date
	''' <summary>
	''' Read by checkPermissions for weekly plans, where its day of year is compared with today's.
	''' </summary>
	Public lastBackup As Date

	Public fmainForm As mainForm

	Public Const version = "1.3.0"
	Public Const release = False

	Public Const server = "backupserver.example"
	Public username As String
	Public password As String
	Public DataDir As String = Application.UserAppDataPath & "\"
	Public Const MAXFILES = 5000
	Public Const MAXDIRS = 500
	Public Const MAXBACKUPS = 30
	''' <summary>
	''' The upper bound is 30 * 300 = 9000, so the array has 9001 slots.
	''' </summary>
	Public delFiles(MAXBACKUPS * 300) As String
	Public Const anonusername = "dhuser"
	Public Const anonpassword = "ANON_PASSWORD_PLACEHOLDER"
	''' <summary>
	''' The upper bound is 7, so the day constants 1 to 7 above fit as indexes; slot 0 is left over.
	''' </summary>
	Public schedule(7) As Boolean
	''' <summary>
	''' lRunningSize and lRunningFiles are summed by FILLTreeV; checkPermissions compares
	''' lRunningSize with the plan's disk space.
	''' </summary>
	Public iMaxFiles As Long, iMaxDirs As Long, lRunningSize As Long, lRunningFiles As Long
	Public boolExcludeTMP As Boolean
	Public boolExcludeWordTemp As Boolean
	Public boolExcludeWindowsDir As Boolean
	''' <summary>
	''' Cleared by startBackup once the dialog returns and by subCancel after its message; the tray
	''' double-click uses it to pick which window to show.
	''' </summary>
	Public boolInBackup As Boolean = False
	Public boolBackupDirsChanged As Boolean
	Public boolUserStarted As Boolean = False
	''' <summary>
	''' Guards subCancel so a cancellation runs only once per backup; workBackup also checks it
	''' after reading the directory file.
	''' </summary>
	Public boolCancelDisplayed As Boolean
	Public fbackupWindow As New backupWindow
	Public perm As permissions
	Private regKey As RegistryKey
	Public osexit As Boolean = False
	''' <summary>
	''' Every node is added at the top level, so this is a flat list in scan order: each directory
	''' entry is followed by its files and then its subdirectories. workBackup treats each directory
	''' entry as the start of a new archive block.
	''' </summary>
	Public treetemp As New TreeView
	Public crypt As NCrypto10.NCrypto = New NCrypto10.NCryptoClass
	Private sNewFile As String
	Public lastBackupTime As String
	Public sLastDir As String
	Public encryptionPassword As String
	''' <summary>
	''' File number opened by startBackup; subLog writes to it and ignores the error when it is not
	''' open.
	''' </summary>
	Public logFile As Integer
	Public boolCancelBackup As Boolean
	Public boolStartBackup As Boolean
	Public WithEvents TrayIcon As NotifyIcon
	Public fupdateWindow As updateWindow
	Public ftp As CHILKATFTPLib.ChilkatFTP
	Public mzip As MoleZip.ZipFile

	''' <summary>
	''' Creates a fresh window only when none is showing; a second call while the dialog is open
	''' just focuses it. The log is opened for output (emptying it) before the modal dialog, so
	''' subLog has a target for the whole run. Once ShowDialog returns, it closes the log and resets
	''' the backup flag and the tray text.
	''' </summary>
	Sub startBackup()
		If fbackupWindow.Visible = False Then
			fbackupWindow = New backupWindow
		End If
		If fbackupWindow.Visible = True Then
			fbackupWindow.Focus()
			Exit Sub
		End If
		logFile = FreeFile()
		FileOpen(logFile, DataDir & "backuplog.txt", OpenMode.Output)
		boolCancelBackup = False
		boolCancelDisplayed = False
		boolStartBackup = True
		fbackupWindow.ShowDialog()
		FileClose(logFile)
		boolInBackup = False
		gallaFen.TrayIcon.Text = "GallaFen"
	End Sub

	''' <summary>
	''' Loads the exclusion and encryption settings, checks the plan, and reads the list of roots
	''' from directory.dat. It then scans those roots into treetemp and walks that flat list,
	''' packing files into zip blocks. Each block is encrypted, uploaded over FTP and deleted
	''' locally, while dirtree.tmp records which block holds each directory. On success it uploads
	''' the tree and a summary file and stores the backup date and time in the registry.
	''' </summary>
	Sub workBackup()

		' Reset on every run; strDirs grows past this bound while reading.
		iMaxDirs = 1000
		iMaxFiles = 10000

		Dim boolXML, boolEncryptionDisabled As Boolean
		Dim curzip, strBackupBlockFile As String
		Dim strDirs(iMaxDirs) As String
		Dim strDrives(150) As String
		Dim filesize As Long
		Dim BlockCount, FileCount, ourCount, OverStuffCount As Integer
		Dim FileNum As Integer

		' MAXDIRS - 400 is 100, so only the first 100 of the 151 drive slots are cleared.
		System.Array.Clear(strDrives, 0, MAXDIRS - 400)
		System.Array.Clear(strDirs, 0, iMaxDirs)
		treetemp.Nodes.Clear()
		ftp = New CHILKATFTPLib.ChilkatFTP
		mzip = New MoleZip.ZipFile

		' Opened writable because the last backup date and time are written back at the end.
		regKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\\GallaFen\\GallaFenApp\\Settings", True)
		boolExcludeTMP = False
		boolExcludeWordTemp = False
		boolExcludeWindowsDir = False
		' Each flag is set only when the stored string is exactly True; a missing value leaves it
		' False.
		If regKey.GetValue("excludeTMP") = "True" Then
			boolExcludeTMP = True
		End If
		If regKey.GetValue("excludeWordTemp") = "True" Then
			boolExcludeWordTemp = True
		End If
		If regKey.GetValue("excludeWindowsDir") = "True" Then
			boolExcludeWindowsDir = True
		End If
		' Encryption stays on unless the value is exactly False, so a missing value keeps it
		' enabled.
		If regKey.GetValue("enableEncryption") = "False" Then
			boolEncryptionDisabled = True
		End If
		' SimpleCrypt shifts each character by 128, so the same call decodes what it encoded. A
		' missing value gives an empty string, which the check below catches.
		encryptionPassword = SimpleCrypt(regKey.GetValue("encryptionPass", ""))
		subShowProgress("Reading configuration files...")
		' lRunningSize is reset only further down, so here it still holds the total from the
		' previous scan. A fall-through return of Nothing compares equal to an empty string, so
		' only SIZE or DATE stop the backup.
		If checkPermissions(True) <> "" Then
			subCancel()
			Exit Sub
		End If
		If encryptionPassword = "" Then
			MsgBox("You must set an encryption password in the Settings window to complete the backup.", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, "GallaFen Encryption Engine")
			subCancel()
			Exit Sub
		End If
		Try
			'read from the info we saved in the directories file, if it's XML then
			'use the XML reader, else use the dir ver. 1 one
			FileNum = FreeFile()
			Dim strT2 As String
			FileOpen(FileNum, DataDir & "directory.dat", OpenMode.Input)
			Input(FileNum, strT2)
			' The first token is a header. SOME means the rest are single directories; anything
			' else means the rest are drive roots. Both lists are filled from index 1.
			If strT2 = "SOME" Then
				boolXML = False
				FileCount = 0
				Do Until EOF(FileNum)
					FileCount = FileCount + 1
					Input(FileNum, strDirs(FileCount))
					' Grows the array by 1000 once the count passes the bound minus 10. For
					' example, at entry 991 the bound becomes 2000.
					If FileCount > iMaxDirs - 10 Then
						iMaxDirs = iMaxDirs + 1000
						ReDim Preserve strDirs(iMaxDirs)
					End If
				Loop
				' subCancel sets boolCancelDisplayed, and the check after FileClose ends the
				' method, so the file is still closed.
				If strDirs(1) = "" Then
					MsgBox("You must specify which files to back up in the Settings window first!")
					subCancel()
				End If
			Else
				boolXML = True
				FileCount = 0
				Do Until EOF(FileNum)
					FileCount = FileCount + 1
					Input(FileNum, strDrives(FileCount))
				Loop
				If strDrives(1) = "" Then
					MsgBox("You must specify which directories to back up in the Settings window first!")
					subCancel()
				End If
			End If
			FileClose(FileNum)
		Catch e As Exception
			MsgBox("Please run SETTINGS from the main window before performing backup for the first time", , "GallaFen Critical")
			subCancel()
			Exit Sub
		End Try
		If boolCancelDisplayed Then Exit Sub
		subShowProgress("Reading drive structure, this may take several minutes...")
		lRunningSize = 0
		lRunningFiles = 0
		Dim rootNode As TreeNode
		If boolXML = True Then
			FileCount = 1
			' Both loops stop at the first empty entry. Drive roots get a trailing backslash;
			' directory entries are used as stored.
			Do While strDrives(FileCount) <> ""
				' The root node goes in before FILLTreeV, so it opens the first block in the
				' packing loop.
				rootNode = New TreeNode(strDrives(FileCount) & "\")
				treetemp.Nodes.Add(rootNode)
				FILLTreeV(strDrives(FileCount) & "\")
				FileCount = FileCount + 1
			Loop
		Else
			FileCount = 1
			Do While strDirs(FileCount) <> ""
				rootNode = New TreeNode(strDirs(FileCount))
				treetemp.Nodes.Add(rootNode)
				FILLTreeV(strDirs(FileCount))
				FileCount = FileCount + 1
			Loop
		End If

		subShowProgress("Structure read is complete, moving on...")
		'if we selected to start the backup then get to it
		boolStartBackup = False
		' Maximum is the node count minus 1 because Value is set to the node index ourCount.
		fbackupWindow.progressBar1.Maximum = treetemp.GetNodeCount(False) - 1

		'make a connection to the backup site
		subShowProgress("Connecting to GallaFen remote server...")
		ftp = New CHILKATFTPLib.ChilkatFTP
		ftp.Hostname = server
		ftp.Username = username
		ftp.Password = password
		If username = "" Or password = "" Then
			MsgBox("You must first set a server username and password in the Settings window. If you are having difficulty, please contact GallaFen support at http://support.example/gallafen/")
			subCancel()
			Exit Sub
		End If
		ftp.Connect()

		' Any connection failure, or an empty username, stops the backup before any block is
		' built.
		If ftp.IsConnected = 0 Or ftp.Username = "" Then
			MsgBox("Could not connect to server. Check your Internet connection and try again later." & Chr(13) & ftp.LastErrorText)
			subCancel()
			Exit Sub
		End If

		BlockCount = 0
		OverStuffCount = 0
		'-------------------------------------------------------------------------------
		'Build a zip file until it's past the max file size, upload, then start a new file
		'-------------------------------------------------------------------------------
		FileNum = FreeFile()
		FileOpen(FileNum, DataDir & "dirtree.tmp", OpenMode.Output, OpenAccess.Write, OpenShare.LockReadWrite)
		' The loop runs one step past the last node. On that extra pass curzip keeps its previous
		' value, and the directory branch is taken to flush the final block.
		For ourCount = 0 To treetemp.GetNodeCount(False)
			If boolCancelBackup = True Then
				subCancel()
				Exit For
			End If
			If ourCount <> treetemp.GetNodeCount(False) Then
				curzip = treetemp.Nodes.Item(ourCount).Text.ToString
				subShowProgress("Compressing file " & ourCount & "/" & treetemp.GetNodeCount(True) - 1 & "...")
				fbackupWindow.progressBar1.Value = ourCount
			End If
			' Example: nodes C:\, C:\a.txt, C:\sub, C:\sub\b.txt. Node 0 starts DHBLOCK1, a.txt is
			' added, and C:\sub uploads DHBLOCK1 and starts DHBLOCK2. b.txt is added, and the
			' extra pass at index 4 uploads DHBLOCK2 and exits.
			If IO.Directory.Exists(curzip) Or ourCount = treetemp.GetNodeCount(False) Then
				sLastDir = curzip
				If BlockCount > 0 Then
					'-------------------------------------
					'work on completing, naming, moving upload, deleting files
					'-------------------------------------
					subSafeDelete(DataDir & strBackupBlockFile & ".ENC")
					' The node before ourCount is the last entry that went into the finished
					' block.
					subLog("Packing " & strBackupBlockFile & " out of " & treetemp.Nodes.Item(ourCount - 1).Text.ToString)
					If boolEncryptionDisabled = False Then
						subShowProgress("Encrypting block #" & BlockCount.ToString & "...")
						subLog("Encrypting: " & strBackupBlockFile)
						sNewFile = DataDir & strBackupBlockFile
						Try
							crypt.EncryptFile(sNewFile, encryptionPassword)
							File.Move(sNewFile, DataDir & strBackupBlockFile & ".ENC")
						Catch e As Exception
							subLog("ERROR: crypt.EncryptFile: " & e.Message)
							MsgBox("Could not encrypt " & strBackupBlockFile & ": " & e.Message, MsgBoxStyle.Critical, "GallaFen Encryption Engine")
							boolCancelBackup = True
							subCancel()
							Exit For
						End Try

					End If
					subShowProgress("Uploading block #" & BlockCount.ToString & " to server...")
					' subCheckConnection reconnects before every upload, so a dropped link is
					' retried instead of failing PutFile.
					subCheckConnection(ftp)
					If boolEncryptionDisabled = False Then
						ftp.PutFile(DataDir & strBackupBlockFile & ".ENC", strBackupBlockFile & ".ENC")
					Else
						ftp.PutFile(DataDir & strBackupBlockFile, strBackupBlockFile)
					End If
					' Both forms are deleted, so only the block being filled stays on disk.
					subSafeDelete(DataDir & strBackupBlockFile)
					subSafeDelete(DataDir & strBackupBlockFile & ".ENC")
					' On the extra pass the loop ends here, after uploading, instead of opening an
					' empty block.
					If ourCount = treetemp.GetNodeCount(False) Then
						Exit For
					End If
				End If
				BlockCount = BlockCount + 1
				strBackupBlockFile = "DHBLOCK" & BlockCount.ToString & ".ZIP"
				' dirtree.tmp gets one line per block pairing a directory with its archive name.
				WriteLine(FileNum, curzip, strBackupBlockFile)
				subSafeDelete(DataDir & strBackupBlockFile)
				' startZip leaves an empty, closed archive; addtozip reopens it for each file.
				startZip(mzip, DataDir & strBackupBlockFile)
				filesize = 0
			Else
				If File.Exists(curzip) Then
					' Byte total of the current block, reset whenever a new block starts.
					filesize = filesize + FileLen(curzip)
					' Past 1,900,000,000 bytes, the current archive is closed and uploaded early.
					' The file that crossed the limit goes into a new DHOSTUFF archive.
					If filesize > 1900000000 Then
						filesize = 0
						subLog("OVERSTUFF ALERT! Creating overstuff files for " & sLastDir)
						OverStuffCount = OverStuffCount + 1
						If BlockCount > 0 Then
							' This increment also shifts later numbering. If an overflow happens
							' in block 3, BlockCount becomes 4 and the next directory gets
							' DHBLOCK5. The final BlockCount sent in backupinfo includes these
							' steps.
							BlockCount = BlockCount + 1
							subLog("OVERSTUFF: Packing " & strBackupBlockFile & " out of " & sLastDir)
							If boolEncryptionDisabled = False Then
								subShowProgress("OVERSTUFF: Encrypting block #" & BlockCount.ToString & "...")
								subLog("Encrypting: " & strBackupBlockFile)
								sNewFile = DataDir & strBackupBlockFile
								Try
									crypt.EncryptFile(sNewFile, encryptionPassword)
									File.Move(sNewFile, DataDir & strBackupBlockFile & ".ENC")
								Catch e As Exception
									subLog("ERROR: Overstuff: crypt.EncryptFile(): " & e.Message)
									MsgBox("Could not encrypt " & strBackupBlockFile & ": " & e.Message, MsgBoxStyle.Critical, "GallaFen Encryption Engine")
									boolCancelBackup = True
									subCancel()
									Exit For
								End Try
							End If
							subShowProgress("Uploading block #" & BlockCount.ToString & " to server...")
							If boolEncryptionDisabled = False Then
								subCheckConnection(ftp)
								ftp.PutFile(DataDir & strBackupBlockFile & ".ENC", strBackupBlockFile & ".ENC")
							Else
								subCheckConnection(ftp)
								ftp.PutFile(DataDir & strBackupBlockFile, strBackupBlockFile)
							End If
							subSafeDelete(DataDir & strBackupBlockFile)
							subSafeDelete(DataDir & strBackupBlockFile & ".ENC")
							subSafeDelete(DataDir & strBackupBlockFile & ".NEW")
							' Records the directory again under the finished archive, so one
							' directory can map to several archives in dirtree.tmp.
							WriteLine(FileNum, sLastDir, strBackupBlockFile)
							strBackupBlockFile = "DHOSTUFF" & OverStuffCount.ToString & ".ZIP"
							subSafeDelete(DataDir & strBackupBlockFile)
							startZip(mzip, DataDir & strBackupBlockFile)
						End If
					End If
					addtozip(mzip, DataDir & strBackupBlockFile, curzip)
					subLog("Added: " & curzip)
				Else
					' The file was listed during the scan but is gone now, so it is only logged.
					subLog("File deleted before it could be archived: " & curzip)
				End If
			End If
		Next

		FileClose(FileNum)
		subCheckConnection(ftp)
		If boolCancelBackup = False Then
			'--------------------------------
			'get an update on directory tree
			'--------------------------------
			ftp.PutFile(DataDir & "dirtree.tmp", "dirtree.tmp")
			FileNum = FreeFile()
			FileOpen(FileNum, DataDir & "backupinfo.tmp", OpenMode.Output)
			WriteLine(FileNum, username)
			WriteLine(FileNum, "")
			WriteLine(FileNum, BlockCount)
			WriteLine(FileNum, Date.Now.ToShortTimeString)
			WriteLine(FileNum, Date.Now.ToShortDateString)
			FileClose(FileNum)
			ftp.PutFile(DataDir & "backupinfo.tmp", "backupinfo.tmp")
			subSafeDelete(DataDir & "backupinfo.tmp")
		End If
		ftp.Disconnect()
		mzip.Close()
		mzip = Nothing
		If boolCancelBackup = False Then
			If boolUserStarted = True Then
				MsgBox("Your backup has completed successfully.", , "GallaFen")
			End If
			subLog("Backup completed successfully at " & Date.Now.ToString)
			' Written only after a backup that was not cancelled.
			regKey.SetValue("lastBackupDate", Date.Now.ToShortDateString)
			regKey.SetValue("lastBackupTime", Date.Now.ToShortTimeString)
		End If
		subSafeDelete(DataDir & "dirtree.tmp")
		fbackupWindow.Close()
	End Sub

	''' <summary>
	''' Updates the window label and tray tooltip. DoEvents lets the form repaint and a cancel click
	''' be processed during long work.
	''' </summary>
	Sub subShowProgress(ByVal message As String)
		fbackupWindow.labelProgress.Text = message
		Dim tray_message As String = "Backup in progress: " & message
		' A message over 62 characters is cut to 60 plus three dots, so the tooltip is at most 63
		' characters long.
		If Len(tray_message) > 62 Then tray_message = Left(tray_message, 60) & "..."
		TrayIcon.Text = tray_message
		Application.DoEvents()
	End Sub

	''' <summary>
	''' Recursive walk that adds every kept file of a directory before descending into its
	''' subdirectories, logging each exclusion. An exception, such as denied access, is logged and
	''' skips the rest of that directory only. A cancel is checked on entry to each directory.
	''' </summary>
	Sub FILLTreeV(ByVal path As String)
		Application.DoEvents()
		Dim t As TreeNode
		Dim treeNode1 As TreeNode
		Dim f_MyFileName, f_MyDirName As String
		Try
			If boolCancelBackup = True Then
				subCancel()
				Exit Sub
			End If
			For Each f_MyFileName In System.IO.Directory.GetFiles(path)
				' Exclude unwanted files.
				If boolExcludeTMP = True And InStr(f_MyFileName.ToUpper, ".TMP") > 0 Then
					subLog("Excluded file: " & f_MyFileName)
				ElseIf boolExcludeWordTemp = True And System.Text.RegularExpressions.Regex.IsMatch(f_MyFileName.ToUpper, "\bTEMP\b") Then
					subLog("Excluded file: " & f_MyFileName)
				Else
					If InStr(f_MyFileName.ToUpper, "NTUSER.DAT") > 0 Then
						subLog("Excluded file: " & f_MyFileName)
					ElseIf InStr(f_MyFileName.ToUpper, "DHBLOCK") > 0 Then
						subLog("Excluded file: " & f_MyFileName)
					Else
						treeNode1 = New TreeNode(f_MyFileName)
						treetemp.Nodes.Add(treeNode1)
						lRunningFiles = lRunningFiles + 1
						lRunningSize = lRunningSize + FileLen(f_MyFileName)
					End If
				End If
			Next
			System.Windows.Forms.Application.DoEvents()
			For Each f_MyDirName In System.IO.Directory.GetDirectories(path)
				' A backslash is appended before taking 11 characters, so C:\WINDOWS and its
				' children match but C:\WINDOWSOLD does not.
				If boolExcludeWindowsDir = True And Left(f_MyDirName.ToUpper & "\", 11) = "C:\WINDOWS\" Then
					subLog("Excluded dir: " & f_MyDirName)
				Else
					If boolExcludeWindowsDir = True And Left(f_MyDirName.ToUpper & "\", 9) = "C:\WINNT\" Then
						subLog("Excluded dir: " & f_MyDirName)
					Else
						t = New TreeNode(f_MyDirName)
						treetemp.Nodes.Add(t)
						' Call the method with next level.
						FILLTreeV(f_MyDirName)
					End If
				End If
			Next
		Catch e As Exception
			subLog("Warning: Error " & e.Message & " occurred while reading directory tree.")
		End Try
	End Sub

	''' <summary>
	''' The same walk as FILLTreeV, but it logs nothing, does not skip DHBLOCK names, and swallows
	''' errors.
	''' </summary>
	Sub FILLTreeV2(ByVal path As String)
		Application.DoEvents()
		Dim t As TreeNode
		Dim treeNode1 As TreeNode
		Dim f_MyFileName, f_MyDirName As String
		Try
			If boolCancelBackup = True Then
				subCancel()
				Exit Sub
			End If
			For Each f_MyFileName In System.IO.Directory.GetFiles(path)
				' Exclude unwanted files.
				If boolExcludeTMP = True And InStr(f_MyFileName.ToUpper, ".TMP") > 0 Then
					' do nothing
				ElseIf boolExcludeWordTemp = True And System.Text.RegularExpressions.Regex.IsMatch(f_MyFileName.ToUpper, "\bTEMP\b") Then
					' do nothing
				Else
					If InStr(f_MyFileName.ToUpper, "NTUSER.DAT") > 0 Then
						' do nothing
					Else
						treeNode1 = New TreeNode(f_MyFileName)
						treetemp.Nodes.Add(treeNode1)
						lRunningFiles = lRunningFiles + 1
						lRunningSize = lRunningSize + FileLen(f_MyFileName)
					End If
				End If
			Next
			System.Windows.Forms.Application.DoEvents()
			For Each f_MyDirName In System.IO.Directory.GetDirectories(path)
				If boolExcludeWindowsDir = True And Left(f_MyDirName.ToUpper & "\", 11) = "C:\WINDOWS\" Then
					' do nothing
				Else
					If boolExcludeWindowsDir = True And Left(f_MyDirName.ToUpper & "\", 9) = "C:\WINNT\" Then
						' do nothing
					Else
						t = New TreeNode(f_MyDirName)
						treetemp.Nodes.Add(t)
						' Call the method with next level.
						FILLTreeV2(f_MyDirName)
					End If
				End If
			Next
		Catch e As Exception
			' does nothing
		End Try
	End Sub

	''' <summary>
	''' Characters below 128 move up by 128 and those above move down, so applying it twice returns
	''' the input. For example, A (65) becomes 193 and then 65 again. The Mid statement replaces
	''' each character in place.
	''' </summary>
	Function SimpleCrypt(ByVal Text As String) As String
		Dim x As Integer
		Dim ch As String
		For x = 1 To Len(Text)
			If Asc(Mid(Text, x, 1)) < 128 Then
				ch = Asc(Mid(Text, x, 1)) + 128
			ElseIf Asc(Mid(Text, x, 1)) > 128 Then
				ch = Asc(Mid(Text, x, 1)) - 128
			End If
			Mid(Text, x, 1) = Chr(ch)
		Next
		SimpleCrypt = Text
	End Function

	''' <summary>
	''' Hiding the modal window lets ShowDialog in startBackup return. workBackup creates ftp before
	''' any path here that calls this.
	''' </summary>
	Sub subCancel()
		If boolCancelDisplayed Then Exit Sub
		fbackupWindow.Visible = False
		' Not disposed: under Mono a dialog disposed inside its own ShowDialog keeps it from returning.
		If ftp.IsConnected Then ftp.Disconnect()
		boolCancelDisplayed = True
		subLog("Backup Cancelled")
		If boolInBackup = True Then
			MsgBox("Your backup was cancelled", MsgBoxStyle.Exclamation, "GallaFen Critical")
			boolInBackup = False
		End If
	End Sub

	''' <summary>
	''' Calls Connect even when already connected, then retries without limit until connected or
	''' until the user cancels. The parameter hides the module-level ftp.
	''' </summary>
	Sub subCheckConnection(ByVal ftp As CHILKATFTPLib.ChilkatFTP)
		ftp.Connect()
		If ftp.IsConnected = False Then
			Dim lostConnectionCount As Short = 0
			Do Until ftp.IsConnected
				lostConnectionCount += 1
				subLog("Connection to server lost. Attempting reconnect, attempt #" & Str(lostConnectionCount))
				subShowProgress("Connection to server lost. Reconnecting... attempt #" & Str(lostConnectionCount))
				ftp.Connect()
				Application.DoEvents()
				If boolCancelBackup = True Then
					subCancel()
					Exit Do
				End If
			Loop
		End If
	End Sub

	''' <summary>
	''' Creates and closes the archive so addtozip can open it by name for each file.
	''' </summary>
	Sub startZip(ByVal mzip As MoleZip.ZipFile, ByVal scurzip As String)
		mzip.Create(scurzip, False)
		mzip.Close()
	End Sub

	''' <summary>
	''' A failure on one file is logged and the backup goes on with the next.
	''' </summary>
	Sub addtozip(ByVal mzip As MoleZip.ZipFile, ByVal zipname As String, ByVal filename As String)
		Try
			mzip.Open(zipname, False)
			Dim shortname As String
			shortname = funcStripPath(filename)
			mzip.PackInplace(shortname, filename, 6)
			mzip.Close()
		Catch e As Exception
			subLog("Error: Can't backup " & filename & ": " & e.Message)
		End Try
	End Sub

	''' <summary>
	''' Turns slashes into backslashes, then drops text up to each backslash. For example,
	''' C:/docs\a.txt becomes docs\a.txt and then a.txt. A trailing backslash gives an empty string.
	''' </summary>
	Function funcStripPath(ByVal str As Object) As String
		Dim s As String
		s = Replace(str, "/", "\")
		Do Until InStr(s, "\") = 0
			s = Right(s, Len(s) - InStr(s, "\"))
		Loop
		funcStripPath = s
	End Function

	''' <summary>
	''' Errors are ignored, so a locked or missing file does not stop the caller.
	''' </summary>
	Sub subSafeDelete(ByVal fil As String)
		Try
			If File.Exists(fil) Then File.Delete(fil)
		Catch
		End Try
	End Sub

	''' <summary>
	''' Returns SIZE when the scan exceeds the plan's disk space; a limit of 0 means no limit, and
	''' the size check runs first. For weekly plans, and only when includeDate is set, it returns
	''' DATE if the last backup is within six days, otherwise an empty string.
	''' </summary>
	Function checkPermissions(ByVal includeDate As Boolean) As String
		If (lRunningSize > perm.maxdiskspace And perm.maxdiskspace > 0) Then
			Select Case MsgBox("Your GallaFen plan includes " & perm.maxdiskspace & " bytes, your backup tree is over by " & (lRunningSize - perm.maxdiskspace) & " bytes. " & Chr(13) & "Click Yes to upgrade your GallaFen account" & Chr(13) & "Click No to go back", vbYesNo, "GallaFen")
				Case vbYes
					Process.Start("http://backupserver.example/gallafen/login.php")
					Return "SIZE"
				Case vbNo
					Return "SIZE"
			End Select
		ElseIf perm.dailyweekly = "weekly" And includeDate = True Then
			Dim LB, CB As Integer
			LB = lastBackup.DayOfYear
			CB = Now.DayOfYear
			' Wraps across the new year. With the last backup on day 364 and today day 2, CB
			' becomes 367, and 361 < 364 gives DATE.
			If lastBackup.DayOfYear > Now.DayOfYear Then
				CB = CB + 365
			End If
			If CB - 6 < LB Then
				Select Case MsgBox("Your GallaFen plan includes weekly backups, but your last backup was on " & lastBackup.Date & "." & Chr(13) & "Click Yes to upgrade your GallaFen account" & Chr(13) & "Click No to go back", vbYesNo, "GallaFen")
					Case vbYes
						Process.Start("http://backupserver.example/gallafen/login.php")
						Return "DATE"
					Case vbNo
						Return "DATE"
				End Select
			Else
				Return ""
			End If
		End If
	End Function

	''' <summary>
	''' Writes to the console first, so the message still shows when the log file is not open.
	''' </summary>
	Sub subLog(ByVal param As String)
		Console.WriteLine(param)
		Try
			WriteLine(logFile, param)
		Catch e As Exception
			'If errors occur, don't bother logging
		End Try
	End Sub

	''' <summary>
	''' CLOSE hides the window from an earlier call; any other text opens a new window.
	''' </summary>
	Sub subUpdateWindow(ByVal text As String)
		If text = "CLOSE" Then
			fupdateWindow.Hide()
		Else
			fupdateWindow = New updateWindow
			fupdateWindow.Label1.Text = text
			fupdateWindow.Show()
			Application.DoEvents()
		End If
	End Sub

	Sub TrayIcon_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles TrayIcon.DoubleClick
		If boolInBackup Then fbackupWindow.Show() Else fmainForm.Show()
	End Sub

	''' <summary>
	''' dailyweekly set to weekly turns on the date check in checkPermissions.
	''' </summary>
	Structure permissions
		Dim maxdiskspace As Long
		Dim descr As String
		Dim dailyweekly As String
	End Structure

End Module
