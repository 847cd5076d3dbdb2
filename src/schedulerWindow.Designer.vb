<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class schedulerWindow
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents radioDaily As System.Windows.Forms.RadioButton
    Friend WithEvents radioWeekly As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents radioNoAuto As System.Windows.Forms.RadioButton
    Friend WithEvents textHour As System.Windows.Forms.TextBox
    Friend WithEvents textMinute As System.Windows.Forms.TextBox
    Friend WithEvents textAMPM As System.Windows.Forms.TextBox
    Friend WithEvents VScrollBar1 As System.Windows.Forms.VScrollBar
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(schedulerWindow))
        Me.radioDaily = New System.Windows.Forms.RadioButton
        Me.radioWeekly = New System.Windows.Forms.RadioButton
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.CheckBox4 = New System.Windows.Forms.CheckBox
        Me.CheckBox5 = New System.Windows.Forms.CheckBox
        Me.CheckBox6 = New System.Windows.Forms.CheckBox
        Me.CheckBox7 = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.radioNoAuto = New System.Windows.Forms.RadioButton
        Me.textHour = New System.Windows.Forms.TextBox
        Me.textMinute = New System.Windows.Forms.TextBox
        Me.textAMPM = New System.Windows.Forms.TextBox
        Me.VScrollBar1 = New System.Windows.Forms.VScrollBar
        Me.Label2 = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Button9 = New System.Windows.Forms.Button
        Me.Label15 = New System.Windows.Forms.Label
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'radioDaily
        '
        Me.radioDaily.Location = New System.Drawing.Point(8, 40)
        Me.radioDaily.Name = "radioDaily"
        Me.radioDaily.Size = New System.Drawing.Size(224, 24)
        Me.radioDaily.TabIndex = 0
        Me.radioDaily.Text = "Perform daily backup"
        '
        'radioWeekly
        '
        Me.radioWeekly.Location = New System.Drawing.Point(8, 64)
        Me.radioWeekly.Name = "radioWeekly"
        Me.radioWeekly.Size = New System.Drawing.Size(224, 24)
        Me.radioWeekly.TabIndex = 1
        Me.radioWeekly.Text = "Perform weekly backup"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoCheck = False
        Me.CheckBox1.Location = New System.Drawing.Point(32, 96)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(136, 24)
        Me.CheckBox1.TabIndex = 4
        Me.CheckBox1.Text = "Sunday"
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoCheck = False
        Me.CheckBox2.Location = New System.Drawing.Point(32, 120)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(136, 24)
        Me.CheckBox2.TabIndex = 5
        Me.CheckBox2.Text = "Monday"
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoCheck = False
        Me.CheckBox3.Location = New System.Drawing.Point(32, 144)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(136, 24)
        Me.CheckBox3.TabIndex = 6
        Me.CheckBox3.Text = "Tuesday"
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoCheck = False
        Me.CheckBox4.Location = New System.Drawing.Point(32, 168)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(136, 24)
        Me.CheckBox4.TabIndex = 7
        Me.CheckBox4.Text = "Wednesday"
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoCheck = False
        Me.CheckBox5.Location = New System.Drawing.Point(32, 192)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(136, 24)
        Me.CheckBox5.TabIndex = 8
        Me.CheckBox5.Text = "Thursday"
        '
        'CheckBox6
        '
        Me.CheckBox6.AutoCheck = False
        Me.CheckBox6.Location = New System.Drawing.Point(32, 216)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(136, 24)
        Me.CheckBox6.TabIndex = 9
        Me.CheckBox6.Text = "Friday"
        '
        'CheckBox7
        '
        Me.CheckBox7.AutoCheck = False
        Me.CheckBox7.Location = New System.Drawing.Point(32, 240)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(136, 24)
        Me.CheckBox7.TabIndex = 10
        Me.CheckBox7.Text = "Saturday"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(24, 277)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(224, 16)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Perform backup on the selected day(s) at:"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(320, 328)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(80, 24)
        Me.Button1.TabIndex = 14
        Me.Button1.Text = "&OK"
        '
        'radioNoAuto
        '
        Me.radioNoAuto.Location = New System.Drawing.Point(8, 16)
        Me.radioNoAuto.Name = "radioNoAuto"
        Me.radioNoAuto.Size = New System.Drawing.Size(224, 24)
        Me.radioNoAuto.TabIndex = 15
        Me.radioNoAuto.Text = "Do not automatically perform backups"
        '
        'textHour
        '
        Me.textHour.Location = New System.Drawing.Point(248, 274)
        Me.textHour.MaxLength = 2
        Me.textHour.Name = "textHour"
        Me.textHour.Size = New System.Drawing.Size(24, 20)
        Me.textHour.TabIndex = 16
        Me.textHour.Text = "10"
        '
        'textMinute
        '
        Me.textMinute.Location = New System.Drawing.Point(280, 274)
        Me.textMinute.MaxLength = 2
        Me.textMinute.Name = "textMinute"
        Me.textMinute.Size = New System.Drawing.Size(24, 20)
        Me.textMinute.TabIndex = 17
        Me.textMinute.Text = "30"
        '
        'textAMPM
        '
        Me.textAMPM.Location = New System.Drawing.Point(312, 274)
        Me.textAMPM.MaxLength = 2
        Me.textAMPM.Name = "textAMPM"
        Me.textAMPM.Size = New System.Drawing.Size(24, 20)
        Me.textAMPM.TabIndex = 18
        Me.textAMPM.Text = "AM"
        '
        'VScrollBar1
        '
        Me.VScrollBar1.LargeChange = 1
        Me.VScrollBar1.Location = New System.Drawing.Point(344, 276)
        Me.VScrollBar1.Maximum = 2
        Me.VScrollBar1.Name = "VScrollBar1"
        Me.VScrollBar1.Size = New System.Drawing.Size(16, 16)
        Me.VScrollBar1.TabIndex = 19
        Me.VScrollBar1.Value = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(272, 274)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(8, 16)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = ":"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(232, 328)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(80, 24)
        Me.Button2.TabIndex = 21
        Me.Button2.Text = "&Cancel"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Panel3.Controls.Add(Me.Button9)
        Me.Panel3.Controls.Add(Me.Label15)
        Me.Panel3.Location = New System.Drawing.Point(184, 104)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(208, 120)
        Me.Panel3.TabIndex = 22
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
        Me.Button9.Text = "Done"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(8, 8)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(192, 88)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Select whether or not you'd like automatic backups and select what days you'd lik" & _
            "e it to back up. You can always change these settings later."
        '
        'schedulerWindow
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(408, 358)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.VScrollBar1)
        Me.Controls.Add(Me.textAMPM)
        Me.Controls.Add(Me.textMinute)
        Me.Controls.Add(Me.textHour)
        Me.Controls.Add(Me.radioNoAuto)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CheckBox7)
        Me.Controls.Add(Me.CheckBox6)
        Me.Controls.Add(Me.CheckBox5)
        Me.Controls.Add(Me.CheckBox4)
        Me.Controls.Add(Me.CheckBox3)
        Me.Controls.Add(Me.CheckBox2)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.radioWeekly)
        Me.Controls.Add(Me.radioDaily)
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "schedulerWindow"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GallaFen Backup Scheduler"
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
