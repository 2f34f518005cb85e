''' <summary>
''' 指定の時が来た際の動作（電源を切る、ファイルを開く、キーを送る）と動作ログ
''' </summary>
Public Class clsShutdown

    ''' <summary>
    ''' 指定の窓へメッセージを送る
    ''' </summary>
    Private Declare Auto Function PostMessage Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As Boolean

    ''' <summary>
    ''' These are the Windows key-down and key-up message numbers. wParam carries the virtual-key
    ''' code of the Keys value.
    ''' </summary>
    Private Const WM_KEYDOWN As Integer = &H100
    Private Const WM_KEYUP As Integer = &H101

    ''' <summary>
    ''' cmbPowerControl_Flgの動作をする
    ''' </summary>
    ''' <param name="Command_Prompt_Flg">コマンドライン（-shutdown）からの場合はTrue：外部コマンドプロント機能が有効な時だけ電源を切る</param>
    Public Shared Sub PC_Shutdown(ByVal Command_Prompt_Flg As Boolean)

        ' From the command line, nothing happens unless from_Command_Prompt_Run_Flg is 1: no
        ' message box and no log entry.
        If Command_Prompt_Flg = True AndAlso from_Command_Prompt_Run_Flg <> 1 Then Exit Sub

        ' A command-line call always powers off (action 0), whatever cmbPowerControl_Flg holds.
        Dim Power_Flg As Byte = If(Command_Prompt_Flg = True, 0, cmbPowerControl_Flg)

        If Power_Flg = 0 AndAlso Shutdown_exe_Exists = False Then
            MessageBox.Show("Shutdown.exeが見つからないため、電源を切る機能は使用できません。", "Shutdown.exeの喪失", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Power_Flg also indexes the cmbPowerControl items. For action 1, the entry reads
        ' "指定のファイルを開く(FileOpen)" followed by the file name.
        Dim log_str As String = Form1.cmbPowerControl.Items(Power_Flg).ToString
        If Power_Flg = 1 Then log_str = log_str & " " & optOpenFileName
        If Power_Flg = 2 Then log_str = log_str & " " & clsProcess_Ary.log_txt_pro_str

        '動作ログ：最新をMoved_Log(4)に、最も古いものは消える
        For i = 0 To 3
            Moved_Log(i) = Moved_Log(i + 1)
        Next
        Moved_Log(4) = Date.Now.ToString("yyyy/MM/dd HH:mm:ss") & " " & log_str
        ' The entry is saved and shown before the action starts, so it is logged even if
        ' Process.Start then throws.
        INI_Save_Load(True)
        txtMoved_Log_Set()

        Select Case Power_Flg
            Case 0
                ' /hybrid is added only when hybrid_flg is 1, the command-line option is 1 and the
                ' OS flag is True. With all three set, the arguments are "/s /t 0 /hybrid".
                Dim hybrid As Boolean = hybrid_flg = 1 AndAlso from_Command_Prompt_Run_Flg = 1 AndAlso get_OS_Version_Over1709_Flg
                Process.Start(Shutdown_exe_Path, "/s /t 0" & If(hybrid, " /hybrid", ""))
            Case 1
                Process.Start(optOpenFileName, optOpenCommandLine)
            Case 2
                ' Keys go down in list order and come up in reverse. For Control then A, the
                ' window gets Control down, A down, A up, Control up, as for a held shortcut. No
                ' PostMessage result is checked.
                For Each k As Keys In clsProcess_Ary.Send_Keys_Ary
                    PostMessage(clsProcess_Ary.Selected_hwnd, WM_KEYDOWN, New IntPtr(k), IntPtr.Zero)
                Next
                For i = clsProcess_Ary.Send_Keys_Ary.Count - 1 To 0 Step -1
                    PostMessage(clsProcess_Ary.Selected_hwnd, WM_KEYUP, New IntPtr(clsProcess_Ary.Send_Keys_Ary(i)), IntPtr.Zero)
                Next
        End Select

    End Sub

End Class
