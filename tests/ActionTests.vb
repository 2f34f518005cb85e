''' <summary>
''' The countdown and clock-time waits and the actions that end them (clsShutdown), through Form1
''' and the セット button.
''' </summary>
Public Class ActionTests
    Implements IDisposable

    ''' <summary>
    ''' Leftover answer timers are stopped and Form1 is closed, so the next test gets a freshly
    ''' loaded default instance.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Clean_Up()
    End Sub

    <Fact>
    Public Sub Countdown_opens_the_file_with_its_arguments_and_logs_it()
        ' Wait_Flg=0 chooses the countdown and cmbPowerControl_Flg=1 the open-file action.
        ' optOpenCommandLine becomes the arguments that record.sh echoes into the file out.
        Dim dir = Start_Form("countdown", "Wait_Flg=0", "Off_Min2=1", "cmbPowerControl_Flg=1", "optOpenCommandLine=x y")
        ' This is set after the form has loaded, so the action opens this test's script.
        optOpenFileName = Path.Combine(dir, "record.sh")
        ' Answer starts before the click, because the confirmation box it must answer opens during
        ' the click.
        Dim captions = Answer(DialogResult.Yes)
        Form1.Button2.PerformClick()
        Assert.Equal({"タイマーセットしますか？"}, captions)
        Assert.Equal("x y", Script_Output(dir))
        Assert.EndsWith("指定のファイルを開く(FileOpen) " & optOpenFileName, Moved_Log(4))
        Assert.Equal(Moved_Log(4) & Environment.NewLine, Form1.txtMoved_Log.Text)
        ' Moved_Log(4) is stored under the 1-based key Moved_Log5.
        Assert.Contains("Moved_Log5=" & Moved_Log(4), File.ReadAllLines(ini_FileName))
    End Sub

    <Fact>
    Public Sub Clock_time_sends_the_keys_and_logs_them()
        ' With under five seconds left in the minute, the test waits six seconds, so the minute
        ' taken from t is still ahead when the wait begins.
        If Date.Now.Second >= 55 Then Threading.Thread.Sleep(6000)
        Dim t = Date.Now.AddMinutes(1)
        ' Off_Date counts minutes since midnight; 13:45 becomes 13*60+45 = 825. Moved_Log5=older
        ' seeds the newest log entry.
        Start_Form("clock", "Wait_Flg=1", "Off_Date=" & (t.Hour * 60 + t.Minute), "cmbPowerControl_Flg=2",
                   "cmbSend_Key1=Control", "cmbSend_Key2=A", "Moved_Log5=older")
        Form1.cmbList_for_SendMessage.SelectedIndex = 0
        Dim target = Form1.cmbList_for_SendMessage.SelectedItem
        Dim captions = Answer(DialogResult.Yes)
        Form1.Button2.PerformClick()
        Assert.Equal({"タイマーセットしますか？"}, captions)
        ' The wait must not end before the chosen minute.
        Assert.True(Date.Now >= t.Date.AddHours(t.Hour).AddMinutes(t.Minute))
        ' The setting "Control" loads as Keys.ControlKey, and the keys keep their combo-box order.
        Assert.Equal({Keys.ControlKey, Keys.A}, clsProcess_Ary.Send_Keys_Ary.ToArray())
        ' The seeded entry moves down from index 4 to 3 when the new one is added.
        Assert.Equal("older", Moved_Log(3))
        Assert.EndsWith(target & "にAを送る", Moved_Log(4))
    End Sub

    <Fact>
    Public Sub Stop_button_cancels_the_wait()
        Dim dir = Start_Form("cancel", "Wait_Flg=0", "Off_Min2=1", "cmbPowerControl_Flg=1")
        optOpenFileName = Path.Combine(dir, "record.sh")
        ' Two Yes answers: one for the confirmation, one for the stop box that the second click
        ' brings up.
        Dim captions = Answer(DialogResult.Yes, DialogResult.Yes)
        ' The second click comes one second into the wait and cancels it before any action or log
        ' entry.
        Later(1000, Sub() Form1.Button2.PerformClick())
        Form1.Button2.PerformClick()
        Assert.Equal({"タイマーセットしますか？", "タイマーの停止"}, captions)
        Assert.Equal("セット", Form1.Button2.Text)
        Assert.True(Form1.TabControl1.Enabled)
        ' A one-second check is enough, since the script should never run.
        Assert.Null(Script_Output(dir, 1))
        Assert.Equal("", Moved_Log(4))
    End Sub

    <Fact>
    Public Sub Keys_action_needs_a_key_and_a_program()
        ' The first click is refused because no key is chosen. Then A is chosen and the program
        ' list is cleared, so the second click is refused for the missing program.
        Start_Form("keys_refused", "Wait_Flg=0", "cmbPowerControl_Flg=2")
        Dim captions = Answer(DialogResult.OK, DialogResult.OK)
        Form1.Button2.PerformClick()
        Form1.cmbSend_Key1.SelectedItem = "A"
        Form1.cmbList_for_SendMessage.SelectedIndex = -1
        Form1.Button2.PerformClick()
        Assert.Equal({"キー未指定", "ソフト未指定"}, captions)
        Assert.Equal("セット", Form1.Button2.Text)
    End Sub

    <Fact>
    Public Sub Command_line_shutdown_does_nothing_while_its_option_is_off()
        ' With the option at 0, PC_Shutdown(True) returns before any message box or log entry.
        New_Settings("command_line_off", "from_Command_Prompt_Run_Flg=0")
        INI_Save_Load(False)
        Dim captions = Answer(DialogResult.OK)
        clsShutdown.PC_Shutdown(True)
        Assert.Empty(captions)
        Assert.Equal("", Moved_Log(4))
    End Sub

    <Fact>
    Public Sub Command_line_shutdown_powers_off_with_hybrid_and_logs_it()
        New_Settings("command_line_on", "from_Command_Prompt_Run_Flg=1", "hybrid_flg=1")
        INI_Save_Load(False)
        Dim over1709 As Boolean = get_OS_Version_Over1709_Flg
        ' The OS flag is forced to True so that /hybrid does not depend on the machine. It is
        ' restored right after the call, so a failing assert cannot leave it changed.
        get_OS_Version_Over1709_Flg = True
        Dim exe_dir As String = Path.GetDirectoryName(Path.GetFullPath(Shutdown_exe_Path))
        ' The program writes its arguments by appending to Shutdown.txt, so the old file is
        ' deleted to leave only this call's line.
        File.Delete(Path.Combine(exe_dir, "Shutdown.txt"))
        clsShutdown.PC_Shutdown(True)
        get_OS_Version_Over1709_Flg = over1709
        Assert.EndsWith(": /s /t 0 /hybrid", Script_Output(exe_dir, name:="Shutdown.txt"))
        Assert.EndsWith("電源を切る(Shutdown)", Moved_Log(4))
    End Sub

End Class
