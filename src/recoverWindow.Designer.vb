<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class recoverWindow
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents RadioDrive As System.Windows.Forms.RadioButton
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents RadioDirs As System.Windows.Forms.RadioButton
    Friend WithEvents radioFiles As System.Windows.Forms.RadioButton
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents listFiles As System.Windows.Forms.ListBox
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents checkOriginal As System.Windows.Forms.CheckBox
    Friend WithEvents textPass As System.Windows.Forms.TextBox
    Friend WithEvents textUser As System.Windows.Forms.TextBox
    Friend WithEvents listDirs As System.Windows.Forms.ListBox
    Friend WithEvents barProgress As System.Windows.Forms.ProgressBar
    Friend WithEvents Process1 As System.Diagnostics.Process
    Friend WithEvents dialogDirs As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Button11 As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(recoverWindow))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.RadioDrive = New System.Windows.Forms.RadioButton
        Me.RadioDirs = New System.Windows.Forms.RadioButton
        Me.radioFiles = New System.Windows.Forms.RadioButton
        Me.Label5 = New System.Windows.Forms.Label
        Me.textPass = New System.Windows.Forms.TextBox
        Me.textUser = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.Button11 = New System.Windows.Forms.Button
        Me.listDirs = New System.Windows.Forms.ListBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Label8 = New System.Windows.Forms.Label
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.barProgress = New System.Windows.Forms.ProgressBar
        Me.checkOriginal = New System.Windows.Forms.CheckBox
        Me.Button13 = New System.Windows.Forms.Button
        Me.Button12 = New System.Windows.Forms.Button
        Me.Button10 = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.listFiles = New System.Windows.Forms.ListBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Process1 = New System.Diagnostics.Process
        Me.dialogDirs = New System.Windows.Forms.FolderBrowserDialog
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Location = New System.Drawing.Point(-5, 5)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(556, 389)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.RadioDrive)
        Me.TabPage1.Controls.Add(Me.RadioDirs)
        Me.TabPage1.Controls.Add(Me.radioFiles)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.textPass)
        Me.TabPage1.Controls.Add(Me.textUser)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.Button2)
        Me.TabPage1.Controls.Add(Me.Button1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(548, 363)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "ge1"
        '
        'RadioDrive
        '
        Me.RadioDrive.Location = New System.Drawing.Point(40, 272)
        Me.RadioDrive.Name = "RadioDrive"
        Me.RadioDrive.Size = New System.Drawing.Size(263, 24)
        Me.RadioDrive.TabIndex = 12
        Me.RadioDrive.Text = "Recover complete drive"
        '
        'RadioDirs
        '
        Me.RadioDirs.Location = New System.Drawing.Point(40, 237)
        Me.RadioDirs.Name = "RadioDirs"
        Me.RadioDirs.Size = New System.Drawing.Size(264, 24)
        Me.RadioDirs.TabIndex = 11
        Me.RadioDirs.Text = "Recover one or more complete directories"
        '
        'radioFiles
        '
        Me.radioFiles.Checked = True
        Me.radioFiles.Location = New System.Drawing.Point(40, 208)
        Me.radioFiles.Name = "radioFiles"
        Me.radioFiles.Size = New System.Drawing.Size(264, 16)
        Me.radioFiles.TabIndex = 10
        Me.radioFiles.TabStop = True
        Me.radioFiles.Text = "Recover a few files"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 168)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(304, 23)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "What would you like to recover?"
        '
        'textPass
        '
        Me.textPass.Location = New System.Drawing.Point(80, 101)
        Me.textPass.Name = "textPass"
        Me.textPass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.textPass.TabIndex = 6
        Me.textPass.Text = ""
        '
        'textUser
        '
        Me.textUser.Location = New System.Drawing.Point(80, 70)
        Me.textUser.Name = "textUser"
        Me.textUser.TabIndex = 5
        Me.textUser.Text = ""
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 104)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 24)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Password:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 23)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "User name:"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(232, 23)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Please enter your login information below:"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(456, 328)
        Me.Button2.Name = "Button2"
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "&Next >"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(376, 328)
        Me.Button1.Name = "Button1"
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "&Cancel"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Button11)
        Me.TabPage4.Controls.Add(Me.listDirs)
        Me.TabPage4.Controls.Add(Me.Label9)
        Me.TabPage4.Controls.Add(Me.Button7)
        Me.TabPage4.Controls.Add(Me.Button8)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(548, 363)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "TabPage4"
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(32, 320)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(80, 24)
        Me.Button11.TabIndex = 8
        Me.Button11.Text = "&Select All"
        '
        'listDirs
        '
        Me.listDirs.Location = New System.Drawing.Point(32, 72)
        Me.listDirs.Name = "listDirs"
        Me.listDirs.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.listDirs.Size = New System.Drawing.Size(488, 238)
        Me.listDirs.TabIndex = 6
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(48, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(456, 40)
        Me.Label9.TabIndex = 5
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(456, 328)
        Me.Button7.Name = "Button7"
        Me.Button7.TabIndex = 3
        Me.Button7.Text = "&Next >"
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(376, 328)
        Me.Button8.Name = "Button8"
        Me.Button8.TabIndex = 2
        Me.Button8.Text = "&Cancel"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.Button3)
        Me.TabPage2.Controls.Add(Me.Button4)
        Me.TabPage2.Controls.Add(Me.PictureBox1)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(548, 363)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "TabPage2"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(24, 152)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(448, 24)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Done! Click Next to continue"
        Me.Label7.Visible = False
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(24, 120)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(448, 24)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Downloading your backup history..."
        Me.Label6.Visible = False
        '
        'Button3
        '
        Me.Button3.Enabled = False
        Me.Button3.Location = New System.Drawing.Point(456, 328)
        Me.Button3.Name = "Button3"
        Me.Button3.TabIndex = 3
        Me.Button3.Text = "&Next >"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(376, 328)
        Me.Button4.Name = "Button4"
        Me.Button4.TabIndex = 2
        Me.Button4.Text = "&Cancel"
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(144, 24)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(56, 40)
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(24, 88)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(440, 24)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "GallaFen is now logging in to the server... Please wait..."
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label8)
        Me.TabPage3.Controls.Add(Me.ListBox1)
        Me.TabPage3.Controls.Add(Me.Button5)
        Me.TabPage3.Controls.Add(Me.Button6)
        Me.TabPage3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(548, 363)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "TabPage3"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(24, 72)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(432, 24)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "You have the following backups available, select the one you would like to use:"
        '
        'ListBox1
        '
        Me.ListBox1.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.ListBox1.Location = New System.Drawing.Point(24, 112)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(424, 108)
        Me.ListBox1.TabIndex = 4
        '
        'Button5
        '
        Me.Button5.Enabled = False
        Me.Button5.Location = New System.Drawing.Point(456, 328)
        Me.Button5.Name = "Button5"
        Me.Button5.TabIndex = 3
        Me.Button5.Text = "&Next >"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(376, 328)
        Me.Button6.Name = "Button6"
        Me.Button6.TabIndex = 2
        Me.Button6.Text = "&Cancel"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.barProgress)
        Me.TabPage5.Controls.Add(Me.checkOriginal)
        Me.TabPage5.Controls.Add(Me.Button13)
        Me.TabPage5.Controls.Add(Me.Button12)
        Me.TabPage5.Controls.Add(Me.Button10)
        Me.TabPage5.Controls.Add(Me.Button9)
        Me.TabPage5.Controls.Add(Me.listFiles)
        Me.TabPage5.Controls.Add(Me.Label10)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(548, 363)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "TabPage5"
        '
        'barProgress
        '
        Me.barProgress.Location = New System.Drawing.Point(24, 280)
        Me.barProgress.Name = "barProgress"
        Me.barProgress.Size = New System.Drawing.Size(176, 24)
        Me.barProgress.TabIndex = 9
        '
        'checkOriginal
        '
        Me.checkOriginal.Checked = True
        Me.checkOriginal.CheckState = System.Windows.Forms.CheckState.Checked
        Me.checkOriginal.Location = New System.Drawing.Point(72, 240)
        Me.checkOriginal.Name = "checkOriginal"
        Me.checkOriginal.Size = New System.Drawing.Size(304, 16)
        Me.checkOriginal.TabIndex = 8
        Me.checkOriginal.Text = "&Extract files to their original directory"
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(224, 264)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(80, 24)
        Me.Button13.TabIndex = 7
        Me.Button13.Text = "&Select All"
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(376, 328)
        Me.Button12.Name = "Button12"
        Me.Button12.TabIndex = 6
        Me.Button12.Text = "< &Back"
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(456, 328)
        Me.Button10.Name = "Button10"
        Me.Button10.TabIndex = 5
        Me.Button10.Text = "Close"
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(328, 264)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(80, 24)
        Me.Button9.TabIndex = 2
        Me.Button9.Text = "&Recover"
        '
        'listFiles
        '
        Me.listFiles.Location = New System.Drawing.Point(56, 64)
        Me.listFiles.Name = "listFiles"
        Me.listFiles.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.listFiles.Size = New System.Drawing.Size(352, 173)
        Me.listFiles.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(16, 24)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(472, 32)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Downloading uncompressing and unencrypting archive(s). This can take several minu" & _
            "tes. Please wait..."
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 400
        '
        'Process1
        '
        Me.Process1.SynchronizingObject = Me
        '
        'recoverWindow
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(544, 358)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "recoverWindow"
        Me.Text = "GallaFen Recovery Wizard"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
