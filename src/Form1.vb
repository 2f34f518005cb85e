' A power-action timer form: the user picks an action in cmbPowerControl and one of four wait
' conditions, given by the tab index stored in Wait_Flg. The conditions are elapsed time, a clock
' time, a chosen process exiting, and battery falling to a percentage. Button2_Click then blocks
' in a polling loop on the UI thread, pumping messages with Application.DoEvents, and afterwards
' calls clsShutdown.PC_Shutdown(False). Settings live in shared variables that INI_Save_Load reads
' and writes, and each control's change handler copies the user's edits back into them. Moving_Flg
' marks a running wait. Cancel_Flg, set by the stop button or by closing the form, sends the loop
' to long_break, where Taiki_Control(True) restores the idle controls.
Imports System.Math
Imports System
Imports System.IO
Imports System.Threading

Imports System.Runtime.InteropServices
Imports System.Diagnostics
Public Class Form1


    ''' <summary>
    ''' True only while Form1_Load fills the controls; every change handler returns early while it
    ''' is set, so loading controls from saved values does not write back into the shared settings
    ''' half-way.
    ''' </summary>
    Private form_Open_Flg As Boolean = False

    ''' <summary>
    ''' Text of the selected power action, reused in the confirmation messages and the status labels
    ''' on every tab.
    ''' </summary>
    Private label_str As String = ""

    ''' <summary>
    ''' The three key combo boxes; their order here is the order in which keys are appended to
    ''' Send_Keys_Ary.
    ''' </summary>
    Private cmb_ary As New List(Of ComboBox)

    ''' <summary>
    ''' Moving_Flg is set and cleared only through Taiki_Control; Cancel_Flg is polled by every wait
    ''' loop in Button2_Click and reset just before a new wait starts.
    ''' </summary>
    Private Moving_Flg As Boolean = False : Private Cancel_Flg As Boolean = False

    ''' <summary>
    ''' Runs after closing has been accepted; a wait loop that was pumping messages may still be on
    ''' the stack, which is why the loop's exit checks IsDisposed.
    ''' </summary>
    Private Sub Form1_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        MyBase.Dispose()
        Me.DestroyHandle()
    End Sub

    ''' <summary>
    ''' The command-line text is copied into its setting before INI_Save_Load(True), so the save
    ''' includes the latest edit.
    ''' </summary>
    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        optOpenCommandLine = txtOpenCommandLine.Text

        ' Only asked while a wait is running; answering No cancels the close and the wait carries
        ' on untouched.
        If Moving_Flg AndAlso MessageBox.Show("タイマー動作中ですが、待機を中止しますか？", "タイマーの停止", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            e.Cancel = True : Exit Sub
        End If
        INI_Save_Load(True)

        ' Set after saving, so a wait loop still on the stack under DoEvents jumps to long_break
        ' on its next poll instead of reaching the shutdown call.
        Cancel_Flg = True

        If cmb_ary IsNot Nothing Then
            cmb_ary.Clear()
        End If
        cmb_ary = Nothing

        If clsProcess_Ary.Process_Ary_Kanshi IsNot Nothing Then
            clsProcess_Ary.Process_Ary_Kanshi.Clear()
        End If
        clsProcess_Ary.Process_Ary_Kanshi = Nothing

        If clsProcess_Ary.Process_Ary_Send IsNot Nothing Then
            clsProcess_Ary.Process_Ary_Send.Clear()
        End If
        clsProcess_Ary.Process_Ary_Send = Nothing

    End Sub

    ''' <summary>
    ''' Loads the settings, then pushes each one into its control through range-checked setters, and
    ''' only afterwards clears form_Open_Flg so user edits start reaching the settings.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = Application.ProductName & " " & My.Application.Info.Version.ToString

        Me.Icon = My.Resources._2016_08_14_美杉_37_convert_000_

        form_Open_Flg = True

        INI_Save_Load(False)

        Dim bcs As BatteryChargeStatus

        ' Called with the loaded setting, its control and 0; the index is additionally checked
        ' against the combo's item count further down before it is applied.
        Value_Overflow_Range_Check_Set(cmbPowerControl_Flg, cmbPowerControl, 0)

        cmb_ary.Add(Me.cmbSend_Key1)
        cmb_ary.Add(Me.cmbSend_Key2)
        cmb_ary.Add(Me.cmbSend_Key3)

        ' Each key box gets a blank first entry followed by every Keys name. The name saved under
        ' the box's Name in the Data section is reselected only if it is still one of those items;
        ' otherwise the box is left blank.
        For Each i As ComboBox In cmb_ary
            i.Items.Clear()
            i.Items.Add("")
            i.Items.AddRange([Enum].GetNames(GetType(System.Windows.Forms.Keys)))

            Dim w As String = GetIni("Data", i.Name, "", ini_FileName)
            If w = "" Or i.Items.Contains(w) = False Then
                i.SelectedIndex = -1 : i.Text = ""
            Else
                i.SelectedItem = w
            End If
        Next

        ' Keeps SelectedIndex from going past the list: with 3 items, a stored 5 is greater than
        ' Count-1 = 2, so it falls back to 0.
        If cmbPowerControl.Items.Count - 1 < cmbPowerControl_Flg Then cmbPowerControl_Flg = 0

        Me.cmbPowerControl.SelectedIndex = cmbPowerControl_Flg

        ' Index 1 shows the file panel and index 2 the key-sending panel; both are placed at the
        ' same spot, so at most one is visible there.
        Me.pnlOpenFile.Visible = If(cmbPowerControl_Flg = 1, True, False)
        Me.pnlPostMessage.Visible = If(cmbPowerControl_Flg = 2, True, False)

        ' The list of target windows is fetched only when the key-sending panel is actually shown.
        If Me.pnlPostMessage.Visible Then clsProcess_Ary.Get_Proc_List_for_SendMessage()
        Me.pnlPostMessage.Left = Me.pnlOpenFile.Left : Me.pnlPostMessage.Top = Me.pnlOpenFile.Top

        label_str = Me.cmbPowerControl.SelectedItem
        Me.lblSyori1.Text = "『" & label_str & "』動作予定です。"

        chkVoice_Flg.Checked = If(Voice_Flg = 1, True, False)

        chkfrom_Command_Prompt_Run_Flg.Checked = If(from_Command_Prompt_Run_Flg = 1, True, False)

        chkhybrid_flg.Checked = If(hybrid_flg = 1, True, False)

        ' The hybrid option can be ticked only when the command-prompt option is ticked and
        ' enabled and get_OS_Version_Over1709_Flg is True.
        chkhybrid_flg.Enabled = chkfrom_Command_Prompt_Run_Flg.Checked And chkfrom_Command_Prompt_Run_Flg.Enabled And get_OS_Version_Over1709_Flg

        Value_Overflow_Range_Check_Set(Battery_Flg, Me.numBatt, 30)

        ' Unknown or NoSystemBattery disables the battery tab, and both Timer1_Tick and the
        ' battery wait check TabPage3.Enabled before reading the charge.
        bcs = SystemInformation.PowerStatus.BatteryChargeStatus
        '不明　NoSystemBattery：システムにバッテリが含まれていません　High ：高充電レベルの状態
        '　Low：低充電レベルの状態 　Critical：危機的な充電レベルの状態　Charging：充電中
        '　NoBatteryバッテリが存在していません
        If bcs = BatteryChargeStatus.Unknown Or bcs = BatteryChargeStatus.NoSystemBattery Then

            Me.TabPage3.Enabled = False : Me.Label11.Text = "◆バッテリーがないパソコンでは、この機能は使用できません。"

        End If

        ' A saved path is kept only if the file still exists; otherwise both the setting and the
        ' text box are emptied, so the open-file action later refuses to start.
        If File.Exists(optOpenFileName) Then

            Me.txtOpenFileName.Text = optOpenFileName

        Else

            optOpenFileName = "" : Me.txtOpenFileName.Text = ""

        End If


        Me.txtOpenCommandLine.Text = optOpenCommandLine

        txtMoved_Log_Set()

        ' Off_Min2 is a total in minutes, e.g. 150 splits into h = 2 and m = 30. It is rebuilt
        ' from h and m after the two calls, so the stored total matches whatever the calls leave
        ' in them.
        Dim h As Integer = Off_Min2 \ 60
        Dim m As Integer = Off_Min2 Mod 60

        Value_Overflow_Range_Check_Set(h, Me.numHour, 0)
        Value_Overflow_Range_Check_Set(m, Me.numMin, 30)
        Off_Min2 = h * 60 + m

        ' Off_Date is a time of day in minutes after midnight, e.g. 1290 is 21:30; the fallbacks
        ' passed here are the hour one hour from now and the current minute.
        h = Off_Date \ 60 : m = Off_Date Mod 60

        Value_Overflow_Range_Check_Set(h, Me.numZi, Date.Now.AddHours(1).Hour)
        Value_Overflow_Range_Check_Set(m, Me.numFun, Date.Now.Minute)
        Off_Date = h * 60 + m

        ' Wait_Flg doubles as the tab index, so only 0 to 3 are valid; anything else starts on the
        ' first tab.
        If Wait_Flg < 0 OrElse Wait_Flg > 3 Then Wait_Flg = 0
        Me.TabControl1.SelectedIndex = Wait_Flg

        Value_Overflow_Range_Check_Set(Closed_Time_Span, Me.numClosed_Time_Span, 0)

        ' Each argument has its spaces removed and "/" turned into "-", then is compared
        ' case-insensitively, so "/Shutdown" matches "-shutdown". A match runs PC_Shutdown(True)
        ' and closes the form without starting the timer, and an argument longer than 100
        ' characters stops the scan.
        Dim comargs() As String = My.Application.CommandLineArgs.ToArray

        If comargs.Length > 0 Then
            For Each cm As String In comargs
                If cm.Length > 100 Then Exit For
                cm = cm.Replace(" ", "") : cm = cm.Replace("/", "-")
                If cm.ToLower = "-shutdown" Then
                    clsShutdown.PC_Shutdown(True) : Me.Close() : Exit Sub
                End If

            Next
        End If
        ' One direct call fills the clock labels at once instead of after the first interval.
        Timer1_Tick(Nothing, Nothing) : Timer1.Enabled = True

        form_Open_Flg = False

    End Sub


    ''' <summary>
    ''' Each change handler below follows the same pattern: it ignores events fired before the
    ''' window handle exists or during loading, then copies the control into its shared setting.
    ''' </summary>
    Private Sub chkfrom_Command_Prompt_Run_Flg_CheckedChanged(sender As Object, e As EventArgs) Handles chkfrom_Command_Prompt_Run_Flg.CheckedChanged
        If Me.IsHandleCreated = False Then Exit Sub
        If form_Open_Flg = True Then Exit Sub

        from_Command_Prompt_Run_Flg = If(chkfrom_Command_Prompt_Run_Flg.Checked = True, 1, 0)

        chkhybrid_flg.Enabled = chkfrom_Command_Prompt_Run_Flg.Checked And chkfrom_Command_Prompt_Run_Flg.Enabled And get_OS_Version_Over1709_Flg

    End Sub

    ''' <summary>
    ''' Repeats the panel and label logic of Form1_Load for changes the user makes.
    ''' </summary>
    Private Sub cmbPowerControl_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPowerControl.SelectedIndexChanged
        If Me.IsHandleCreated = False Then Exit Sub
        If form_Open_Flg = True Then Exit Sub

        cmbPowerControl_Flg = cmbPowerControl.SelectedIndex

        Me.pnlOpenFile.Visible = If(cmbPowerControl_Flg = 1, True, False)
        Me.pnlPostMessage.Visible = If(cmbPowerControl_Flg = 2, True, False)

        If Me.pnlPostMessage.Visible Then clsProcess_Ary.Get_Proc_List_for_SendMessage()

        label_str = Me.cmbPowerControl.SelectedItem
        Me.lblSyori1.Text = "『" & label_str & "』動作予定です。"
    End Sub


    ''' <summary>
    ''' Refreshes the clock, the fire time of the relative timer (now plus hours×60 + minutes) and
    ''' the time left until the next occurrence of numZi:numFun. Taiki_Control stops this timer
    ''' while a wait runs.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Dim dt As Date = Date.Now
        Me.lblNow.Text = dt.Month.ToString("00") & "月" & dt.Day.ToString("00") & "日　" & dt.Hour.ToString("00") & "時" & dt.Minute.ToString("00") & "分　現在から"
        Me.lblNow2.Text = "現在:" & dt.Month.ToString("00") & "月" & dt.Day.ToString("00") & "日　" & dt.Hour.ToString("00") & "時" & dt.Minute.ToString("00") & "分"

        Dim mdt As Date = dt.AddMinutes(Me.numHour.Value * 60 + Me.numMin.Value)

        Me.lblYotei.Text = "※タイマー発動予定時刻：" & mdt.Month.ToString("00") & "月" & mdt.Day.ToString("00") & "日　" & mdt.Hour.ToString("00") & "時" & mdt.Minute.ToString("00") & "分"

        Dim dt3 As Date

        ' The target day is tomorrow when the chosen hour:minute has already been reached today.
        ' For example, at 22:10 with a target of 21:30 the hour 22 > 21 gives tomorrow, at 21:30
        ' the equal minute also gives tomorrow, and at 21:10 it stays today.
        Dim w As String = dt.Year.ToString("0000") & "/" & dt.Month.ToString("00") & "/"
        Dim nextDay As Date = dt.AddDays(1)
        If dt.Hour > Me.numZi.Value Then
            '現在の時間が事を上回った場合日付を変更
            w = nextDay.Year.ToString("0000") & "/" & nextDay.Month.ToString("00") & "/" & nextDay.Day.ToString("00")
        ElseIf dt.Hour = Me.numZi.Value AndAlso dt.Minute >= Me.numFun.Value Then
            '現在の時間が事を上回った場合日付を変更
            w = nextDay.Year.ToString("0000") & "/" & nextDay.Month.ToString("00") & "/" & nextDay.Day.ToString("00")
        Else
            w = w & dt.Day.ToString("00")
        End If

        ' The "yyyy/MM/dd HH:mm:00" string becomes a Date through Visual Basic's implicit
        ' String-to-Date conversion, which parses with the current culture.
        dt3 = w & " " & Me.numZi.Value.ToString("00") & ":" & Me.numFun.Value.ToString("00") & ":00"

        ' The target is less than a day ahead, so Hours and Minutes cover the whole gap; seconds
        ' are dropped, e.g. 21:10:45 to 21:30:00 shows 0 hours 19 minutes.
        Me.lblYotei2.Text = "※タイマー発動まで：" & (dt3 - dt).Hours.ToString & "時間" & (dt3 - dt).Minutes & "分"

        If Me.TabPage3.Enabled = True Then
            ' BatteryLifePercent is a fraction from 0 to 1; multiplying by 100 and converting to
            ' Integer rounds, e.g. 0.457 becomes 46.
            Dim percent As Integer = SystemInformation.PowerStatus.BatteryLifePercent * 100
            Me.lblBatt.Text = "※現在のバッテリー残量：" & percent.ToString() & "%"
        End If

    End Sub

    ''' <summary>
    ''' Handles both boxes, so either change recomputes the full total in minutes.
    ''' </summary>
    Private Sub numHour_ValueChanged(sender As Object, e As EventArgs) Handles numMin.ValueChanged, numHour.ValueChanged
        If Me.IsHandleCreated = False Then Exit Sub
        If form_Open_Flg = True Then Exit Sub

        Off_Min2 = Me.numHour.Value * 60 + Me.numMin.Value
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        If Me.IsHandleCreated = False Then Exit Sub
        If form_Open_Flg = True Then Exit Sub
        ' Only the four condition tabs (indexes 0 to 3) are remembered as the wait mode.
        If Me.TabControl1.SelectedIndex <= 3 Then Wait_Flg = Me.TabControl1.SelectedIndex
    End Sub


    ''' <summary>
    ''' While a wait runs, this same handler is re-entered through DoEvents and acts as the stop
    ''' button: answering Yes only sets Cancel_Flg, and the outer, still-running call notices it.
    ''' Otherwise it validates the chosen action, saves the settings and runs the wait
    ''' synchronously.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        If Moving_Flg = True Then
            If MessageBox.Show("タイマー待機を中止しますか？", "タイマーの停止", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Cancel_Flg = True : Exit Sub
            End If
            Exit Sub
        End If

        ' Makes the visible tab match the stored wait mode before the wait starts.
        Me.TabControl1.SelectedIndex = Wait_Flg

        optOpenCommandLine = txtOpenCommandLine.Text

        If cmbPowerControl_Flg = 1 Then
            If Not File.Exists(optOpenFileName) Then
                MessageBox.Show("指定条件になった際に開くファイルが指定されていないか、存在していません。" & Environment.NewLine &
                                "再度、開くファイルを指定してください。", "ファイル未指定", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

        ElseIf cmbPowerControl_Flg = 2 Then
            ' Rebuilds the key list and its log text from scratch on every start, so earlier
            ' selections don't accumulate.
            clsProcess_Ary.log_txt_pro_str = ""

            clsProcess_Ary.Send_Keys_Ary = New List(Of System.Windows.Forms.Keys)
            For Each i As ComboBox In cmb_ary
                If i.SelectedIndex >= 0 AndAlso i.SelectedItem.ToString <> "" Then

                    ' Alt, Control and Shift are mapped to the key codes Menu, ControlKey and
                    ' ShiftKey rather than to the modifier flags Keys.Alt, Keys.Control and
                    ' Keys.Shift; these three are not added to the log text.
                    If i.SelectedItem.ToString.ToLower.Trim = "alt" Then
                        clsProcess_Ary.Send_Keys_Ary.Add(Keys.Menu)
                    ElseIf i.SelectedItem.ToString.ToLower.Trim = "control" Then
                        clsProcess_Ary.Send_Keys_Ary.Add(Keys.ControlKey)
                    ElseIf i.SelectedItem.ToString.ToLower.Trim = "shift" Then
                        clsProcess_Ary.Send_Keys_Ary.Add(Keys.ShiftKey)
                    Else
                        ' Other names are matched by position. Enum.GetNames and Enum.GetValues
                        ' are both ordered by underlying value, so index w in one list lines up
                        ' with index w in the other; any exception is swallowed and that box adds
                        ' no key.
                        Try
                            Dim enumList As New List(Of String)
                            enumList.AddRange([Enum].GetNames(GetType(System.Windows.Forms.Keys)))
                            Dim ValueList As New List(Of Keys)
                            ValueList.AddRange(CType([Enum].GetValues(GetType(System.Windows.Forms.Keys)), Keys()))
                            For w As Integer = 0 To enumList.Count
                                If enumList(w) = i.SelectedItem.ToString Then
                                    clsProcess_Ary.Send_Keys_Ary.Add(ValueList(w))
                                    clsProcess_Ary.log_txt_pro_str = clsProcess_Ary.log_txt_pro_str & i.SelectedItem.ToString & " "
                                    Exit For
                                End If
                            Next
                        Catch ex As Exception

                        End Try
                    End If

                End If
            Next
            ' The chosen window is looked up by the combo's SelectedIndex in Process_Ary_Send, so
            ' that list must keep the same order as the combo items. The log text is then
            ' rewritten as "<window>に<keys>を送る".
            If clsProcess_Ary.Send_Keys_Ary.Count <= 0 Then
                MessageBox.Show("リストから送るキーを指定してください。", "キー未指定", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            Else
                If Me.cmbList_for_SendMessage.SelectedIndex >= 0 Then
                    clsProcess_Ary.Selected_hwnd = clsProcess_Ary.Process_Ary_Send(Me.cmbList_for_SendMessage.SelectedIndex).MainWindowHandle
                    clsProcess_Ary.log_txt_pro_str = cmbList_for_SendMessage.SelectedItem.ToString & "に" & clsProcess_Ary.log_txt_pro_str.Trim & "を送る"
                Else
                    MessageBox.Show("リストからキーを送るソフトを指定してください。", "ソフト未指定", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
            End If
        End If
        ' Saved before waiting so the settings survive even though the wait ends in a power
        ' action.
        INI_Save_Load(True)
        Moving_Flg = False : Cancel_Flg = False

        ' counter_t cycles from 0 to 49 and the countdown label is redrawn only at 0, roughly once
        ' every 50 polls of 50 ms (about 2.5 s). Audio_Flg keeps the sound to a single play.
        Dim counter_t As Long = 0 : Dim Audio_Flg As Boolean = False

        Select Case Wait_Flg

            Case 0
                ' Zero parts are left out of the question: Off_Min2 = 90 reads "1時間 30分 ", and 60
                ' reads just "1時間 ".
                If MessageBox.Show("このメッセージのＯＫを押した時点から、" &
                        If(Off_Min2 \ 60 = 0, "", (Off_Min2 \ 60).ToString & "時間 ") &
                        If(Off_Min2 Mod 60 = 0, "", (Off_Min2 Mod 60).ToString & "分 ") &
                        "後に、" & Environment.NewLine &
                        "『" & label_str & "』" &
                        "処理をしますか？", "タイマーセットしますか？",
                        MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

                Taiki_Control(False)

                ' The end time is fixed when the user confirms, not when the button was first
                ' pressed.
                Dim dt As Date = Date.Now.AddMinutes(Off_Min2)

                Do

                    If Cancel_Flg = True Then GoTo long_break

                    If counter_t = 0 Then
                        Dim ts As System.TimeSpan = dt - Date.Now
                        ' At 60 minutes or more it shows hours and minutes, at 1 minute or more
                        ' only minutes, and below that seconds. With voice on, the sound plays
                        ' once at 20 seconds or less, checked only on redraw polls.
                        If ts.TotalMinutes >= 60 Then
                            Me.Label4.Text = "残り " & ts.Hours.ToString & "時間" & ts.Minutes.ToString & "分"
                        ElseIf ts.TotalMinutes >= 1 Then
                            Me.Label4.Text = "残り " & ts.Minutes.ToString & "分"
                        Else
                            Dim z As Integer = CType(ts.TotalSeconds, Integer)
                            Me.Label4.Text = "残り " & z.ToString & "秒"
                            If Audio_Flg = False AndAlso Voice_Flg = 1 AndAlso z <= 20 Then clsProcess_Ary.Audio_wav_play() : Audio_Flg = True
                        End If
                    End If

                    ' Sleeping briefly and then pumping messages keeps the window responsive, so
                    ' the stop button and closing can set Cancel_Flg while this loop holds the UI
                    ' thread.
                    Thread.Sleep(50) : Application.DoEvents()

                    counter_t = (counter_t + 1) Mod 50

                Loop While dt > Date.Now

            Case 1
                ' Recomputes the target exactly as Timer1_Tick does, using the values at the
                ' moment of pressing.
                Dim dt As Date = Date.Now
                Dim dt3 As Date

                Dim w As String = dt.Year.ToString("0000") & "/" & dt.Month.ToString("00") & "/"
                Dim nextDay As Date = dt.AddDays(1)
                If dt.Hour > Me.numZi.Value Then
                    '現在の時間が事を上回った場合日付を変更
                    w = nextDay.Year.ToString("0000") & "/" & nextDay.Month.ToString("00") & "/" & nextDay.Day.ToString("00")
                ElseIf dt.Hour = Me.numZi.Value AndAlso dt.Minute >= Me.numFun.Value Then
                    '現在の時間が事を上回った場合日付を変更
                    w = nextDay.Year.ToString("0000") & "/" & nextDay.Month.ToString("00") & "/" & nextDay.Day.ToString("00")
                Else
                    w = w & dt.Day.ToString("00")
                End If

                dt3 = w & " " & Me.numZi.Value.ToString("00") & ":" & Me.numFun.Value.ToString("00") & ":00"

                ' Refuses a target that is not after the current moment.
                If (dt3 - Date.Now).TotalMinutes <= 0 Then
                    MessageBox.Show("1分に満たない時間は指定できません。", "時間間隔を増やしてください", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                If MessageBox.Show(dt3.Month.ToString & "月" & dt3.Day.ToString & "日" & dt3.Hour.ToString & "時" & dt3.Minute.ToString & "分に、" & Environment.NewLine &
                        "『" & label_str & "』処理をしますか？", "タイマーセットしますか？",
                        MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

                Taiki_Control(False)

                Do

                    If Cancel_Flg = True Then GoTo long_break

                    If counter_t = 0 Then
                        Dim ts As System.TimeSpan = dt3 - Date.Now
                        If ts.TotalMinutes > 60 Then
                            Me.Label4.Text = "残り " & ts.Hours.ToString & "時間" & ts.Minutes.ToString & "分"
                        ElseIf ts.TotalMinutes >= 1 Then
                            Me.Label4.Text = "残り " & ts.Minutes.ToString & "分"
                        Else
                            Dim z As Integer = CType(ts.TotalSeconds, Integer)
                            Me.Label4.Text = "残り " & z.ToString & "秒"
                            If Audio_Flg = False AndAlso Voice_Flg = 1 AndAlso z <= 20 Then clsProcess_Ary.Audio_wav_play() : Audio_Flg = True
                        End If

                        ' The current-time label is refreshed here by hand because Timer1 is
                        ' stopped for the whole wait.
                        dt = Date.Now : lblNow2.Text = "現在:" & dt.Month.ToString("00") & "月" & dt.Day.ToString("00") & "日　" & dt.Hour.ToString("00") & "時" & dt.Minute.ToString("00") & "分"


                    End If

                    Thread.Sleep(50) : Application.DoEvents()

                    counter_t = (counter_t + 1) Mod 50

                Loop While dt3 > Date.Now

            Case 2

                ' The selected index points into Process_Ary_Kanshi, which TabPage2_Enter fills in
                ' the same order as the combo items.
                If Me.cmbSelectSoft.SelectedIndex < 0 Then
                    MessageBox.Show("監視対象のソフトが選択されていません。" & Environment.NewLine &
                                    "枠内のコンボボックスから選択してください。", "ソフトの未選択",
                                    MessageBoxButtons.OK, MessageBoxIcon.Warning,
                                    MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)

                    Exit Sub
                End If

                Dim kansi_prc As Process = clsProcess_Ary.Process_Ary_Kanshi(cmbSelectSoft.SelectedIndex)
                ' If the chosen process is already gone, the list is rebuilt and the user has to
                ' choose again.
                If clsProcess_Ary.Check_process_running(kansi_prc.Id) = False Then
                    TabPage2_Enter(Nothing, Nothing)
                    MessageBox.Show("監視対象のソフトはすでに閉じられているか、選択できません。" & Environment.NewLine &
                                    "枠内のコンボボックスから、別のソフトを選択してください。", "ソフトの未選択",
                                    MessageBoxButtons.OK, MessageBoxIcon.Warning,
                                    MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)

                    Exit Sub
                End If


                If MessageBox.Show("このメッセージのＯＫを押した時点から、" & Environment.NewLine &
                        "「" & cmbSelectSoft.SelectedItem & "」" & Environment.NewLine & "というタイトルの窓が閉じられた後に、" & Environment.NewLine &
                        "『" & label_str & "』処理をしますか？", "タイマーセットしますか？",
                        MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

                Taiki_Control(False)
                Label4.Text = "指定ソフトの終了待機中"
                ' Polls the process by Id every 500 ms until it is no longer running, checking for
                ' a cancel after each pass.
                Do While clsProcess_Ary.Check_process_running(kansi_prc.Id) = True
                    Thread.Sleep(500) : Application.DoEvents()
                    If Cancel_Flg = True Then
                        GoTo long_break
                    End If

                Loop

                ' Closed_Time_Span is an extra delay in seconds after the exit. The elapsed
                ' milliseconds are divided by 1000 with integer division, so a value of 5 waits
                ' until 5000 ms have passed.
                If Closed_Time_Span > 0 Then
                    Label4.Text = "指定ソフト終了後の待機中"
                    Dim stopwatch As New System.Diagnostics.Stopwatch
                    stopwatch.Start()
                    Do
                        Application.DoEvents() : Thread.Sleep(10)
                        If Cancel_Flg = True Then GoTo long_break
                    Loop While stopwatch.ElapsedMilliseconds \ 1000 < Closed_Time_Span
                    stopwatch.Stop() : stopwatch = Nothing
                End If
                If Audio_Flg = False AndAlso Voice_Flg = 1 Then
                    '終わった合図をきかせてるだけ
                    clsProcess_Ary.Audio_wav_play()
                    ' The 7-second pause after the sound stays cancellable, because Cancel_Flg is
                    ' checked on every 10 ms pass.
                    Dim stopwatch As New System.Diagnostics.Stopwatch
                    stopwatch.Start()
                    Do
                        Application.DoEvents() : Thread.Sleep(10)
                        If Cancel_Flg = True Then GoTo long_break
                    Loop While stopwatch.ElapsedMilliseconds < 7000
                    stopwatch.Stop() : stopwatch = Nothing : Audio_Flg = True
                End If
            Case 3

                ' The tab was disabled at load on machines reporting no battery, so this mode
                ' cannot start there.
                If Me.TabPage3.Enabled = False Then
                    MessageBox.Show("バッテリーがないパソコンでは、この機能は使用できません。" & Environment.NewLine &
                                            "別の機能を選択してください。", "バッテリー未搭載",
                                            MessageBoxButtons.OK, MessageBoxIcon.Warning,
                                            MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
                    Exit Sub
                End If

                Dim percent As Integer = SystemInformation.PowerStatus.BatteryLifePercent * 100


                ' The threshold must be below the current charge, e.g. 25% against a threshold of
                ' 30 is refused.
                If percent <= Me.numBatt.Value Then
                    MessageBox.Show("現在のバッテリーの残量がすでに指定値を下回っています。" & Environment.NewLine &
                                                            "現在より少ない残量を選択してください。", "指定値未満",
                                                            MessageBoxButtons.OK, MessageBoxIcon.Warning,
                                                            MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
                    Exit Sub
                End If

                If MessageBox.Show("このメッセージのＯＫを押した時点から、" & Environment.NewLine &
                    "バッテリーの残量が、" & Me.numBatt.Value.ToString() & "％以下にまで低下した際に、" & Environment.NewLine &
                    "『" & label_str & "』処理をしますか？", "タイマーセットしますか？",
                    MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub


                Taiki_Control(False)

                Do

                    ' BatteryChargeStatus is a flag set, so Charging is tested as a bit. Plugging
                    ' in at any point ends the wait through long_break without performing the
                    ' action.
                    If (SystemInformation.PowerStatus.BatteryChargeStatus And BatteryChargeStatus.Charging) = BatteryChargeStatus.Charging Then
                        MessageBox.Show("バッテリーが充電中では、待機機能は使用できません。" & Environment.NewLine &
                                                            "待機状態を解除します。" & Environment.NewLine &
                                                            "充電解除後に使用してください。", "充電中は使用できません",
                                                            MessageBoxButtons.OK, MessageBoxIcon.Warning,
                                                            MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
                        GoTo long_break
                    End If

                    ' The loop exits as soon as the charge reaches the threshold or drops below
                    ' it, e.g. 30% against 30.
                    percent = SystemInformation.PowerStatus.BatteryLifePercent * 100
                    If percent <= Me.numBatt.Value Then Exit Do

                    Me.lblBatt.Text = "※現在のバッテリー残量：" & percent.ToString() & "%"

                    Me.Label4.Text = "バッテリー残量 " & percent & "% =>" & Me.numBatt.Value.ToString & "%" & Environment.NewLine & "まで待機中"

                    Thread.Sleep(50) : Application.DoEvents()

                    If Cancel_Flg Then GoTo long_break

                Loop

                If Audio_Flg = False AndAlso Voice_Flg = 1 Then
                    '終わった合図をきかせてるだけ
                    clsProcess_Ary.Audio_wav_play()
                    Dim stopwatch As New System.Diagnostics.Stopwatch
                    stopwatch.Start()
                    Do
                        Application.DoEvents() : Thread.Sleep(50)
                        If Cancel_Flg = True Then GoTo long_break
                    Loop While stopwatch.ElapsedMilliseconds < 7000
                    stopwatch.Stop() : stopwatch = Nothing : Audio_Flg = True
                End If

        End Select

        ' Reached only when a wait finishes on its own, since every cancel path jumps past it to
        ' long_break.
        clsShutdown.PC_Shutdown(False)

long_break:
        ' Runs after both a normal end and a cancel, putting the controls back into the idle
        ' state; a window closed during the wait is already disposed and is left alone.
        If Not Me.IsDisposed Then Taiki_Control(True)

    End Sub


    ''' <summary>
    ''' flg = True puts the form back into the idle state and False into the waiting state. Waiting
    ''' locks the settings controls, stops Timer1 and turns Button2 into a salmon "stop" button.
    ''' </summary>
    Private Sub Taiki_Control(flg As Boolean)

        Moving_Flg = Not flg

        Me.Label4.Visible = Not flg
        Me.lblYotei2.Visible = flg
        Me.TabControl1.Enabled = flg
        Me.cmbPowerControl.Enabled = flg
        Me.pnlOpenFile.Enabled = flg
        Me.pnlPostMessage.Enabled = flg
        Me.Timer1.Enabled = flg

        Me.Button2.BackColor = If(flg = True, Color.Snow, Color.Salmon)
        Me.Button2.Text = If(flg = True, "セット", "タイマー停止")

        ' Pumps and repaints so the changed controls show before the blocking wait loop begins.
        Application.DoEvents() : Me.Refresh() : Application.DoEvents()

    End Sub


    ''' <summary>
    ''' A chosen file is stored in both the setting and the text box; cancelling the dialog leaves
    ''' both as they were.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Using openFD As New OpenFileDialog
            With openFD

                .Multiselect = False
                .Filter = "すべてのファイル|*.*"

                If .ShowDialog = Windows.Forms.DialogResult.OK Then

                    optOpenFileName = .FileName

                    Me.txtOpenFileName.Text = optOpenFileName

                End If
            End With
        End Using

    End Sub

    ''' <summary>
    ''' Auto-repeat stepping for ten buttons. Buttons 3, 5, 9, 14 and 12 step numHour, numMin,
    ''' numBatt, numZi and numFun up, and buttons 4, 6, 10, 13 and 11 step them down. Values wrap at
    ''' the ends, e.g. past Maximum back to Minimum. Each step fires ValueChanged, so the shared
    ''' setting follows.
    ''' </summary>
    Private Sub Button3_MouseDown(sender As Object, e As MouseEventArgs) Handles Button5.MouseDown, Button6.MouseDown, Button4.MouseDown, Button3.MouseDown, Button9.MouseDown, Button14.MouseDown, Button13.MouseDown, Button11.MouseDown, Button12.MouseDown, Button10.MouseDown
        Dim rep As Boolean = True
        Dim num As NumericUpDown = Nothing
        If sender.Equals(Me.Button3) Or sender.Equals(Me.Button4) Then
            num = Me.numHour
        ElseIf sender.Equals(Me.Button5) Or sender.Equals(Me.Button6) Then
            num = Me.numMin
        ElseIf sender.Equals(Me.Button9) Or sender.Equals(Me.Button10) Then
            num = Me.numBatt
        ElseIf sender.Equals(Me.Button13) Or sender.Equals(Me.Button14) Then
            num = Me.numZi
        ElseIf sender.Equals(Me.Button11) Or sender.Equals(Me.Button12) Then
            num = Me.numFun
        End If
        Do
            Select Case True
                Case sender.Equals(Me.Button3), sender.Equals(Me.Button5), sender.Equals(Me.Button9), sender.Equals(Me.Button14), sender.Equals(Me.Button12)
                    If num.Value < num.Maximum Then
                        num.Value += 1
                    Else
                        num.Value = num.Minimum
                    End If
                Case sender.Equals(Me.Button4), sender.Equals(Me.Button6), sender.Equals(Me.Button10), sender.Equals(Me.Button11), sender.Equals(Me.Button13)
                    If num.Value > num.Minimum Then
                        num.Value -= 1
                    Else
                        num.Value = num.Maximum
                    End If

            End Select
            Application.DoEvents()
            ' MouseButtons reads the live button state, so releasing the left button ends the
            ' repeat after the current step.
            If (MouseButtons And Windows.Forms.MouseButtons.Left) <> Windows.Forms.MouseButtons.Left Then Exit Do

            ' The first pause is 500 ms and later ones 100 ms, giving a delay before fast repeat
            ' starts.
            Thread.Sleep(If(rep = True, 500, 100))
            If rep = True Then rep = Not rep

            Application.DoEvents()

        Loop While (MouseButtons And Windows.Forms.MouseButtons.Left) = Windows.Forms.MouseButtons.Left

    End Sub

    ''' <summary>
    ''' Runs on entering the tab and on Button7. It replaces Process_Ary_Kanshi with a fresh list
    ''' from Get_processes_Main and shows each process as "title : Id", keeping the combo's indexes
    ''' in step with the list. The selection is cleared so a stale choice can't be reused.
    ''' </summary>
    Private Sub TabPage2_Enter(sender As Object, e As EventArgs) Handles TabPage2.Enter, Button7.Click
        Me.cmbSelectSoft.Items.Clear()
        Application.DoEvents()

        If clsProcess_Ary.Process_Ary_Kanshi IsNot Nothing Then clsProcess_Ary.Process_Ary_Kanshi.Clear()
        clsProcess_Ary.Process_Ary_Kanshi = Nothing

        clsProcess_Ary.Process_Ary_Kanshi = clsProcess_Ary.Get_processes_Main()

        For Each i As Process In clsProcess_Ary.Process_Ary_Kanshi
            Me.cmbSelectSoft.Items.Add(i.MainWindowTitle & " : " & i.Id.ToString)
        Next
        Me.cmbSelectSoft.SelectedIndex = -1 : Me.cmbSelectSoft.Text = ""

    End Sub

    ''' <summary>
    ''' Mirrors the planned-action text onto the labels of the other three tabs.
    ''' </summary>
    Private Sub lblSyori1_TextChanged(sender As Object, e As EventArgs) Handles lblSyori1.TextChanged
        If Me.IsHandleCreated = False Then Exit Sub
        Me.lblSyori2.Text = Me.lblSyori1.Text
        Me.lblSyori3.Text = Me.lblSyori1.Text
        Me.lblSyori4.Text = Me.lblSyori1.Text
    End Sub

    Private Sub numBatt_ValueChanged(sender As Object, e As EventArgs) Handles numBatt.ValueChanged
        If Me.IsHandleCreated = False Then Exit Sub
        If form_Open_Flg = True Then Exit Sub

        ' Stores the threshold as Battery_Flg so INI_Save_Load persists it.
        Battery_Flg = Me.numBatt.Value
    End Sub

    Private Sub chkVoice_Flg_CheckedChanged(sender As Object, e As EventArgs) Handles chkVoice_Flg.CheckedChanged
        If Me.IsHandleCreated = False Then Exit Sub
        If form_Open_Flg = True Then Exit Sub

        ' Voice_Flg is stored as 1 or 0; the wait loops play the sound only when it is 1.
        Voice_Flg = If(chkVoice_Flg.Checked = True, 1, 0)
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        Me.Close()
    End Sub

    Private Sub numZi_ValueChanged(sender As Object, e As EventArgs) Handles numZi.ValueChanged, numFun.ValueChanged
        If Me.IsHandleCreated = False Then Exit Sub
        If form_Open_Flg = True Then Exit Sub

        ' Stores the clock target as minutes after midnight, the same form Form1_Load splits back
        ' into hour and minute.
        Off_Date = Me.numZi.Value * 60 + Me.numFun.Value
    End Sub

    Private Sub numClosed_Time_Span_ValueChanged(sender As Object, e As EventArgs) Handles numClosed_Time_Span.ValueChanged
        If Me.IsHandleCreated = False Then Exit Sub
        If form_Open_Flg = True Then Exit Sub

        ' The extra delay in seconds that the process wait applies after the target exits.
        Closed_Time_Span = Me.numClosed_Time_Span.Value

    End Sub

    Private Sub chkhybrid_flg_CheckedChanged(sender As Object, e As EventArgs) Handles chkhybrid_flg.CheckedChanged
        If Me.IsHandleCreated = False Then Exit Sub
        If form_Open_Flg = True Then Exit Sub

        ' Stored as 1 or 0, matching how Form1_Load reads hybrid_flg back.
        hybrid_flg = If(chkhybrid_flg.Checked = True, 1, 0)
    End Sub

    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Button16.Click
        ' Refreshes the list of windows that keys can be sent to.
        clsProcess_Ary.Get_Proc_List_for_SendMessage()

    End Sub

    ''' <summary>
    ''' Writes the choice straight to the Data section under the box's Name, the same key Form1_Load
    ''' reads to restore it.
    ''' </summary>
    Private Sub CmbSend_Key1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSend_Key1.SelectedIndexChanged, cmbSend_Key2.SelectedIndexChanged, cmbSend_Key3.SelectedIndexChanged
        If Me.IsHandleCreated = False Then Exit Sub
        If form_Open_Flg = True Then Exit Sub
        Dim cmb As ComboBox = sender
        If cmb.SelectedItem IsNot Nothing Then
            PutIni("Data", cmb.Name, cmb.SelectedItem.ToString, ini_FileName)
        End If
    End Sub

    Private Sub cmbList_for_SendMessage_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbList_for_SendMessage.SelectedIndexChanged

    End Sub
End Class
