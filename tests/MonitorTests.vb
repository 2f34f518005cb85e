''' <summary>
''' The ソフトを監視 wait, through Form1 and the セット button, on a program the test starts.
''' </summary>
Public Class MonitorTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Clean_Up()
    End Sub

    ''' <summary>
    ''' Refreshes the list with リストの更新 and chooses the program p.
    ''' </summary>
    Private Sub Choose(ByVal p As Process)
        ' The list is refreshed first so it includes p. The index is found by the " : id" suffix
        ' the items use, and is -1 if p is not listed.
        Form1.Button7.PerformClick()
        Form1.cmbSelectSoft.SelectedIndex = Form1.cmbSelectSoft.Items.Cast(Of String).ToList.FindIndex(Function(s) s.EndsWith(" : " & p.Id))
    End Sub

    <Fact>
    Public Sub Action_runs_after_the_chosen_program_closes()
        Dim dir = Start_Form("monitor", "Wait_Flg=2", "cmbPowerControl_Flg=1", "Closed_Time_Span=0")
        optOpenFileName = Path.Combine(dir, "record.sh")
        ' sleep lives about two seconds. The click returns only after it has exited, as the
        ' HasExited check shows.
        Dim p = Process.Start("sleep", "2")
        Choose(p)
        Dim captions = Answer(DialogResult.Yes)
        Form1.Button2.PerformClick()
        Assert.True(p.HasExited)
        Assert.Equal({"タイマーセットしますか？"}, captions)
        Assert.NotNull(Script_Output(dir))
    End Sub

    <Fact>
    Public Sub Set_without_a_running_program_is_refused()
        Dim dir = Start_Form("monitor_refused", "Wait_Flg=2", "cmbPowerControl_Flg=1")
        optOpenFileName = Path.Combine(dir, "record.sh")
        Dim captions = Answer(DialogResult.OK, DialogResult.OK)
        ' The first click, with no program chosen, is refused with "ソフトの未選択".
        Form1.Button2.PerformClick()

        Dim p = Process.Start("sleep", "1")
        Choose(p)
        Assert.True(Form1.cmbSelectSoft.SelectedIndex >= 0)
        ' The chosen program exits before the second click, which is refused the same way. The
        ' refreshed list then no longer holds its id.
        p.WaitForExit()
        Form1.Button2.PerformClick()
        Assert.Equal({"ソフトの未選択", "ソフトの未選択"}, captions)
        Assert.DoesNotContain(Form1.cmbSelectSoft.Items.Cast(Of String), Function(s) s.EndsWith(" : " & p.Id))
        Assert.Null(Script_Output(dir, 1))
    End Sub

End Class
