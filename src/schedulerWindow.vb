''' <summary>
''' Edits a schedule kept under a key in the current user's registry: seven day check boxes, a mode
''' of none, weekly or daily, and a time in hour, minute and AM/PM fields. Load reads the stored day
''' flags and time into the controls and picks the mode from how many days are set, and Button1
''' checks the time and writes everything back before hiding the form. radioDaily_CheckedChanged,
''' also reached through radioNoAuto, enables, fills or clears the day boxes for each mode, while
''' each day's Click and CheckedChanged handlers keep weekly mode to one day. boolLoading must stay
''' set while Load fills the controls, so that the mode handler keeps the days just read. The time
''' fields are typed, cleaned up when they lose focus, or stepped by the scroll bar in whichever
''' field last had focus.
''' </summary>
Public Class schedulerWindow
    ''' <summary>
    ''' Last day picked in weekly mode, or "day" or "never" from the mode handler;
    ''' subShowScheduleLabel only tests it for "never".
    ''' </summary>
    Public sDay As String
    ''' <summary>
    ''' Set by the three time fields' GotFocus handlers and read by VScrollBar1_Scroll to choose
    ''' which field to step.
    ''' </summary>
    Public strFocus As String
    ''' <summary>
    ''' True only during Load, so that radioDaily_CheckedChanged leaves the day boxes as read from
    ''' the registry instead of resetting them.
    ''' </summary>
    Public boolLoading As Boolean
    ''' <summary>
    ''' Guards VScrollBar1_Scroll while it resets the bar and pumps messages, so a Scroll raised
    ''' then steps no field.
    ''' </summary>
    Public inroutine As Boolean

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Checked already holds the new state here. A newly checked box is unchecked again outside
    ''' weekly mode, and an unchecked one is checked again, so a click never clears a box. In weekly
    ''' mode the re-check and the new check both reach CheckBox1_CheckedChanged, which clears the
    ''' other six days.
    ''' </summary>
    Private Sub CheckBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.Click
        If CheckBox1.Checked Then
            If Not radioWeekly.Checked Then
                CheckBox1.Checked = False
            End If
        Else
            CheckBox1.Checked = True
        End If
        If Not radioWeekly.Checked Then Exit Sub
        sDay = "Sunday"
        Call subShowScheduleLabel()
    End Sub
    ''' <summary>
    ''' Monday's version of the CheckBox1_Click rules. radioDaily_CheckedChanged also calls it
    ''' directly, after clearing all boxes, to make Monday the weekly default.
    ''' </summary>
    Private Sub CheckBox2_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox2.Click
        If CheckBox2.Checked Then
            If Not radioWeekly.Checked Then
                CheckBox2.Checked = False
            End If
        Else
            CheckBox2.Checked = True
        End If
        If Not radioWeekly.Checked Then Exit Sub
        sDay = "Monday"
        Call subShowScheduleLabel()
    End Sub
    Private Sub CheckBox3_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox3.Click
        If CheckBox3.Checked Then
            If Not radioWeekly.Checked Then
                CheckBox3.Checked = False
            End If
        Else
            CheckBox3.Checked = True
        End If
        If Not radioWeekly.Checked Then Exit Sub
        sDay = "Tuesday"
        Call subShowScheduleLabel()
    End Sub
    Private Sub CheckBox4_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox4.Click
        If CheckBox4.Checked Then
            If Not radioWeekly.Checked Then
                CheckBox4.Checked = False
            End If
        Else
            CheckBox4.Checked = True
        End If
        If Not radioWeekly.Checked Then Exit Sub
        sDay = "Wednesday"
        Call subShowScheduleLabel()
    End Sub
    Private Sub CheckBox5_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox5.Click
        If CheckBox5.Checked Then
            If Not radioWeekly.Checked Then
                CheckBox5.Checked = False
            End If
        Else
            CheckBox5.Checked = True
        End If
        If Not radioWeekly.Checked Then Exit Sub
        sDay = "Thursday"
        Call subShowScheduleLabel()
    End Sub
    Private Sub CheckBox6_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox6.Click
        If CheckBox6.Checked Then
            If Not radioWeekly.Checked Then
                CheckBox6.Checked = False
            End If
        Else
            CheckBox6.Checked = True
        End If
        If Not radioWeekly.Checked Then Exit Sub
        sDay = "Friday"
        Call subShowScheduleLabel()
    End Sub
    Private Sub CheckBox7_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox7.Click
        If CheckBox7.Checked Then
            If Not radioWeekly.Checked Then
                CheckBox7.Checked = False
            End If
        Else
            CheckBox7.Checked = True
        End If
        If Not radioWeekly.Checked Then Exit Sub
        sDay = "Saturday"
        Call subShowScheduleLabel()
    End Sub
    ''' <summary>
    ''' Label1 is hidden only when sDay is "never". Every other value, including "day", shows it.
    ''' </summary>
    Private Sub subShowScheduleLabel()
        If sDay = "never" Then
            Label1.Visible = False
            Exit Sub
        End If
        Label1.Visible = True
    End Sub

    Private Sub schedulerWindow_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ws As Microsoft.Win32.RegistryKey
        Dim sVal As String, iCount As Integer = 0
        ' Setting the check boxes and radio buttons below raises their CheckedChanged handlers,
        ' and this flag keeps the mode handler from resetting the days.
        boolLoading = True
        Try
            ' OpenSubKey gives Nothing when the key does not exist, so the first GetValue throws.
            ' The empty Catch then skips every remaining read, and controls not yet set keep their
            ' state.
            ws = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\GallaFen\\GallaFenApp\\Scheduler", True)
            ' Button1 stores "True" or "False". A missing value defaults to "0", and anything but
            ' "TRUE" in any case counts as unset.
            sVal = ws.GetValue("Sunday", "0")
            If sVal.ToUpper = "TRUE" Then
                schedule(Sunday) = True
                CheckBox1.Checked = True
                iCount = iCount + 1
            Else
                schedule(Sunday) = False
                CheckBox1.Checked = False
            End If
            sVal = ws.GetValue("Monday", "0")
            If sVal.ToUpper = "TRUE" Then
                iCount = iCount + 1
                schedule(Monday) = True
                CheckBox2.Checked = True
            Else
                schedule(Monday) = False
                CheckBox2.Checked = False
            End If
            sVal = ws.GetValue("Tuesday", "0")
            If sVal.ToUpper = "TRUE" Then
                iCount = iCount + 1
                schedule(Tuesday) = True
                CheckBox3.Checked = True
            Else
                schedule(Tuesday) = False
                CheckBox3.Checked = False
            End If
            sVal = ws.GetValue("Wednesday", "0")
            If sVal.ToUpper = "TRUE" Then
                iCount = iCount + 1
                schedule(Wednesday) = True
                CheckBox4.Checked = True
            Else
                schedule(Wednesday) = False
                CheckBox4.Checked = False
            End If
            sVal = ws.GetValue("Thursday", "0")
            If sVal.ToUpper = "TRUE" Then
                iCount = iCount + 1
                schedule(Thursday) = True
                CheckBox5.Checked = True
            Else
                schedule(Thursday) = False
                CheckBox5.Checked = False
            End If
            sVal = ws.GetValue("Friday", "0")
            If sVal.ToUpper = "TRUE" Then
                iCount = iCount + 1
                schedule(Friday) = True
                CheckBox6.Checked = True
            Else
                schedule(Friday) = False
                CheckBox6.Checked = False
            End If
            sVal = ws.GetValue("Saturday", "0")
            If sVal.ToUpper = "TRUE" Then
                iCount = iCount + 1
                schedule(Saturday) = True
                CheckBox7.Checked = True
            Else
                schedule(Saturday) = False
                CheckBox7.Checked = False
            End If
            tBackupTime = ws.GetValue("backupTime", "")
            ws.Close()
        Catch
        End Try
        ' Converts to a 12-hour display, so 14:05 shows as "2", "5", "PM", noon as 12 PM and
        ' midnight as 12 AM. Minutes are not zero-padded here.
        textHour.Text = Trim(Str((tBackupTime.Hour + 11) Mod 12 + 1))
        If tBackupTime.Hour >= 12 Then
            textAMPM.Text = "PM"
        Else
            textAMPM.Text = "AM"
        End If
        textMinute.Text = tBackupTime.Minute.ToString
        ' The mode follows the number of stored days. For example, Monday and Thursday both set
        ' gives iCount 2, which selects daily, and a single day selects weekly. Selecting a radio
        ' runs the mode handler with boolLoading still True, so the boxes keep their values.
        If iCount = 0 Then
            radioNoAuto.Checked = True
        ElseIf iCount = 1 Then
            radioWeekly.Checked = True
        ElseIf iCount > 1 Then
            radioDaily.Checked = True
        End If
        ' This runs after the mode is chosen, so daily can already be selected when its option is
        ' disabled.
        If perm.dailyweekly = "weekly" Then radioDaily.Enabled = False
        boolLoading = False
        ' Panel3 is shown only when the caller set the form's Tag to "setup". Button9 hides it
        ' again.
        If Me.Tag = "setup" Then Panel3.Visible = True
    End Sub

    ''' <summary>
    ''' In weekly mode, checking one day clears the other six. Each cleared box raises its own
    ''' CheckedChanged, but unchecked it does nothing, so the clearing does not cascade.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked And radioWeekly.Checked Then
            CheckBox2.Checked = False
            CheckBox3.Checked = False
            CheckBox4.Checked = False
            CheckBox5.Checked = False
            CheckBox6.Checked = False
            CheckBox7.Checked = False
        End If
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Checked And radioWeekly.Checked Then
            CheckBox1.Checked = False
            CheckBox3.Checked = False
            CheckBox4.Checked = False
            CheckBox5.Checked = False
            CheckBox6.Checked = False
            CheckBox7.Checked = False
        End If
    End Sub

    Private Sub CheckBox3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        If CheckBox3.Checked And radioWeekly.Checked Then
            CheckBox2.Checked = False
            CheckBox1.Checked = False
            CheckBox4.Checked = False
            CheckBox5.Checked = False
            CheckBox6.Checked = False
            CheckBox7.Checked = False
        End If
    End Sub

    Private Sub CheckBox4_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox4.CheckedChanged
        If CheckBox4.Checked And radioWeekly.Checked Then
            CheckBox2.Checked = False
            CheckBox3.Checked = False
            CheckBox1.Checked = False
            CheckBox5.Checked = False
            CheckBox6.Checked = False
            CheckBox7.Checked = False
        End If
    End Sub

    Private Sub CheckBox5_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox5.CheckedChanged
        If CheckBox5.Checked And radioWeekly.Checked Then
            CheckBox2.Checked = False
            CheckBox3.Checked = False
            CheckBox4.Checked = False
            CheckBox1.Checked = False
            CheckBox6.Checked = False
            CheckBox7.Checked = False
        End If
    End Sub

    Private Sub CheckBox6_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox6.CheckedChanged
        If CheckBox6.Checked And radioWeekly.Checked Then
            CheckBox2.Checked = False
            CheckBox3.Checked = False
            CheckBox4.Checked = False
            CheckBox5.Checked = False
            CheckBox1.Checked = False
            CheckBox7.Checked = False
        End If
    End Sub

    Private Sub CheckBox7_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox7.CheckedChanged
        If CheckBox7.Checked And radioWeekly.Checked Then
            CheckBox2.Checked = False
            CheckBox3.Checked = False
            CheckBox4.Checked = False
            CheckBox5.Checked = False
            CheckBox6.Checked = False
            CheckBox1.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' This one handler serves all three modes. radioNoAuto_CheckedChanged calls it, and
    ''' radioWeekly's own handler is empty, so the weekly branch runs only when this code is reached
    ''' through a change in radioDaily or radioNoAuto.
    ''' </summary>
    Private Sub radioDaily_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radioDaily.CheckedChanged
        If radioDaily.Checked = True Then
            CheckBox1.Enabled = True
            CheckBox2.Enabled = True
            CheckBox3.Enabled = True
            CheckBox4.Enabled = True
            CheckBox5.Enabled = True
            CheckBox6.Enabled = True
            CheckBox7.Enabled = True
            Label1.Enabled = True
            textHour.Enabled = True
            textMinute.Enabled = True
            textAMPM.Enabled = True
            VScrollBar1.Enabled = True
            ' While loading, the boxes keep their stored days. Otherwise all seven are checked,
            ' and weekly mode is off at this point, so the CheckedChanged handlers leave the other
            ' boxes checked.
            If boolLoading = False Then
                CheckBox1.Checked = True
                CheckBox2.Checked = True
                CheckBox3.Checked = True
                CheckBox4.Checked = True
                CheckBox5.Checked = True
                CheckBox6.Checked = True
                CheckBox7.Checked = True
                sDay = "day"
            End If
            Call subShowScheduleLabel()
        ElseIf radioWeekly.Checked Then
            CheckBox1.Enabled = True
            CheckBox2.Enabled = True
            CheckBox3.Enabled = True
            CheckBox4.Enabled = True
            CheckBox5.Enabled = True
            CheckBox6.Enabled = True
            CheckBox7.Enabled = True
            Label1.Enabled = True
            textHour.Enabled = True
            textMinute.Enabled = True
            textAMPM.Enabled = True
            VScrollBar1.Enabled = True
            ' All boxes are cleared, and then the direct call to CheckBox2_click re-checks Monday
            ' through its Else branch. That leaves exactly one day, Monday.
            If boolLoading = False Then
                CheckBox1.Checked = False
                CheckBox2.Checked = False
                CheckBox3.Checked = False
                CheckBox4.Checked = False
                CheckBox5.Checked = False
                CheckBox6.Checked = False
                CheckBox7.Checked = False
                CheckBox2_click(Me, New EventArgs)
                sDay = "Monday"
            End If
            Call subShowScheduleLabel()
        Else
            CheckBox1.Enabled = False
            CheckBox2.Enabled = False
            CheckBox3.Enabled = False
            CheckBox4.Enabled = False
            CheckBox5.Enabled = False
            CheckBox6.Enabled = False
            CheckBox7.Enabled = False
            CheckBox1.Checked = False
            CheckBox2.Checked = False
            CheckBox3.Checked = False
            CheckBox4.Checked = False
            CheckBox5.Checked = False
            CheckBox6.Checked = False
            CheckBox7.Checked = False
            Label1.Enabled = False
            textHour.Enabled = False
            textMinute.Enabled = False
            textAMPM.Enabled = False
            VScrollBar1.Enabled = False
            sDay = "never"
            Call subShowScheduleLabel()
        End If
    End Sub

    Private Sub radioNoAuto_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radioNoAuto.CheckedChanged
        Call radioDaily_CheckedChanged(Me, New EventArgs)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Builds text like "10:30AM". Text that is no time is refused before the registry is
        ' opened, so nothing is saved in that case.
        backuptime = textHour.Text & ":" & textMinute.Text & textAMPM.Text
        If Not IsDate(backuptime) Then
            MsgBox("Please enter a valid time.", MsgBoxStyle.Exclamation, "GallaFen")
            Exit Sub
        End If
        tBackupTime = CDate(backuptime)
        Dim ws As Microsoft.Win32.RegistryKey
        Dim sVal As String
        ' The key is created if absent, so a first save works even when Load found no key.
        ws = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\GallaFen\\GallaFenApp\\Scheduler", True)
        If ws Is Nothing Then ws = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\\GallaFen\\GallaFenApp\\Scheduler")
        ' The flags are written as "True" or "False" strings, which Load compares with ToUpper
        ' against "TRUE".
        If CheckBox1.Checked Then
            sVal = "True"
        Else
            sVal = "False"
        End If
        ws.SetValue("Sunday", sVal)
        If CheckBox2.Checked Then
            sVal = "True"
        Else
            sVal = "False"
        End If
        ws.SetValue("Monday", sVal)
        If CheckBox3.Checked Then
            sVal = "True"
        Else
            sVal = "False"
        End If
        ws.SetValue("Tuesday", sVal)
        If CheckBox4.Checked Then
            sVal = "True"
        Else
            sVal = "False"
        End If
        ws.SetValue("Wednesday", sVal)
        If CheckBox5.Checked Then
            sVal = "True"
        Else
            sVal = "False"
        End If
        ws.SetValue("Thursday", sVal)
        If CheckBox6.Checked Then
            sVal = "True"
        Else
            sVal = "False"
        End If
        ws.SetValue("Friday", sVal)
        If CheckBox7.Checked Then
            sVal = "True"
        Else
            sVal = "False"
        End If
        ws.SetValue("Saturday", sVal)
        ' The time is stored as ToShortTimeString text, and Load reads it back as backupTime to
        ' fill the three fields.
        ws.SetValue("backupTime", tBackupTime.ToShortTimeString)
        ws.Close()
        ' The form is hidden, not closed, so its fields and controls keep their values.
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Records the field the scroll bar should step. The same applies to the Minute and AMPM
    ''' handlers below.
    ''' </summary>
    Private Sub textHour_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles textHour.GotFocus
        strFocus = "Hour"
    End Sub
    Private Sub textMinute_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles textMinute.GotFocus
        strFocus = "Minute"
    End Sub
    Private Sub textAMPM_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles textAMPM.GotFocus
        strFocus = "AMPM"
    End Sub

    Private Sub VScrollBar1_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles VScrollBar1.Scroll
        ' With no field focused yet, the scroll bar steps the hour.
        If strFocus = "" Then strFocus = "Hour"
        If inroutine Then Exit Sub
        ' A click on an arrow raises Scroll twice: first as SmallDecrement (up arrow) or
        ' SmallIncrement (down arrow), then as EndScroll. Only the first steps the field, once.
        If e.Type <> ScrollEventType.SmallDecrement And e.Type <> ScrollEventType.SmallIncrement Then Exit Sub
        Select Case strFocus
            Case "Hour"
                ' The up arrow raises the field, and the down arrow lowers it.
                If e.Type = ScrollEventType.SmallDecrement Then
                    ' Str puts a space before a non-negative number, so the text may keep a
                    ' leading space: 9 up gives " 10" and then "10", while 4 up gives "00 5" and
                    ' then " 5". Val ignores that space when the value is next read.
                    textHour.Text = Microsoft.VisualBasic.Right("00" & Str(Val(textHour.Text) + 1), 2)
                Else
                    textHour.Text = Microsoft.VisualBasic.Right("00" & Str(Val(textHour.Text) - 1), 2)
                End If
                ' The hour stops at its ends and does not wrap: 12 up gives 13, clamped to "12",
                ' and 1 down gives 0, set to "01".
                If Val(textHour.Text) > 12 Then textHour.Text = "12"
                If Val(textHour.Text) < 1 Then textHour.Text = "01"
            Case "Minute"
                If e.Type = ScrollEventType.SmallDecrement Then
                    textMinute.Text = Microsoft.VisualBasic.Right("00" & Str(Val(textMinute.Text) + 1), 2)
                Else
                    textMinute.Text = Microsoft.VisualBasic.Right("00" & Str(Val(textMinute.Text) - 1), 2)
                End If
                If Val(Trim(textMinute.Text)) > 59 Then textMinute.Text = "59"
                ' Down from 0, Str(-1) is "-1" and Right keeps "-1", which Val reads as -1, so the
                ' field becomes "00". Up from 59, "60" is clamped to "59".
                If Val(Trim(textMinute.Text)) < 0 Then textMinute.Text = "00"
            Case "AMPM"
                If e.Type = ScrollEventType.SmallDecrement Then
                    textAMPM.Text = "AM"
                Else
                    textAMPM.Text = "PM"
                End If
        End Select
        ' The bar goes back to 0 after each step, and the flag makes the guard above drop any
        ' Scroll raised while DoEvents pumps pending messages.
        inroutine = True
        VScrollBar1.Value = 0
        Application.DoEvents()
        inroutine = False
    End Sub

    ''' <summary>
    ''' Only "A" or "a" gives AM. Any other key, such as "p" or a digit, gives PM.
    ''' </summary>
    Private Sub textAMPM_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles textAMPM.KeyPress
        Application.DoEvents()
        If e.KeyChar = "A" Or e.KeyChar = "a" Then
            textAMPM.Text = "AM"
        Else
            textAMPM.Text = "PM"
        End If
    End Sub

    ''' <summary>
    ''' These empty handlers do nothing. Typed hours and minutes are cleaned up only in the
    ''' LostFocus handlers below.
    ''' </summary>
    Private Sub textHour_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles textHour.KeyPress
    End Sub

    Private Sub textMinute_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles textMinute.TextChanged
    End Sub

    Private Sub textHour_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles textHour.KeyUp
    End Sub

    Private Sub radioWeekly_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radioWeekly.CheckedChanged
    End Sub


    Private Sub textHour_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles textHour.TextChanged
    End Sub

    Private Sub textHour_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles textHour.LostFocus
        ' Val turns the text into a number, so "abc" becomes "0" and then "01", and "7" becomes
        ' "07".
        textHour.Text = LTrim(Val(textHour.Text).ToString)
        If Len(textHour.Text) = 1 Then textHour.Text = "0" & textHour.Text
        ' Hours 13 to 23 are read as 24-hour time: "15" becomes 3, written unpadded as "3", with
        ' PM. Values of 24 and up are left as typed, and the IsDate check in Button1 then decides
        ' whether the save goes ahead.
        If Val(textHour.Text) > 12 And Val(textHour.Text) < 24 Then
            textHour.Text = textHour.Text - 12
            textAMPM.Text = "PM"
        ElseIf Val(textHour.Text) < 1 Then
            textHour.Text = "01"
        End If
    End Sub

    Private Sub textMinute_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles textMinute.LostFocus
        textMinute.Text = LTrim(Val(textMinute.Text).ToString)
        If Len(textMinute.Text) = 1 Then textMinute.Text = "0" & textMinute.Text
        ' Minutes outside 1 to 59 become "00". For example, "75" and "0" both give "00", while "5"
        ' gives "05".
        If Val(textMinute.Text) > 59 Or Val(textMinute.Text) < 1 Then
            textMinute.Text = "00"
        End If
    End Sub

    ''' <summary>
    ''' Hides the form without writing anything to the registry.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Closes the setup panel that Load shows when the form's Tag is "setup".
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button9.Click
        Panel3.Visible = False
    End Sub
End Class
