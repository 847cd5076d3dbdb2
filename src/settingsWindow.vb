Imports Microsoft.Win32
Imports System.IO
Imports System.Configuration.Install
Imports Microsoft.VisualBasic.Compatibility.VB6

Public Class settingsWindow
    ''' <summary>
    ''' Set to True only while CheckNodes changes a child's check state, so treeDirs_AfterCheck
    ''' ignores that change instead of starting its own cascade for each child.
    ''' </summary>
    Public bIgnore As Boolean

    ''' <summary>
    ''' Only builds the designer-defined controls; the drive list, tree, saved selections and
    ''' registry settings are all loaded later in settingsWindow_Load.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Button2 opens the encryption password fields, so it is only usable while encryption is on;
    ''' the warning appears every time the box is unchecked, including when Load sets it from a
    ''' stored False.
    ''' </summary>
    Sub checkEnableEncryption_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkEnableEncryption.CheckedChanged
        If Me.checkEnableEncryption.Checked = False Then
            Me.Button2.Enabled = False
            MsgBox("It is highly recommended you use encryption. With the encryption turned off, it may be possible for your information to be viewed by a third party as it is in transit to the GallaFen server.")
        Else
            Me.Button2.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Builds the drive list and folder tree, restores the backup selection from directory.dat,
    ''' then restores options and credentials from the registry. boolBackupDirsChanged starts False
    ''' so that Button6_Click rewrites directory.dat only after a radio click or a list edit.
    ''' </summary>
    Sub settingsWindow_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Node As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode()
        boolBackupDirsChanged = False
        Dim i As Integer
        ' DriveListBox1 serves only as a source of drive entries; any entry whose first two
        ' characters are "a:" is left out of listDrives.
        For i = 0 To DriveListBox1.Items.Count - 1
            If Microsoft.VisualBasic.Left(DriveListBox1.Items(i), 2) <> "a:" Then
                listDrives.Items.Add(DriveListBox1.Items(i).ToString)
            End If
        Next
        Try
            ' Each drive becomes a root node named by its first two characters, e.g. "c:". The
            ' empty child makes the node show a +, and treeDirs_BeforeExpand replaces it with real
            ' folders on first expansion.
            For i = 0 To listDrives.Items.Count - 1
                Node = New System.Windows.Forms.TreeNode()
                Node.ImageIndex = 0
                Node.SelectedImageIndex = 0
                Node.Text = Microsoft.VisualBasic.Left(listDrives.Items.Item(i), 2)
                Node.Nodes.Add("")
                treeDirs.Nodes.Add(Node)
            Next
        Catch errCreateNode As Exception
            ' End stops the whole application, not just this window.
            MsgBox("Cannot create initial node(s):" + errCreateNode.ToString)
            End
        End Try

        ' Expanding the first root raises treeDirs_BeforeExpand, which loads that drive's
        ' top-level folders at once.
        treeDirs.Nodes.Item(0).Expand()
        ' Tag "setup" marks the first-run flow: the save buttons stay disabled until the user
        ' selects a tree node or list entry, which re-enables them in treeDirs_AfterSelect or
        ' listSelected_SelectedIndexChanged.
        If Me.Tag = "setup" Then
            Me.Panel1.Visible = True
            Me.Button6.Enabled = False
            Me.Button10.Enabled = False
            Me.TabControl1.SelectedTab = Me.TabPage2
        End If
        ' directory.dat is written by Button6_Click: a first field of "ALL" or "SOME", then one
        ' field per drive prefix or folder path. Input reads back the quoted fields that WriteLine
        ' produced, without their quotes.
        Dim FileNum As Integer
        Dim loadLine As String
        Try
            ' Get the next free file number.
            FileNum = FreeFile()
            ' Open the file.
            FileOpen(FileNum, DataDir & "directory.dat", OpenMode.Input)

            ' Read a line from the file into a variable.
            Input(FileNum, loadLine)

            ' In SOME mode every later field is a folder path, such as "c:\Data\", added to
            ' listSelected as it stands. Any other first field, ALL included, is read as a list of
            ' drive prefixes.
            If loadLine = "SOME" Then
                radioSomeData.Checked = True
                radioAllData.Checked = False
                While Not EOF(FileNum)
                    Input(FileNum, loadLine)
                    listSelected.Items.Add(loadLine)
                End While
            Else
                radioSomeData.Checked = False
                radioAllData.Checked = True
                While Not EOF(FileNum)
                    Input(FileNum, loadLine)
                    For i = 0 To listDrives.Items.Count - 1
                        ' A stored "c:" checks every drive entry whose first two characters are
                        ' "c:"; fields matching no drive are ignored.
                        If Microsoft.VisualBasic.Left(listDrives.Items.Item(i).ToString, 2) = loadLine Then
                            listDrives.SetItemChecked(i, True)
                        End If
                    Next
                End While
            End If
            ' Close the file.
            FileClose(FileNum)
        Catch
            ' A missing or unreadable file falls back to folder-selection mode with nothing
            ' selected; the radio change also sets which controls are enabled through
            ' radioAllData_CheckedChanged.
            radioSomeData.Checked = True
            radioAllData.Checked = False
        End Try
        ' Close the file.
        FileClose(FileNum)

        ' Make sure the user hasn't already logged in and saved their
        ' username and password. If they have, there's no reason to null
        ' the old values out.
        Dim oRegKey As Microsoft.Win32.RegistryKey
        ' The key is opened writable; when it does not exist it is created, so the later GetValue
        ' calls and Button6_Click's OpenSubKey have a key to work with.
        oRegKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\GallaFen\\GallaFenApp\\Settings", True)
        If oRegKey Is Nothing Then
            oRegKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\\GallaFen\\GallaFenApp\\Settings")
            checkEnableEncryption.Checked = True
            checkExcludeTMP.Checked = True
            checkExcludeWordTemp.Checked = True
            checkExcludeWindowsDir.Checked = False
        End If
        ' GetValue returns the given default for a missing value, so a new key yields encryption
        ' on, TMP and Word temp files excluded and the Windows folder included. Stored booleans
        ' come back as strings such as "True" and are converted when assigned to Checked.
        checkEnableEncryption.Checked = oRegKey.GetValue("enableEncryption", True)
        checkExcludeTMP.Checked = oRegKey.GetValue("excludeTMP", True)
        checkExcludeWordTemp.Checked = oRegKey.GetValue("excludeWordTemp", True)
        checkExcludeWindowsDir.Checked = oRegKey.GetValue("excludeWindowsDir", False)

        'load up registry settings
        Dim temp As String
        ' The user and password boxes are only overwritten when a non-empty value is stored, so an
        ' empty value leaves them as designed.
        temp = oRegKey.GetValue("serverUser", "")
        If temp <> "" Then
            textUser.Text = temp
        End If

        ' Both stored passwords pass through SimpleCrypt on reading, the same function
        ' Button6_Click applies before writing them.
        temp = SimpleCrypt(oRegKey.GetValue("serverPass", ""))
        If temp <> "" Then
            textPass.Text = temp
        End If

        ' encryptionPassword is shared outside this form; Button2, Button3 and Button5 read and
        ' change it, and Button6_Click stores it.
        encryptionPassword = SimpleCrypt(oRegKey.GetValue("encryptionPass", ""))
        oRegKey.Close()
        ' Adding a folder stays disabled until a tree node is clicked or selected.
        Button1.Enabled = False
    End Sub
    ''' <summary>
    ''' Cascades a user's check or uncheck down the folder tree.
    ''' </summary>
    Public Sub treeDirs_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treeDirs.AfterCheck
        If Not (bIgnore) Then
            CheckNodes(treeDirs, e.Node, e.Node.Checked)
        End If
    End Sub
    ''' <summary>
    ''' Sets each direct child, then lets CheckSubNodes set the grandchildren. A grandchild set
    ''' there raises AfterCheck while bIgnore is False, so the cascade continues one level deeper
    ''' each time. A node with a single child, such as an unexpanded one holding only the empty
    ''' placeholder, is left alone.
    ''' </summary>
    Public Sub CheckNodes(ByVal MyTreeView As TreeView, ByVal Node As TreeNode, ByVal bChecked As Boolean)
        If Node Is Nothing Then Exit Sub

        Dim i As Integer
        ' Get a list of this node's subnodes

        If Node.Nodes.Count > 1 Then
            For i = 0 To Node.Nodes.Count - 1
                bIgnore = True
                Node.Nodes(i).Checked = bChecked
                bIgnore = False
                CheckSubNodes(MyTreeView, Node.Nodes(i), bChecked)
            Next i
        End If
    End Sub
    ''' <summary>
    ''' Folders are loaded lazily: nodes with image 2 are never filled. On the first expansion only
    ''' the lone empty placeholder is present; later expansions find real children and skip straight
    ''' to the image change.
    ''' </summary>
    Public Sub treeDirs_BeforeExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles treeDirs.BeforeExpand
        ' Get the subfolders for e.Node, which is about to be expanded.

        If e.Node.ImageIndex = 2 Then Exit Sub
        Try
            ' If this node has only one child, and the child is "",
            ' remove it and find the node's children.
            If e.Node.GetNodeCount(False) = 1 And e.Node.Nodes.Item(0).Text = "" Then
                e.Node.Nodes.Item(0).Remove()
                subEnumerateChildren(e.Node)
            End If
        Catch err As Exception
            ' The node still expands with whatever children it had; the error only produces a
            ' message.
            MsgBox("Unable to expand " & e.Node.FullPath & ":" & err.ToString)
        End Try

        ' If the expanded node has children, change the image.
        If e.Node.GetNodeCount(False) > 0 Then
            ' Image 1 is used for an open folder with children; treeDirs_BeforeCollapse switches
            ' back to image 0.
            e.Node.ImageIndex = 1
            e.Node.SelectedImageIndex = 1
        End If
    End Sub
    ''' <summary>
    ''' FullPath joins node texts with the tree's separator, e.g. root "c:" and child "Windows" give
    ''' "c:\Windows". The trailing "\" turns a drive root "c:" into "c:\", so the drive's root
    ''' folder is listed rather than its current folder.
    ''' </summary>
    Sub subEnumerateChildren(ByVal oParent As TreeNode)
        ' Fill oParent with its subfolders.
        Dim ChildDirs As New System.IO.DirectoryInfo(oParent.FullPath & "\")
        Dim parentDir As System.IO.DirectoryInfo
        Dim Node As TreeNode
        Try
            For Each parentDir In ChildDirs.GetDirectories
                Node = New TreeNode
                Node.Text = parentDir.Name
                Node.ImageIndex = 0
                Node.SelectedImageIndex = 0
                oParent.Nodes.Add(Node)
                ' Add a "dummy" child so the image will show a +.
                Node.Nodes.Add("")
            Next
        Catch err As Exception
            ' Folders added before the failure, such as an access-denied error, stay in the tree.
            MsgBox("Cannot list folders of " & oParent.FullPath & ":" & err.ToString)
        End Try
    End Sub
    Public Sub treeDirs_BeforeCollapse(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles treeDirs.BeforeCollapse
        ' Display a closed folder when a node is collapsed.
        e.Node.ImageIndex = 0
        e.Node.SelectedImageIndex = 0
    End Sub
    ''' <summary>
    ''' Adds the selected folder to listSelected with a trailing backslash. The changed flag is set
    ''' before any check, so even a rejected add makes Button6_Click rewrite directory.dat.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        boolBackupDirsChanged = True

        If treeDirs.SelectedNode Is Nothing Then Exit Sub

        ' Paths of length 2 are drive roots such as "c:", which cannot be added as folders.
        If Len(treeDirs.SelectedNode.FullPath) > 2 Then
            If Not (listSelected.Items.Contains(treeDirs.SelectedNode.FullPath)) Then
                Dim x As Integer
                For x = 0 To listSelected.Items.Count - 1
                    ' Rejects folders already covered by a listed entry. E.g. with "c:\Data\"
                    ' listed, selecting c:\Data\Old gives "c:\Data\Old\", whose first 8 characters
                    ' equal "c:\Data\". Selecting c:\Data itself also matches here, because the
                    ' Contains check above compares without the trailing backslash.
                    If Microsoft.VisualBasic.Left(treeDirs.SelectedNode.FullPath & "\", Len(listSelected.Items.Item(x))) = listSelected.Items.Item(x) Then
                        MsgBox("You have already added " & listSelected.Items.Item(x) & ", when you did that, it automatically added " & treeDirs.SelectedNode.FullPath & "\ also.", MsgBoxStyle.Information, "GallaFen")
                        Exit Sub
                    End If
                Next
                listSelected.Items.Add(treeDirs.SelectedNode.FullPath & "\")
            End If
        End If
    End Sub
    Public Sub CheckSubNodes(ByVal MyTreeView As TreeView, ByVal Node As TreeNode, ByVal bChecked As Boolean)
        ' ExpandAll raises BeforeExpand for every level below, so the whole folder subtree under
        ' Node is read from disk before the direct children are set.
        Node.ExpandAll()
        If Node.GetNodeCount(True) > 0 Then
            For Each SubNode As TreeNode In Node.Nodes
                SubNode.Checked = bChecked
            Next
        End If
    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        boolBackupDirsChanged = True
        Dim x As Integer
        ' Each removal shrinks SelectedItems, so item 0 is removed once per originally selected
        ' entry.
        For x = 0 To listSelected.SelectedItems.Count - 1
            listSelected.Items.Remove(listSelected.SelectedItems.Item(0))
        Next
    End Sub

    ''' <summary>
    ''' All-data mode uses the drive checklist; folder mode uses the tree, the folder list and the
    ''' add/remove buttons. Because the two radios are grouped, this also runs when radioSomeData
    ''' changes.
    ''' </summary>
    Private Sub radioAllData_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioAllData.CheckedChanged
        If Me.Tag = "setup" Then
            Me.Button8.Enabled = True
        End If

        If radioAllData.Checked = True Then
            Me.treeDirs.Enabled = False
            Me.listDrives.Enabled = True
            Me.listSelected.Enabled = False
            Me.Button1.Enabled = False
            Me.Button4.Enabled = False
        Else
            Me.treeDirs.Enabled = True
            Me.listDrives.Enabled = False
            Me.listSelected.Enabled = True
            Me.Button1.Enabled = True
            Me.Button4.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Saves everything: when the backup selection changed it rewrites directory.dat and rebuilds
    ''' treetemp through FILLTreeV2 with a wait window, then always writes the registry settings and
    ''' copies the credentials out before closing or moving on.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        If boolBackupDirsChanged = True Then
            subUpdateWindow("Please wait while we update your settings")
            Me.Button6.Enabled = False
            Me.Button10.Enabled = False
            Dim FileNum As Integer
            ' Holds a copy of listSelected filled while the file is written; the loop on the SOME
            ' branch stops at the first empty slot, indexes 0 to 4000.
            Dim storeArray(4000) As String
            Try
                FileNum = FreeFile()
                FileOpen(FileNum, DataDir & "directory.dat", OpenMode.Output)
                If radioAllData.Checked = True Then
                    ' WriteLine writes each string quoted, in the form settingsWindow_Load reads
                    ' back with Input.
                    WriteLine(FileNum, "ALL")
                    Dim i As Integer
                    For i = 0 To listDrives.CheckedItems.Count - 1
                        WriteLine(FileNum, Microsoft.VisualBasic.Left(CStr(listDrives.CheckedItems(i)), 2))
                    Next
                Else
                    WriteLine(FileNum, "SOME")
                    Dim i As Integer
                    For i = 0 To listSelected.Items.Count - 1
                        WriteLine(FileNum, listSelected.Items.Item(i))
                        storeArray(i) = listSelected.Items.Item(i)
                    Next

                End If

                FileClose(FileNum)
            Catch err As Exception
                FileClose(FileNum)
                MsgBox("Warning: Could not write configuration file!" & Chr(13) & err.ToString, MsgBoxStyle.Critical, "GallaFen Critical")
            End Try
            ' Both counters are cleared before the FILLTreeV2 calls, so the runningsize and
            ' runningfiles values saved below are whatever they hold after those calls.
            lRunningSize = 0
            lRunningFiles = 0
            Dim rootNode As System.Windows.Forms.TreeNode
            If radioAllData.Checked = True Then
                Dim i As Integer
                For i = 0 To listDrives.CheckedItems.Count - 1
                    ' Drive roots are passed with a trailing backslash, e.g. "c:\", matching the
                    ' form of the folder entries on the SOME branch.
                    rootNode = New System.Windows.Forms.TreeNode(Microsoft.VisualBasic.Left(CStr(listDrives.CheckedItems(i)), 2) & "\")
                    treetemp.Nodes.Add(rootNode)
                    FILLTreeV2(Microsoft.VisualBasic.Left(CStr(listDrives.CheckedItems(i)), 2) & "\")
                Next
            Else
                Dim i As Integer
                While storeArray(i) <> ""
                    rootNode = New System.Windows.Forms.TreeNode(storeArray(i))
                    treetemp.Nodes.Add(rootNode)
                    FILLTreeV2(storeArray(i))
                    i = i + 1
                End While
            End If
            subUpdateWindow("CLOSE")
        End If

        Dim oRegKey As Microsoft.Win32.RegistryKey
        ' Relies on settingsWindow_Load having created the Settings key.
        oRegKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\GallaFen\\GallaFenApp\\Settings", True)
        oRegKey.SetValue("enableEncryption", checkEnableEncryption.Checked)
        oRegKey.SetValue("excludeTMP", checkExcludeTMP.Checked)
        oRegKey.SetValue("excludeWordTemp", checkExcludeWordTemp.Checked)
        oRegKey.SetValue("excludeWindowsDir", checkExcludeWindowsDir.Checked)
        oRegKey.SetValue("serverUser", textUser.Text)
        ' Passwords are passed through SimpleCrypt before storing, matching the reads in
        ' settingsWindow_Load.
        oRegKey.SetValue("serverPass", SimpleCrypt(textPass.Text))
        oRegKey.SetValue("encryptionPass", SimpleCrypt(encryptionPassword))
        oRegKey.SetValue("runningsize", lRunningSize)
        oRegKey.SetValue("runningfiles", lRunningFiles)
        oRegKey.Close()

        username = textUser.Text
        password = textPass.Text
        ' An empty Tag means ordinary settings use; there checkPermissions returning "SIZE" keeps
        ' the window open instead of hiding it.
        If Me.Tag = "" Then
            If checkPermissions(False) = "SIZE" Then Exit Sub
        End If
        ' In setup the scheduler opens next, modally and with the same tag, so the first-run flow
        ' continues there.
        If Me.Tag = "setup" Then
            Dim fschedulerWindow As New schedulerWindow
            fschedulerWindow.Tag = "setup"
            Me.Hide()
            fschedulerWindow.ShowDialog()
        Else
            Me.Hide()
        End If
    End Sub
    Private Sub treeDirs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles treeDirs.Click
        Me.Button1.Enabled = True
    End Sub

    ''' <summary>
    ''' With no encryption password yet, only the new and confirm fields appear; otherwise the old
    ''' password must be verified first through Button3.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If encryptionPassword = "" Then
            Me.textNew.Show()
            Me.textConfirm.Show()
            Me.Label11.Show()
            Me.Label10.Show()
            Me.Label12.Show()
            Me.Button5.Show()
        Else
            Me.textOld.Show()
            Me.Label9.Show()
            Me.Button3.Show()
        End If
    End Sub
    Private Sub textOld_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles textOld.TextChanged
    End Sub
    Private Sub textConfirm_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles textConfirm.TextChanged
    End Sub
    Private Sub textOld_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles textOld.LostFocus
        textOld_TextChanged(Me, New System.EventArgs)
    End Sub
    Private Sub textConfirm_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles textConfirm.LostFocus
        textConfirm_TextChanged(Me, New System.EventArgs)
    End Sub


    Private Sub textNew_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles textNew.TextChanged
    End Sub

    ''' <summary>
    ''' On a match the old field is locked and the new/confirm fields plus Button5 replace Button3;
    ''' on a mismatch nothing changes but the message.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If textOld.Text = encryptionPassword Then
            Me.textNew.Show()
            Me.textOld.Enabled = False
            Me.Label10.Show()
            Me.Label12.Show()

            Me.Label11.Show()
            Me.textConfirm.Show()
            Me.Button3.Hide()
            Me.Button5.Show()
        Else
            MsgBox("The password you have entered is incorrect. Please try again", MsgBoxStyle.Exclamation, "GallaFen Encryption Engine Error")
        End If

    End Sub

    ''' <summary>
    ''' The new password must match its confirmation and be at least 5 characters; e.g. "abcd" is
    ''' rejected and both boxes cleared, while a mismatch keeps the typed text. The change lives
    ''' only in encryptionPassword until Button6_Click stores it.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If Me.textNew.Text = Me.textConfirm.Text Then
            If Len(textNew.Text) < 5 Then
                MsgBox("Password must be at least 5 characters", MsgBoxStyle.Exclamation, "GallaFen Encryption Engine")
                Me.textNew.Text = ""
                Me.textConfirm.Text = ""
            Else
                encryptionPassword = textNew.Text
                MsgBox("Password Changed", MsgBoxStyle.Information, "GallaFen Encryption Engine")
                Me.Button5.Visible = False
                Me.textConfirm.Hide()
                Me.textNew.Hide()
                Me.textOld.Hide()
                Me.Label9.Hide()
                Me.Label10.Hide()
                Me.Label11.Hide()
                Me.Label12.Hide()
                Me.textOld.Enabled = True
                Me.Button7.Enabled = True
            End If
        Else
            MsgBox("Passwords don't match!", MsgBoxStyle.Exclamation, "GallaFen Encryption Engine")
        End If
    End Sub

    ''' <summary>
    ''' Selecting a node also hides Panel3 and re-enables the save buttons disabled during setup.
    ''' </summary>
    Private Sub treeDirs_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treeDirs.AfterSelect
        Me.Panel3.Visible = False
        Me.Button1.Enabled = True
        Me.Button6.Enabled = True
        Me.Button10.Enabled = True
    End Sub

    Private Sub listSelected_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listSelected.SelectedIndexChanged
        Me.Panel3.Visible = False
        Me.Button4.Enabled = True
        Me.Button6.Enabled = True
        Me.Button10.Enabled = True
    End Sub
    ''' <summary>
    ''' Shows Panel2 over the backup tab with the tree disabled; Button8 dismisses it.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Me.TabControl1.SelectedTab = Me.TabPage1
        Me.treeDirs.Enabled = False
        Me.Panel2.Show()
    End Sub
    ''' <summary>
    ''' The tree is re-enabled only in folder mode, matching radioAllData_CheckedChanged.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Me.Panel2.Visible = False
        If radioAllData.Checked = False Then
            Me.treeDirs.Enabled = True
        End If
        Me.Button8.Enabled = True
        Me.Panel3.Show()
    End Sub

    Private Sub radioSomeData_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioSomeData.CheckedChanged
    End Sub
    Private Sub Label15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label15.Click
        Me.Panel3.Hide()
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Panel3.Hide()
    End Sub

    Private Sub Panel3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel3.Click
        Me.Panel3.Hide()
    End Sub

    ''' <summary>
    ''' Click rather than CheckedChanged marks the selection as changed, so radio changes made in
    ''' code during Load do not trigger a rewrite, while any user click, even on the already-chosen
    ''' option, does.
    ''' </summary>
    Private Sub radioAllData_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles radioAllData.Click
        boolBackupDirsChanged = True
    End Sub

    Private Sub radioSomeData_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles radioSomeData.Click
        boolBackupDirsChanged = True
    End Sub
End Class
