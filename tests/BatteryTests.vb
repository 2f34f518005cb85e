''' <summary>
''' The 電池を監視 wait, through Form1 and the セット button, with the battery stand-in's folder.
''' </summary>
Public Class BatteryTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Clean_Up()
    End Sub

    ''' <summary>
    ''' Wait_Flg=3 chooses the battery wait, with a target of 40. The battery folder is written
    ''' before Form1.Show, so the form finds a battery when it loads.
    ''' </summary>
    Private Function Start_Battery(ByVal test_name As String, ByVal capacity As Integer, ByVal status As String) As String
        Dim dir = New_Settings(test_name, "Wait_Flg=3", "Battery_Flg=40", "cmbPowerControl_Flg=1")
        Set_Battery(dir, capacity, status)
        Form1.Show()
        optOpenFileName = Path.Combine(dir, "record.sh")
        Return dir
    End Function

    <Fact>
    Public Sub Level_falling_to_the_target_ends_in_the_action()
        Dim dir = Start_Battery("battery_falls", 50, "Discharging")
        ' A capacity file holding 50 shows as 50%.
        Assert.Equal("※現在のバッテリー残量：50%", Form1.lblBatt.Text)
        Dim captions = Answer(DialogResult.Yes)
        ' After 1.5 seconds the level drops to 40, reaching the target. That ends the wait and
        ' runs the open-file action.
        Later(1500, Sub() Set_Battery(dir, 40, "Discharging"))
        Form1.Button2.PerformClick()
        Assert.Equal({"タイマーセットしますか？"}, captions)
        Assert.NotNull(Script_Output(dir))
        Assert.Contains("record.sh", Moved_Log(4))
    End Sub

    <Fact>
    Public Sub Level_already_at_the_target_is_refused()
        ' Starting at 40, already at the target of 40, the click is refused with "指定値未満" and no
        ' wait begins.
        Dim dir = Start_Battery("battery_low", 40, "Discharging")
        Dim captions = Answer(DialogResult.OK)
        Form1.Button2.PerformClick()
        Assert.Equal({"指定値未満"}, captions)
        Assert.Null(Script_Output(dir, 1))
    End Sub

    <Fact>
    Public Sub Charging_ends_the_wait_without_the_action()
        ' The status "Charging" ends the confirmed wait with a message box instead of the action,
        ' and the button returns to セット.
        Dim dir = Start_Battery("battery_charging", 50, "Charging")
        Dim captions = Answer(DialogResult.Yes, DialogResult.OK)
        Form1.Button2.PerformClick()
        Assert.Equal({"タイマーセットしますか？", "充電中は使用できません"}, captions)
        Assert.Equal("セット", Form1.Button2.Text)
        Assert.Null(Script_Output(dir, 1))
    End Sub

    <Fact>
    Public Sub No_battery_folder_disables_the_tab()
        ' Set_Battery is never called, so the battery folder is absent, the status reads
        ' NoSystemBattery, and the battery tab is disabled.
        Start_Form("no_battery")
        Assert.False(Form1.TabPage3.Enabled)
    End Sub

End Class
