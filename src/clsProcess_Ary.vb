''' <summary>
''' 監視対象・キー送信先のソフトの一覧と、警告音
''' </summary>
Public Class clsProcess_Ary

    ''' <summary>
    ''' ソフトを監視：cmbSelectSoftと同じ順のプロセス一覧
    ''' </summary>
    Public Shared Process_Ary_Kanshi As List(Of Process)

    ''' <summary>
    ''' キーを送る：cmbList_for_SendMessageと同じ順のプロセス一覧
    ''' </summary>
    Public Shared Process_Ary_Send As List(Of Process)

    ''' <summary>
    ''' 送るキー（押す順）
    ''' </summary>
    Public Shared Send_Keys_Ary As List(Of Keys)

    ''' <summary>
    ''' キーを送る先の窓
    ''' </summary>
    Public Shared Selected_hwnd As IntPtr

    ''' <summary>
    ''' 動作ログに残すキー送信の説明
    ''' </summary>
    Public Shared log_txt_pro_str As String = ""

    ''' <summary>
    ''' メイン画面のタイトルを持つ、起動中のプロセス一覧
    ''' </summary>
    Public Shared Function Get_processes_Main() As List(Of Process)
        ' Only processes whose main window title is not empty are kept, in the order
        ' Process.GetProcesses returns them, so processes without a titled window never reach
        ' either list.
        Dim ary As New List(Of Process)
        For Each p As Process In Process.GetProcesses()
            If p.MainWindowTitle <> "" Then ary.Add(p)
        Next
        Return ary
    End Function

    ''' <summary>
    ''' 指定IDのプロセスが動作中ならTrue
    ''' </summary>
    Public Shared Function Check_process_running(ByVal id As Integer) As Boolean
        ' GetProcessById throws when no process has this id. That exception, and any other, gives
        ' False.
        Try
            Return Not Process.GetProcessById(id).HasExited
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' キー送信先の一覧を作り直し、cmbList_for_SendMessageに同じ順で表示する
    ''' </summary>
    Public Shared Sub Get_Proc_List_for_SendMessage()
        ' The list is rebuilt before the combo box is refilled, so combo index i always names
        ' Process_Ary_Send(i). For example, a window titled "memo" with id 1234 shows as "memo :
        ' 1234".
        Process_Ary_Send = Get_processes_Main()
        With Form1.cmbList_for_SendMessage
            .Items.Clear()
            For Each i As Process In Process_Ary_Send
                .Items.Add(i.MainWindowTitle & " : " & i.Id.ToString)
            Next
        End With
    End Sub

    ''' <summary>
    ''' 警告音を鳴らす（再生の終わりは待たない）
    ''' </summary>
    Public Shared Sub Audio_wav_play()
        ' Background mode returns at once, so a caller's loop keeps running while the sound plays.
        My.Computer.Audio.Play(My.Resources.warning, AudioPlayMode.Background)
    End Sub

End Class
