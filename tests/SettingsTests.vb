''' <summary>
''' The settings file: modMain's INI_Save_Load through the kernel32 stand-in, and Form1 loading and
''' saving it.
''' </summary>
Public Class SettingsTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Clean_Up()
    End Sub

    <Fact>
    Public Sub Settings_round_trip()
        ' The settings file starts with only the [Data] header.
        New_Settings("round_trip")
        cmbPowerControl_Flg = 2 : Off_Min2 = 95 : optOpenCommandLine = "a b" : Moved_Log(4) = "log line"
        ' The values are saved, cleared in memory, then loaded back. Each must return as saved.
        INI_Save_Load(True)
        cmbPowerControl_Flg = 0 : Off_Min2 = 0 : optOpenCommandLine = "" : Moved_Log(4) = ""
        INI_Save_Load(False)
        Assert.Equal(2, CInt(cmbPowerControl_Flg))
        Assert.Equal(95, Off_Min2)
        Assert.Equal("a b", optOpenCommandLine)
        Assert.Equal("log line", Moved_Log(4))
    End Sub

    <Fact>
    Public Sub Damaged_value_resets_every_setting_and_rewrites_the_file()
        ' One value that cannot be read, Off_Min2=abc, resets every setting to its default:
        ' cmbPowerControl_Flg goes from 2 to 0, Voice_Flg from 1 to 0, and Off_Min2 to 30. The
        ' defaults are then written back to the file.
        New_Settings("damaged", "cmbPowerControl_Flg=2", "Voice_Flg=1", "Off_Min2=abc")
        INI_Save_Load(False)
        Assert.Equal(0, CInt(cmbPowerControl_Flg))
        Assert.Equal(0, CInt(Voice_Flg))
        Assert.Equal(30, Off_Min2)
        Dim lines = File.ReadAllLines(ini_FileName)
        Assert.Contains("Off_Min2=30", lines)
        Assert.Contains("cmbPowerControl_Flg=0", lines)
    End Sub

    <Fact>
    Public Sub Empty_value_reads_back_as_the_default()
        ' An empty value reads as the default 30 and replaces the 50 held in memory.
        New_Settings("empty", "Battery_Flg=")
        Battery_Flg = 50
        INI_Save_Load(False)
        Assert.Equal(30, Battery_Flg)
    End Sub

    <Fact>
    Public Sub Range_check_of_combo_box_numeric_box_and_other_controls()
        Dim cmb As New ComboBox
        cmb.Items.AddRange({"a", "b", "c"})
        Dim v As Integer = 2
        ' With three items, index 2 is in range and kept. Index 3 is out of range and becomes the
        ' default 0.
        Value_Overflow_Range_Check_Set(v, cmb, 0)
        Assert.Equal(2, v)
        v = 3
        Value_Overflow_Range_Check_Set(v, cmb, 0)
        Assert.Equal(0, v)

        ' Between 1 and 59, 60 is out of range. Both the variable and the control's Value become
        ' the default 30.
        Dim num As New NumericUpDown With {.Minimum = 1, .Maximum = 59}
        v = 60
        Value_Overflow_Range_Check_Set(v, num, 30)
        Assert.Equal(30, v)
        Assert.Equal(30D, num.Value)

        v = 5
        ' For a Label, the value 5 is replaced by the default 7.
        Value_Overflow_Range_Check_Set(v, New Label, 7)
        Assert.Equal(7, v)
    End Sub

    <Fact>
    Public Sub Window_loads_the_settings_and_saves_changes_on_close()
        ' Off_Min2=95 should show as 1 h 35 min, and Off_Date=1350 as 22:30, since 1350 =
        ' 22*60+30.
        Dim dir = Start_Form("window", "Wait_Flg=1", "Off_Min2=95", "Off_Date=1350", "cmbPowerControl_Flg=1",
                             "optOpenCommandLine=-v", "cmbSend_Key1=A", "Voice_Flg=1", "from_Command_Prompt_Run_Flg=1",
                             "Battery_Flg=40", "Moved_Log5=old line")
        With Form1
            ' Wait_Flg=1 selects the second tab.
            Assert.Equal(1, .TabControl1.SelectedIndex)
            Assert.Equal({1D, 35D, 22D, 30D, 40D}, {.numHour.Value, .numMin.Value, .numZi.Value, .numFun.Value, .numBatt.Value})
            Assert.Equal(1, .cmbPowerControl.SelectedIndex)
            Assert.True(.pnlOpenFile.Visible)
            Assert.Equal("-v", .txtOpenCommandLine.Text)
            Assert.Equal("A", .cmbSend_Key1.SelectedItem)
            Assert.True(.chkVoice_Flg.Checked And .chkfrom_Command_Prompt_Run_Flg.Checked)
            Assert.Equal("old line" & Environment.NewLine, .txtMoved_Log.Text)
            Assert.Equal(Application.ProductName & " " & My.Application.Info.Version.ToString, .Text)

            ' Tab 0 saves as Wait_Flg=0. With the hour still 1, setting minutes to 10 saves
            ' Off_Min2 as 60+10 = 70. Closing the window writes these changes.
            .TabControl1.SelectedIndex = 0
            .numMin.Value = 10
            .cmbPowerControl.SelectedIndex = 2
            .cmbSend_Key2.SelectedItem = "B"
            .Close()
        End With
        Dim lines = File.ReadAllLines(Path.Combine(dir, "settings.ini"))
        Assert.Contains("Wait_Flg=0", lines)
        Assert.Contains("Off_Min2=70", lines)
        Assert.Contains("cmbPowerControl_Flg=2", lines)
        Assert.Contains("cmbSend_Key2=B", lines)
    End Sub

End Class
