<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class settingsWindow
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents listDrives As System.Windows.Forms.CheckedListBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Public WithEvents treeDirs As System.Windows.Forms.TreeView
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents listSelected As System.Windows.Forms.ListBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents DriveListBox1 As Microsoft.VisualBasic.Compatibility.VB6.DriveListBox
    Friend WithEvents radioAllData As System.Windows.Forms.RadioButton
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents radioSomeData As System.Windows.Forms.RadioButton
    Friend WithEvents checkEnableEncryption As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents checkExcludeTMP As System.Windows.Forms.CheckBox
    Friend WithEvents checkExcludeWordTemp As System.Windows.Forms.CheckBox
    Friend WithEvents checkExcludeWindowsDir As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents textUser As System.Windows.Forms.TextBox
    Friend WithEvents textPass As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents textOld As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents textNew As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents textConfirm As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Button10 As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(settingsWindow))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Button9 = New System.Windows.Forms.Button
        Me.Label15 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Button8 = New System.Windows.Forms.Button
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.radioSomeData = New System.Windows.Forms.RadioButton
        Me.radioAllData = New System.Windows.Forms.RadioButton
        Me.DriveListBox1 = New Microsoft.VisualBasic.Compatibility.VB6.DriveListBox
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.listSelected = New System.Windows.Forms.ListBox
        Me.listDrives = New System.Windows.Forms.CheckedListBox
        Me.treeDirs = New System.Windows.Forms.TreeView
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Label3 = New System.Windows.Forms.Label
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.checkExcludeWindowsDir = New System.Windows.Forms.CheckBox
        Me.checkExcludeWordTemp = New System.Windows.Forms.CheckBox
        Me.checkExcludeTMP = New System.Windows.Forms.CheckBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Button7 = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Label12 = New System.Windows.Forms.Label
        Me.textConfirm = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.textNew = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.textOld = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.checkEnableEncryption = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.textPass = New System.Windows.Forms.TextBox
        Me.textUser = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Button6 = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button10 = New System.Windows.Forms.Button
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(528, 520)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Panel3)
        Me.TabPage1.Controls.Add(Me.Panel2)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.radioSomeData)
        Me.TabPage1.Controls.Add(Me.radioAllData)
        Me.TabPage1.Controls.Add(Me.DriveListBox1)
        Me.TabPage1.Controls.Add(Me.Button4)
        Me.TabPage1.Controls.Add(Me.Button1)
        Me.TabPage1.Controls.Add(Me.listSelected)
        Me.TabPage1.Controls.Add(Me.listDrives)
        Me.TabPage1.Controls.Add(Me.treeDirs)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(520, 494)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "General"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Panel3.Controls.Add(Me.Button9)
        Me.Panel3.Controls.Add(Me.Label15)
        Me.Panel3.Location = New System.Drawing.Point(136, 240)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(208, 120)
        Me.Panel3.TabIndex = 16
        Me.Panel3.Visible = False
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Button9.Enabled = False
        Me.Button9.Location = New System.Drawing.Point(128, 88)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(64, 24)
        Me.Button9.TabIndex = 2
        Me.Button9.Text = "Next"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(8, 8)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(192, 88)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Now click each folder you would like GallaFen to backup. To add a folder, click t" & _
            "he name of the folder, then click Add. When you are done. When you are finished," & _
            " click OK at the bottom of this window."
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Panel2.Controls.Add(Me.Button8)
        Me.Panel2.Controls.Add(Me.PictureBox2)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Location = New System.Drawing.Point(280, 8)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(208, 120)
        Me.Panel2.TabIndex = 15
        Me.Panel2.Visible = False
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Button8.Enabled = False
        Me.Button8.Location = New System.Drawing.Point(128, 88)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(64, 24)
        Me.Button8.TabIndex = 2
        Me.Button8.Text = "Next"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(8, 56)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(40, 24)
        Me.PictureBox2.TabIndex = 1
        Me.PictureBox2.TabStop = False
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(8, 8)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(192, 88)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "First select whether you'd like to back up your entire harddrive, or just certain " & _
            "files."
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(104, 304)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(400, 26)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "Note: When you add a folder, all subfolders inside that folder are automatically " & _
            "added, you do not need to add those individually."
        '
        'radioSomeData
        '
        Me.radioSomeData.Location = New System.Drawing.Point(16, 48)
        Me.radioSomeData.Name = "radioSomeData"
        Me.radioSomeData.Size = New System.Drawing.Size(300, 24)
        Me.radioSomeData.TabIndex = 9
        Me.radioSomeData.Text = "Pick which folders to back up (recommended)"
        '
        'radioAllData
        '
        Me.radioAllData.Checked = True
        Me.radioAllData.Location = New System.Drawing.Point(16, 24)
        Me.radioAllData.Name = "radioAllData"
        Me.radioAllData.Size = New System.Drawing.Size(300, 24)
        Me.radioAllData.TabIndex = 8
        Me.radioAllData.TabStop = True
        Me.radioAllData.Text = "Backup all data on selected drives"
        '
        'DriveListBox1
        '
        Me.DriveListBox1.Location = New System.Drawing.Point(416, 456)
        Me.DriveListBox1.Name = "DriveListBox1"
        Me.DriveListBox1.Size = New System.Drawing.Size(121, 21)
        Me.DriveListBox1.TabIndex = 7
        Me.DriveListBox1.Visible = False
        '
        'Button4
        '
        Me.Button4.Enabled = False
        Me.Button4.Location = New System.Drawing.Point(16, 464)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(72, 24)
        Me.Button4.TabIndex = 6
        Me.Button4.Text = "&Remove"
        '
        'Button1
        '
        Me.Button1.Enabled = False
        Me.Button1.Location = New System.Drawing.Point(16, 304)
        Me.Button1.Name = "Button1"
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "&Add"
        '
        'listSelected
        '
        Me.listSelected.AllowDrop = True
        Me.listSelected.HorizontalScrollbar = True
        Me.listSelected.Location = New System.Drawing.Point(16, 336)
        Me.listSelected.Name = "listSelected"
        Me.listSelected.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.listSelected.Size = New System.Drawing.Size(488, 121)
        Me.listSelected.Sorted = True
        Me.listSelected.TabIndex = 4
        '
        'listDrives
        '
        Me.listDrives.Location = New System.Drawing.Point(16, 80)
        Me.listDrives.Name = "listDrives"
        Me.listDrives.Size = New System.Drawing.Size(488, 34)
        Me.listDrives.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.listDrives, "Check the drives you'd like to back up")
        '
        'treeDirs
        '
        Me.treeDirs.AllowDrop = True
        Me.treeDirs.FullRowSelect = True
        Me.treeDirs.HideSelection = False
        Me.treeDirs.HotTracking = True
        Me.treeDirs.ImageList = Me.ImageList1
        Me.treeDirs.Location = New System.Drawing.Point(16, 120)
        Me.treeDirs.Name = "treeDirs"
        Me.treeDirs.Size = New System.Drawing.Size(488, 176)
        Me.treeDirs.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.treeDirs, "Select the folders you'd like to back up. Selecting a folder automatically select" & _
                "s all folders inside it")
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(300, 23)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Loading directory structure... Please wait..."
        Me.Label3.Visible = False
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.checkExcludeWindowsDir)
        Me.TabPage4.Controls.Add(Me.checkExcludeWordTemp)
        Me.TabPage4.Controls.Add(Me.checkExcludeTMP)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(520, 494)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Exclusions"
        '
        'checkExcludeWindowsDir
        '
        Me.checkExcludeWindowsDir.Location = New System.Drawing.Point(32, 125)
        Me.checkExcludeWindowsDir.Name = "checkExcludeWindowsDir"
        Me.checkExcludeWindowsDir.Size = New System.Drawing.Size(288, 24)
        Me.checkExcludeWindowsDir.TabIndex = 2
        Me.checkExcludeWindowsDir.Text = "Exclude C:\WINDOWS and C:\WINNT directories"
        '
        'checkExcludeWordTemp
        '
        Me.checkExcludeWordTemp.Location = New System.Drawing.Point(32, 104)
        Me.checkExcludeWordTemp.Name = "checkExcludeWordTemp"
        Me.checkExcludeWordTemp.Size = New System.Drawing.Size(288, 16)
        Me.checkExcludeWordTemp.TabIndex = 1
        Me.checkExcludeWordTemp.Text = "Exclude files in paths containing the word TEMP"
        '
        'checkExcludeTMP
        '
        Me.checkExcludeTMP.Location = New System.Drawing.Point(32, 80)
        Me.checkExcludeTMP.Name = "checkExcludeTMP"
        Me.checkExcludeTMP.Size = New System.Drawing.Size(296, 16)
        Me.checkExcludeTMP.TabIndex = 0
        Me.checkExcludeTMP.Text = "Exclude files with .TMP extension"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Panel1)
        Me.TabPage2.Controls.Add(Me.Button5)
        Me.TabPage2.Controls.Add(Me.Button3)
        Me.TabPage2.Controls.Add(Me.Label12)
        Me.TabPage2.Controls.Add(Me.textConfirm)
        Me.TabPage2.Controls.Add(Me.Label11)
        Me.TabPage2.Controls.Add(Me.textNew)
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Controls.Add(Me.textOld)
        Me.TabPage2.Controls.Add(Me.Label9)
        Me.TabPage2.Controls.Add(Me.CheckBox1)
        Me.TabPage2.Controls.Add(Me.Button2)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.checkEnableEncryption)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(520, 494)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Security"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Panel1.Controls.Add(Me.Button7)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Location = New System.Drawing.Point(280, 96)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(208, 120)
        Me.Panel1.TabIndex = 14
        Me.Panel1.Visible = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Button7.Enabled = False
        Me.Button7.Location = New System.Drawing.Point(128, 88)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(64, 24)
        Me.Button7.TabIndex = 2
        Me.Button7.Text = "Next"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(8, 96)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(40, 24)
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(8, 8)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(192, 88)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Click Set/Change Encryption password to set your encryption key. This should be d" & _
            "ifferent from your server password. Make sure you remember it, it cannot be reco" & _
            "vered if lost."
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(336, 280)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(40, 24)
        Me.Button5.TabIndex = 13
        Me.Button5.Text = "Enter"
        Me.Button5.Visible = False
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(336, 232)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(40, 24)
        Me.Button3.TabIndex = 12
        Me.Button3.Text = "Enter"
        Me.Button3.Visible = False
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(40, 328)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(448, 56)
        Me.Label12.TabIndex = 11
        Me.Label12.Text = "Your encryption password must be at least 6 characters. To protect your data, do " & _
            "not use easily guessed passwords. Use both letters and numbers in your password " & _
            "along with words not found in the dictionary. Passwords are case sensitive. Make" & _
            " sure to keep your password in a safe place. Passwords can not be recovered if l" & _
            "ost."
        Me.Label12.Visible = False
        '
        'textConfirm
        '
        Me.textConfirm.Location = New System.Drawing.Point(224, 280)
        Me.textConfirm.Name = "textConfirm"
        Me.textConfirm.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.textConfirm.Size = New System.Drawing.Size(104, 20)
        Me.textConfirm.TabIndex = 10
        Me.textConfirm.Text = ""
        Me.textConfirm.Visible = False
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(104, 280)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(120, 23)
        Me.Label11.TabIndex = 9
        Me.Label11.Text = "Enter again to confirm:"
        Me.Label11.Visible = False
        '
        'textNew
        '
        Me.textNew.Location = New System.Drawing.Point(224, 256)
        Me.textNew.Name = "textNew"
        Me.textNew.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.textNew.Size = New System.Drawing.Size(104, 20)
        Me.textNew.TabIndex = 8
        Me.textNew.Text = ""
        Me.textNew.Visible = False
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(32, 256)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(192, 23)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "Enter your new encryption password:"
        Me.Label10.Visible = False
        '
        'textOld
        '
        Me.textOld.Location = New System.Drawing.Point(224, 232)
        Me.textOld.Name = "textOld"
        Me.textOld.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.textOld.Size = New System.Drawing.Size(104, 20)
        Me.textOld.TabIndex = 6
        Me.textOld.Text = ""
        Me.textOld.Visible = False
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(40, 232)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(189, 16)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "Enter your old encryption password:"
        Me.Label9.Visible = False
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(32, 80)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(328, 16)
        Me.CheckBox1.TabIndex = 4
        Me.CheckBox1.Text = "Require password to be entered for each recovery"
        Me.CheckBox1.Visible = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(32, 192)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(224, 23)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "Set/Change encryption password"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 160)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Passwords:"
        '
        'checkEnableEncryption
        '
        Me.checkEnableEncryption.Checked = True
        Me.checkEnableEncryption.CheckState = System.Windows.Forms.CheckState.Checked
        Me.checkEnableEncryption.Enabled = False
        Me.checkEnableEncryption.Location = New System.Drawing.Point(32, 56)
        Me.checkEnableEncryption.Name = "checkEnableEncryption"
        Me.checkEnableEncryption.Size = New System.Drawing.Size(312, 24)
        Me.checkEnableEncryption.TabIndex = 1
        Me.checkEnableEncryption.Text = "Enable encryption (Required)"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(152, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Data Encryption:"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.TextBox1)
        Me.TabPage3.Controls.Add(Me.Label7)
        Me.TabPage3.Controls.Add(Me.textPass)
        Me.TabPage3.Controls.Add(Me.textUser)
        Me.TabPage3.Controls.Add(Me.Label6)
        Me.TabPage3.Controls.Add(Me.Label5)
        Me.TabPage3.Controls.Add(Me.Label4)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(520, 494)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Connection"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(128, 171)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(104, 20)
        Me.TextBox1.TabIndex = 6
        Me.TextBox1.Text = ""
        Me.TextBox1.Visible = False
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(32, 176)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(96, 23)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "GallaFen Server"
        Me.Label7.Visible = False
        '
        'textPass
        '
        Me.textPass.Location = New System.Drawing.Point(128, 125)
        Me.textPass.Name = "textPass"
        Me.textPass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.textPass.TabIndex = 4
        Me.textPass.Text = ""
        '
        'textUser
        '
        Me.textUser.Location = New System.Drawing.Point(128, 87)
        Me.textUser.Name = "textUser"
        Me.textUser.TabIndex = 3
        Me.textUser.Text = ""
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(32, 128)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(112, 24)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Server password:"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(32, 32)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(504, 40)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "NOTE: It's recommended you do not change these values unless directed to do so by" & _
            " GallaFen support."
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(32, 88)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(112, 16)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Server username:"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(448, 528)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(64, 24)
        Me.Button6.TabIndex = 1
        Me.Button6.Text = "OK"
        '
        'Button10
        '
        Me.Button10.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button10.Location = New System.Drawing.Point(376, 528)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(64, 24)
        Me.Button10.TabIndex = 2
        Me.Button10.Text = "&Cancel"
        '
        'settingsWindow
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(528, 558)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.TabControl1)
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "settingsWindow"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GallaFen Settings"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
