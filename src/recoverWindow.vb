Imports CHILKATFTPLib
Imports System.IO
''' <summary>
''' Recovery wizard driven tab by tab. Button2 logs in and fetches the backup list, Button3 lists
''' it, Button5 loads one backup's directory tree, Button7 downloads and lists the files of the
''' chosen directories, and Button9 extracts the chosen files. The handlers share their state
''' through the fields below, so they must run in that order.
''' </summary>
Public Class recoverWindow
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#End Region
    Private Declare Function SendMessageLong Lib "user32" Alias "SendMessageA" (ByVal hwnd As Long, ByVal wMsg As Long, ByVal wParam As Long, ByVal lParam As Long) As Long
    ''' <summary>
    ''' Image index that Timer1 flips between 0 and 1 on each tick.
    ''' </summary>
    Public iPic As Integer
    ''' <summary>
    ''' Index into sBackups of the backup picked in ListBox1. Set by Button5 and read by Button7 to
    ''' build remote paths.
    ''' </summary>
    Public iBackup As Integer
    Public ftp As ChilkatFTP
    ''' <summary>
    ''' File number from FreeFile. It is shared by every handler that reads or writes a local temp
    ''' file.
    ''' </summary>
    Public fileData As Integer
    Public iLastFileBlock(100) As Integer
    ''' <summary>
    ''' Shared loop counter. Button5 calls Button7, and Button7 calls Button9, and each of them
    ''' reassigns it, so a caller can't rely on its value after such a call.
    ''' </summary>
    Public x As Integer
    ''' <summary>
    ''' One backup entry from the server reply. Each entry takes five consecutive lines in that
    ''' reply.
    ''' </summary>
    Structure structBackups
        Dim sDate As String
        Dim sTime As String
        Dim spath As String
        Dim sTag As String
        Dim sLastFileBlock As String
        ''' <summary>
        ''' Numeric form of sLastFileBlock. Val reads only the leading number and Int truncates it,
        ''' so "12abc" gives 12 and text with no number gives 0.
        ''' </summary>
        Dim iLastFileBlock As Integer
    End Structure
    ''' <summary>
    ''' Shared by directories and files. For an entry in sDirs, sDirOnly keeps the path as listed
    ''' and sLocalPath gets a trailing backslash. For an entry in sFiles, sDirOnly is the directory
    ''' and sLocalPath is the directory plus the entry name.
    ''' </summary>
    Structure structFile
        Dim sLocalPath As String
        Dim sDirOnly As Object
        Dim sZipName As String
        Dim iDirsLink As Integer
    End Structure
    ''' <summary>
    ''' These arrays start at the MAX constants and are grown with ReDim Preserve while being
    ''' filled.
    ''' </summary>
    Public sBackups(MAXBACKUPS) As structBackups
    Public sDirs(MAXDIRS) As structFile
    Public sFiles(MAXFILES) As structFile
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If iPic = 0 Then
            iPic = 1
        Else
            iPic = 0
        End If
        PictureBox1.Image = ImageList1.Images(iPic)
    End Sub
    ''' <summary>
    ''' Asks the server for the user's backup list. A request file holding the credentials is
    ''' uploaded, then the handler polls for a reply file named after the user and downloads it for
    ''' Button3 to parse.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ftp = New ChilkatFTP
        Me.TabControl1.SelectedTab = Me.TabPage2
        System.Windows.Forms.Application.DoEvents()
        iMaxFiles = MAXFILES
        iMaxDirs = MAXDIRS
        ftp.Hostname = "backup.example"
        ftp.Username = textUser.Text
        ftp.Password = textPass.Text
        ftp.Connect()
        ' IsConnected returns 0 when Connect failed.
        If ftp.IsConnected = 0 Then
            MsgBox("Cannot connect: " & ftp.LastErrorText)
            Exit Sub
        Else
            Label6.Visible = True
            System.Windows.Forms.Application.DoEvents()
            fileData = FreeFile()
            ' WriteLine puts each string in quotation marks, one value per line.
            FileOpen(fileData, DataDir & "restorereq.tmp", OpenMode.Output)
            WriteLine(fileData, textUser.Text)
            WriteLine(fileData, textPass.Text)
            FileClose(fileData)
            ftp.PutFile(DataDir & "restorereq.tmp", "restorereq")
            Call subSafeDelete(DataDir & "restorereq.tmp")
            ' Any stale local reply is removed first, so the Exists test below only passes for a
            ' file downloaded in this run.
            Call subSafeDelete(DataDir & textUser.Text & ".tmp")
            x = 0
            ' The loop tries GetFile until the file exists, with no delay between tries. The
            ' counter passes 40 only on the 41st failed check, so GetFile is attempted 40 times
            ' before giving up.
            Do Until System.IO.File.Exists(DataDir & textUser.Text & ".tmp")
                x = x + 1
                If x > 40 Then
                    MsgBox("Unable to retrieve information from server. Try back later.")
                    Exit Sub
                End If
                ftp.GetFile(textUser.Text & ".tmp", DataDir & textUser.Text & ".tmp")
            Loop
            ' The server copy of the reply is removed once it has been fetched.
            ftp.DeleteRemoteFile(textUser.Text & ".tmp")
            ftp.Disconnect()
            Label7.Visible = True
            Button3.Enabled = True
            System.Windows.Forms.Application.DoEvents()
        End If
    End Sub

    ''' <summary>
    ''' Reads the reply as records of five lines: date, time, path, tag and last block. ListBox1
    ''' gets one item per record in the same order, so list index i matches sBackups(i).
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.TabControl1.SelectedTab = Me.TabPage3
        System.Windows.Forms.Application.DoEvents()
        x = 0
        fileData = FreeFile()
        FileOpen(fileData, DataDir & textUser.Text & ".tmp", OpenMode.Input)
        Do Until EOF(fileData)
            ' The array grows when x passes its upper bound. For example, with a bound of 10 and x
            ' = 11, the bound becomes 41.
            If x > UBound(sBackups) Then ReDim Preserve sBackups(x + 30)
            sBackups(x).sDate = LineInput(fileData)
            sBackups(x).sTime = LineInput(fileData)
            sBackups(x).spath = LineInput(fileData)
            sBackups(x).sTag = LineInput(fileData)
            sBackups(x).sLastFileBlock = LineInput(fileData)
            sBackups(x).iLastFileBlock = Int(Val(sBackups(x).sLastFileBlock))

            ListBox1.Items.Add(sBackups(x).sDate & ", " & sBackups(x).sTime & ":  " & sBackups(x).sTag)
            x = x + 1
        Loop
        FileClose(fileData)
        Call subSafeDelete(DataDir & textUser.Text & ".tmp")

    End Sub

    ''' <summary>
    ''' Button5 needs a selected backup, so it is enabled only after a selection.
    ''' </summary>
    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        Button5.Enabled = True
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Me.Hide()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Hide()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Hide()
    End Sub
    ''' <summary>
    ''' Downloads dirtree.tmp for the chosen backup and parses it into sDirs and listDirs as pairs
    ''' of directory path and block name. For a whole-drive recovery it selects every directory and
    ''' goes straight on to Button7.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        ' Every element of delFiles is reset to its default before a new backup is loaded.
        Array.Clear(delFiles, 0, delFiles.Length)

        iBackup = ListBox1.SelectedIndex
        Label9.Text = "Loading directory tree information. Please wait..."
        listDirs.Enabled = False
        Button7.Enabled = False
        Button8.Enabled = False
        System.Windows.Forms.Application.DoEvents()
        Me.TabControl1.SelectedTab = Me.TabPage4
        System.Windows.Forms.Application.DoEvents()
        ftp = New ChilkatFTP
        ftp.Hostname = "backup.example"
        ftp.Username = textUser.Text
        ftp.Password = textPass.Text
        ftp.Connect()
        If ftp.IsConnected = 0 Then
            MsgBox("Cannot connect: " & ftp.LastErrorText)
            Exit Sub
        Else
            ' The result of GetFile isn't checked. The Exists test below is what detects a failed
            ' download.
            ftp.GetFile(sBackups(iBackup).spath & "/dirtree.tmp", DataDir & "tree.tmp")
            fileData = FreeFile()
            If Not System.IO.File.Exists(DataDir & "tree.tmp") Then
                MsgBox("Unable to download backup tree data. Please try again later. If this error continues, please contact support.")
                Exit Sub
            End If
            FileOpen(fileData, DataDir & "tree.tmp", OpenMode.Input)
            x = 0
            Do Until EOF(fileData)
                ' The array keeps 100 spare slots. With iMaxDirs = 1000, reaching x = 901 raises
                ' the bound to 1150.
                If x > iMaxDirs - 100 Then
                    iMaxDirs = iMaxDirs + 150
                    ReDim Preserve sDirs(iMaxDirs)
                End If
                ' Input reads one delimited field, which may be quoted. Each record is two fields:
                ' the directory path, then its block name.
                Input(fileData, sDirs(x).sLocalPath)
                sDirs(x).sDirOnly = sDirs(x).sLocalPath
                listDirs.Items.Add(sDirs(x).sLocalPath)
                ' A trailing backslash is needed because Button7 appends entry names directly to
                ' this path.
                If Strings.Right(sDirs(x).sLocalPath, 1) <> "\" Then
                    sDirs(x).sLocalPath = sDirs(x).sLocalPath & "\"
                End If
                Input(fileData, sDirs(x).sZipName)
                x = x + 1
            Loop
            FileClose(fileData)
            Call subSafeDelete(DataDir & "tree.tmp")
            If radioFiles.Checked = True Then
                Label9.Text = "Please select the directory where the file(s) you'd like to recover reside. Don't worry, you can always come back and select more if they're not all in the same directory."
            ElseIf RadioDirs.Checked = True Then
                Label9.Text = "Please select the directories you'd like to recover."
            ElseIf RadioDrive.Checked = True Then
                ' Selecting every directory lets Button7 download all blocks. The controls below
                ' are enabled only after that call returns.
                For x = 0 To listDirs.Items.Count - 1
                    listDirs.SetSelected(x, True)
                Next
                Call Button7_Click(Me, Nothing)
            End If
            listDirs.Enabled = True
            Button7.Enabled = True
            Button8.Enabled = True
            System.Windows.Forms.Application.DoEvents()
        End If
    End Sub

    ''' <summary>
    ''' For each selected directory this handler downloads the encrypted block, decrypts it, opens
    ''' it as a zip and lists its entries. x runs across all directories, so listFiles item i
    ''' matches sFiles(i), and Button9 relies on that. It reconnects the ftp object that Button5
    ''' created, so Button5 must have run first.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' Holds one enumerator per selected directory. Each is released once its entries are read.
        Dim records(100000) As MoleZip.IRecordsEnumerator
        Label10.Visible = True
        Me.TabControl1.SelectedTab = Me.TabPage5
        listFiles.Enabled = False
        checkOriginal.Enabled = False
        Button10.Enabled = False
        Button12.Enabled = False
        Button9.Enabled = False
        Button13.Enabled = False
        barProgress.Visible = True
        System.Windows.Forms.Application.DoEvents()
        listFiles.Items.Clear()
        ftp.Connect()
        x = 0
        barProgress.Value = 0
        barProgress.Maximum = listDirs.SelectedItems.Count
        Dim zipName, zipFile, sRemoteFile As String

        Dim zip As New MoleZip.ZipFileClass
        Dim y As Integer
        For y = 0 To listDirs.SelectedItems.Count - 1
            zipName = sDirs(listDirs.SelectedIndices(y)).sZipName
            ' The block name comes from the downloaded tree and is used to build local paths. It
            ' is rejected if it contains a character that isn't valid in a file name, such as a
            ' path separator, or if it is "." or "..".
            If Not funcIsPlainFileName(zipName) Then
                MsgBox("Could not download file. Please restart the program and try again later. If this continues to occur, contact support.")
                Exit Sub
            End If
            ' The remote block is the backup path, a slash, then the block name plus ".ENC".
            sRemoteFile = sBackups(iBackup).spath & "/" & zipName & ".ENC"
            ftp.GetFile(sRemoteFile, DataDir & zipName & ".ENC")
            barProgress.Value = y + 1
            System.Windows.Forms.Application.DoEvents()
            If Not System.IO.File.Exists(DataDir & zipName & ".ENC") Then
                MsgBox("Could not download file. Please restart the program and try again later. If this continues to occur, contact support.")
                Exit Sub
            End If
            zipFile = DataDir & zipName & ".ENC"
            Try
                ' Any exception thrown while decrypting is reported as a wrong password, and the
                ' wizard closes.
                crypt.DecryptFile(zipFile, encryptionPassword)
            Catch ex As Exception
                MsgBox("The wrong encryption password was supplied")
                Me.Hide()
                Exit Sub
            End Try
            ' Any earlier file at the plain name is removed before the move, because File.Move
            ' throws when the destination exists.
            If zipFile <> DataDir & zipName Then
                subSafeDelete(DataDir & zipName)
                System.IO.File.Move(zipFile, DataDir & zipName)
            End If
            ' The previous block is closed before the next one is opened. When y = 0, nothing has
            ' been opened yet.
            If y > 0 Then zip.Close()
            zip = New MoleZip.ZipFile
            zip.Open(DataDir & zipName, False)
            records(y) = zip.Enumerate
            Do
                ' The same growth scheme as in Button5: 100 spare slots, growing by 500.
                If x > iMaxFiles - 100 Then
                    iMaxFiles = iMaxFiles + 500
                    ReDim Preserve sFiles(iMaxFiles)
                End If
                System.Windows.Forms.Application.DoEvents()
                records(y).Next()
                ' Next is called before value is read. An empty value is taken as the end of the
                ' entries.
                If records(y).value = "" Then Exit Do 'Check if EOF
                ' The list item and sFiles(x) are filled together to keep their indices aligned.
                listFiles.Items.Add(sDirs(listDirs.SelectedIndices(y)).sLocalPath & records(y).value)
                sFiles(x).sDirOnly = sDirs(listDirs.SelectedIndices(y)).sLocalPath
                sFiles(x).sLocalPath = sDirs(listDirs.SelectedIndices(y)).sLocalPath & records(y).value
                sFiles(x).sZipName = sDirs(listDirs.SelectedIndices(y)).sZipName
                x = x + 1
            Loop
            records(y) = Nothing
        Next
        ' The decrypted blocks stay in DataDir, because Button9 reopens them by name.
        ftp.Disconnect()
        zip.Close()
        zip = Nothing
        Label10.Visible = False
        Me.TabControl1.SelectedTab = Me.TabPage5
        listFiles.Enabled = True
        checkOriginal.Enabled = True
        Button9.Enabled = True
        Button13.Enabled = True
        Button10.Enabled = True
        Button12.Enabled = True
        barProgress.Visible = False
        ' Whole-drive mode selects every file and goes straight to extraction.
        If RadioDrive.Checked = True Then
            For x = 0 To listFiles.Items.Count - 1
                listFiles.SetSelected(x, True)
            Next
            System.Windows.Forms.Application.DoEvents()
            Call Button9_Click(Me, Nothing)
        End If
    End Sub

    Private Sub recoverWindow_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Moving the tab strip above the form hides the tab headers, so the user can only move
        ' between pages with the buttons.
        TabControl1.Top = -25
        textUser.Text = username
        textPass.Text = password
    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        For x = 0 To listFiles.Items.Count - 1
            listFiles.SetSelected(x, True)
        Next
        Button9.Enabled = True
    End Sub

    Private Sub listFiles_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listFiles.SelectedIndexChanged
        If listFiles.SelectedItems.Count = 0 Then
            Button9.Enabled = False
        Else
            Button9.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Extracts the selected files. A block is reopened only when the block name changes, and the
    ''' block it replaces is closed and deleted from DataDir. The destination is either each file's
    ''' original directory or a single folder chosen once per run. An existing file is skipped,
    ''' renamed or overwritten according to the user's answer.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        'Unpack all selected files
        'Add a skip dialog window just in case
        Dim zip As MoleZip.ZipFile = New MoleZip.ZipFileClass
        Dim skip As New existDialog
        Dim sAnswer As String = ""
        Dim sZipName As String
        Dim sOpenZip As String = ""
        Dim sDir As String
        Dim sFileDest As String
        ' Clearing the path makes the folder dialog appear only once per run.
        dialogDirs.SelectedPath = "" 'Reset any previous path
        For x = 0 To listFiles.SelectedItems.Count - 1
            sZipName = sFiles(listFiles.SelectedIndices(x)).sZipName
            If checkOriginal.Checked = True Then
                sDir = sFiles(listFiles.SelectedIndices(x)).sDirOnly
            Else
                ' sDir is declared outside the loop, so the folder chosen for the first file is
                ' kept for all later files.
                If dialogDirs.SelectedPath = "" Then
                    dialogDirs.RootFolder = Environment.SpecialFolder.MyComputer
                    dialogDirs.Description = "Select the folder to recover to"
                    If dialogDirs.ShowDialog() <> DialogResult.OK Then Exit Sub
                    sDir = dialogDirs.SelectedPath & "\"
                End If
            End If
            sFileDest = sDir & funcStripPath(sFiles(listFiles.SelectedIndices(x)).sLocalPath)
            ' For the block sequence A, A, B: A is opened for the first file and reused for the
            ' second. At the third file A is closed, deleted and replaced by B. Button7 adds each
            ' block's entries next to each other, so the selected indices usually form such runs.
            If sZipName <> sOpenZip Then
                If sOpenZip <> "" Then
                    zip.Close()
                    zip = Nothing
                    subSafeDelete(DataDir & sOpenZip) 'Removes the previous block's decrypted zip, now closed
                End If
                zip = New MoleZip.ZipFileClass
                zip.Open(DataDir & sZipName, False)
                sOpenZip = sZipName
            End If
            ' sAnswer remembers any "ALL" reply, so the dialog isn't shown again for later
            ' conflicts.
            If System.IO.File.Exists(sFileDest) Then 'File already exists
                If sAnswer = "" Then 'If no answer has yet been given
                    skip.Tag = ""
                    skip.Label2.Text = sFileDest
                    ' The dialog reports its choice through Tag. An empty Tag means no choice was
                    ' made, so this file is skipped and the dialog reappears at the next conflict.
                    skip.ShowDialog()
                    Select Case skip.Tag
                        Case "SKIP"
                            'Do nothing at all - skip current file
                        Case ""
                            'Do nothing - the user has not yet selected anything yet
                        Case "SKIPALL"
                            'Do nothing at all - skip all subsequent files
                            sAnswer = "SKIPALL"
                        Case "RENAME"
                            ' A renamed copy is extracted alongside the existing file, with
                            ' ".recovered" appended to the name.
                            Call subUnpack(sDir, sFileDest, sFileDest & ".recovered", zip)
                        Case "RENAMEALL"
                            sAnswer = "RENAMEALL"
                            Call subUnpack(sDir, sFileDest, sFileDest & ".recovered", zip)
                        Case "OVERWRITE"
                            ' The existing file is kept with ".old" appended. Any earlier .old is
                            ' deleted first so the move can succeed.
                            subSafeDelete(sFileDest & ".old")
                            System.IO.File.Move(sFileDest, sFileDest & ".old")
                            Call subUnpack(sDir, sFileDest, sFileDest, zip)
                        Case "OVERWRITEALL"
                            sAnswer = "OVERWRITEALL"
                            subSafeDelete(sFileDest & ".old")
                            System.IO.File.Move(sFileDest, sFileDest & ".old")
                            Call subUnpack(sDir, sFileDest, sFileDest, zip)
                    End Select
                Else
                    Select Case sAnswer
                        Case "SKIPALL"
                            'Do nothing at all - skip current file
                        Case "RENAMEALL"
                            Call subUnpack(sDir, sFileDest, sFileDest & ".recovered", zip)
                        Case "OVERWRITEALL"
                            subSafeDelete(sFileDest & ".old")
                            System.IO.File.Move(sFileDest, sFileDest & ".old")
                            Call subUnpack(sDir, sFileDest, sFileDest, zip)
                    End Select
                End If
            Else
                Call subUnpack(sDir, sFileDest, sFileDest, zip)
            End If
        Next
        ' Closes and deletes the block still open when the loop ends.
        If sOpenZip <> "" Then
            zip.Close()
            subSafeDelete(DataDir & sOpenZip)
        End If
        Select Case MsgBox("The selected files were recovered. Would you like to recover more files?", MsgBoxStyle.YesNo, "GallaFen Recovery Wizard")
            Case MsgBoxResult.Yes
                ' The blocks have been deleted by now, so Button7 downloads them again if more
                ' files are wanted.
                Call Button12_Click(Me, Nothing) 'Back to the folders: the blocks recovered from are deleted
            Case MsgBoxResult.No
                Me.Hide()
        End Select
    End Sub
    ''' <summary>
    ''' Checks the name before it becomes part of a local path. On Windows, the invalid file name
    ''' characters include both slashes.
    ''' </summary>
    Private Function funcIsPlainFileName(ByVal sName As String) As Boolean
        If sName Is Nothing OrElse sName = "" OrElse sName = "." OrElse sName = ".." Then Return False
        Return sName.IndexOfAny(Path.GetInvalidFileNameChars()) < 0
    End Function
    ''' <summary>
    ''' Reduces sFile to the part after its last backslash and extracts the zip entry of that name
    ''' to sDest. For example, "C:\Docs\a.txt" becomes "Docs\a.txt" and then "a.txt". sDir is
    ''' created first if it doesn't exist.
    ''' </summary>
    Private Sub subUnpack(ByVal sDir As String, ByVal sFile As String, ByVal sDest As String, ByVal zip As MoleZip.ZipFile)
        'Grab local filename
        Dim sPath As String = sFile
        Do Until InStr(sPath, "\") = 0
            sPath = Strings.Right(sPath, Len(sPath) - InStr(sPath, "\"))
        Loop
        ' An empty sDir skips directory creation.
        If Not IO.Directory.Exists(sDir) And sDir <> "" Then
            IO.Directory.CreateDirectory(sDir)
        End If

        Try
            zip.Extract(sPath, sDest)
        Catch ex As Exception
            ' The failure is reported and the routine returns. The caller's loop then carries on
            ' with the next file.
            MsgBox("Error: Could not extract " & sPath & " to " & sDest & vbCr & "The following error occurred: " & ex.ToString, MsgBoxStyle.Exclamation, "Error")
            Exit Sub
        End Try
    End Sub

    Private Sub TabPage2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage2.Click

    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Returns to the directory page. Button7 will rebuild the file list there.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        listFiles.Items.Clear()
        Me.TabControl1.SelectedTab = Me.TabPage4
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        ' Deletes the tree download and closes the wizard.
        Call subSafeDelete(DataDir & "tree.tmp")
        Me.Hide()
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        ' Deletes the tree download and closes the wizard.
        Call subSafeDelete(DataDir & "tree.tmp")
        Me.Hide()
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        ' Selects every directory in the list.
        For x = 0 To listDirs.Items.Count - 1
            listDirs.SetSelected(x, True)
        Next
        Button9.Enabled = True
    End Sub

    Private Sub TabPage3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage3.Click

    End Sub

End Class
