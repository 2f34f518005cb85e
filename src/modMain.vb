' Holds the program's shared settings as public module fields and saves them to, or loads them
' from, an ini file next to the executable through the kernel32 private-profile functions.
' INI_Save_Load drives this: it builds the full ini path, then either reads each key through
' GetIni or writes every field through PutIni. It writes defaults back when loading fails. Some
' fields are computed once when the module initializes: the executable folder, whether
' Shutdown.exe exists, and an OS release check read from the registry. Other helpers clamp values
' to a control's range, rebuild the log textbox from Moved_Log, and open a help file.
Imports System.Text

Module modMain

    ''' <summary>
    ''' 指定パスのデータを書き込む
    ''' </summary>
    ''' <param name="lpAppName">セクション </param>
    ''' <param name="lpKeyName">キー</param>
    ''' <param name="lpString">書込データ</param>
    ''' <param name="lpFileName">書込ファイル</param>
    ''' <returns>書き込みに成功した場合はTrue</returns>
    Public Declare Auto Function WritePrivateProfileString Lib "kernel32.dll" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Boolean
    ''' <summary>
    ''' 指定パスのデータを取り出す。GetPrivateProfileString関数
    ''' </summary>
    ''' <param name="lpAppName">セクション名</param>
    ''' <param name="lpKeyName">キー名</param>
    ''' <param name="lpDefault">デフォルト値</param>
    ''' <param name="lpReturnedString">格納先</param>
    ''' <param name="nSize">ノードに取得できる値量</param>
    ''' <param name="lpFileName">ファイル命</param>
    Public Declare Auto Function GetPrivateProfileString Lib "kernel32.dll" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer

    ''' <summary>
    ''' INI_Save_Load joins this folder with ini_FileName2, so the settings file always sits beside
    ''' the executable.
    ''' </summary>
    Public ReadOnly App_Path As String = System.IO.Path.GetDirectoryName(System.Windows.Forms.Application.ExecutablePath)

    ''' <summary>
    ''' シャットダウンとか、再起動とかの文字列不要に
    ''' オフタイマーを直接動かせるようにするには、必要となる「強制終了」に使用される、Shutdown.exeが、存在するか？
    ''' ない場合は使用できないと判断
    ''' </summary>
    Public ReadOnly Shutdown_exe_Path As String = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.System), "Shutdown.exe")
    ''' <summary>
    ''' Evaluated once at module initialization, so adding or removing Shutdown.exe later does not
    ''' change this flag.
    ''' </summary>
    Public ReadOnly Shutdown_exe_Exists As Boolean = System.IO.File.Exists(Shutdown_exe_Path)


    ''' <summary>
    ''' Runs the registry check once, when the module is first touched.
    ''' </summary>
    Public get_OS_Version_Over1709_Flg As Boolean = get_OS_Version_Over1709()

    ''' <summary>
    ''' Bare file name only; ini_FileName stays empty until INI_Save_Load combines this with
    ''' App_Path.
    ''' </summary>
    Public ini_FileName2 As String = System.Windows.Forms.Application.ProductName & ".ini"
    ''' <summary>
    ''' 設定iniファイル名
    ''' </summary>
    Public ini_FileName As String = ""

    ''' <summary>
    ''' 設定保存時に使用
    ''' </summary>
    Public cmbPowerControl_Flg As Byte

    ''' <summary>
    ''' コマンドラインから呼び出された場合のフラグ
    ''' </summary>
    Public from_Command_Prompt_Run_Flg As Byte = 0

    ''' <summary>
    ''' オプション設定保存時に使用 起動するプログラム名
    ''' </summary>
    Public optOpenFileName As String = ""

    ''' <summary>
    ''' オプション設定保存時に使用 起動するプログラム名のコマンドライン
    ''' </summary>
    Public optOpenCommandLine As String = ""

    ''' <summary>
    ''' オプション設定保存時に使用 バッテリー駆動時に「動作中断する」
    ''' </summary>
    Public Battery_Flg As Integer = 0

    ''' <summary>
    ''' オプション設定保存時に使用 音声案内フラグ
    ''' </summary>
    Public Voice_Flg As Byte = 0

    ''' <summary>
    ''' オプション設定保存時に使用 蓋を閉じた時のハイブリッドスリープ動作を有効にするフラグ
    ''' </summary>
    Public Closed_Time_Span As Integer = 0
    ''' <summary>
    ''' Loaded and saved under the Data section like the other fields; a stored value above 255
    ''' makes CByte throw during load, which resets every field to its default.
    ''' </summary>
    Public hybrid_flg As Byte = 0

    ''' <summary>
    ''' 設定保存時に使用 動作履歴（Nothingは、Monoでは設定ファイルへ書けないため空文字で始める）
    ''' </summary>
    Public Moved_Log() As String = {"", "", "", "", ""}


    ''' <summary>
    ''' 設定保存時に使用 .. 分後
    ''' </summary>
    Public Off_Min2 As Integer = 30

    ''' <summary>
    ''' 設定保存時に使用 DateTimePickerでの時刻指定時
    ''' </summary>
    Public Off_Date As Integer = Date.Now.AddHours(1).Hour * 60 + Date.Now.Minute

    ''' <summary>
    ''' 設定保存時に使用 スタンバイ中に予約をキャンセルした（再開した）場合に起動する
    ''' </summary>
    Public Wait_Flg As Byte = 0

    ' Returnバッファーのサイズ
    Private max_ini_length As Integer = 5120

    ''' <summary>
    ''' iniファイル書込
    ''' </summary>
    Public Sub PutIni(ByVal ApName As String, ByVal KeyName As String, ByVal Param As String, ByVal Filename As String)

        '保存先ディレクトリの有無や長さ制限のチェック
        If (System.IO.Directory.Exists(System.IO.Path.GetDirectoryName(Filename)) = True AndAlso ApName.Length <= max_ini_length AndAlso KeyName.Length <= max_ini_length AndAlso Filename.Length <= max_ini_length) Then
            'キーの書き込み
            WritePrivateProfileString(ApName, KeyName, Param, Filename)
        End If
    End Sub

    ''' <summary>
    ''' Returns the stored value, or Defaults when the directory is missing, any argument exceeds
    ''' max_ini_length, the stored value is empty, or anything throws.
    ''' </summary>
    Public Function GetIni(ByVal ApName As String, ByVal KeyName As String, ByVal Defaults As String, ByVal Filename As String) As String
        Try
            'ディレクトリの存在を確認 (存在しないのにProfile関数をコールするとアプリケーションがハングアップする
            If (System.IO.Directory.Exists(System.IO.Path.GetDirectoryName(Filename)) = False Or ApName.Length > max_ini_length Or KeyName.Length > max_ini_length Or Defaults.Length > max_ini_length Or Filename.Length > max_ini_length) Then
                Return Defaults
            End If

            Dim rdm As New Random()
            ' The buffer is 5120 spaces plus 0 to 49 more, and its length is passed as nSize so
            ' the API cannot write past it.
            Dim RetBuf As String = "".PadRight(max_ini_length + rdm.Next(50)) '50はデフォルト最大文字数分
            rdm = Nothing
            GetPrivateProfileString(ApName, KeyName, Defaults, RetBuf, RetBuf.Length, Filename)

            ' The API ends the value with a NUL. For a stored "45" the NUL is at index 2 and "45"
            ' is returned. An empty value puts the NUL at index 0, fails the test, and falls
            ' through to Defaults.
            If RetBuf.IndexOf(Convert.ToChar(0)) > 0 Then
                Return RetBuf.Substring(0, RetBuf.IndexOf(Convert.ToChar(0)))
            End If
        Catch ex As Exception
        End Try
        ' Also reached after any exception is swallowed above.
        Return Defaults
    End Function

    ''' <summary>
    ''' When Save_Flg is False, a successful load exits without writing. A missing file or any
    ''' failed conversion resets the fields and then falls through to the save block, which creates
    ''' or repairs the file. Moved_Log is not reset there, so its current contents are written as
    ''' they are.
    ''' </summary>
    Public Sub INI_Save_Load(ByVal Save_Flg As Boolean)

        ' Recomputed on every call, so ini_FileName is valid only after the first call.
        ini_FileName = System.IO.Path.Combine(App_Path, ini_FileName2)

        If (Save_Flg = False) Then
            If (System.IO.File.Exists(ini_FileName) = True) Then
                Try
                    'Load
                    cmbPowerControl_Flg = CByte(GetIni("Data", "cmbPowerControl_Flg", 0, ini_FileName))
                    ' Numeric defaults are implicitly converted to strings. Non-numeric text in
                    ' the file makes CByte or CInt throw, which is caught below.
                    from_Command_Prompt_Run_Flg = CByte(GetIni("Data", "from_Command_Prompt_Run_Flg", 0, ini_FileName))
                    Off_Min2 = CInt(GetIni("Data", "Off_Min2", 30, ini_FileName))
                    ' Example of the default: at 14:25 it is 15*60+25 = 925. At 23:10 the hour
                    ' wraps to 0, giving 10.
                    Off_Date = GetIni("Data", "Off_Date", Date.Now.AddHours(1).Hour * 60 + Date.Now.Minute, ini_FileName)
                    Wait_Flg = CByte(GetIni("Data", "Wait_Flg", 0, ini_FileName))
                    optOpenFileName = GetIni("Data", "optOpenFileName", "", ini_FileName)
                    optOpenCommandLine = GetIni("Data", "optOpenCommandLine", "", ini_FileName)
                    ' The load default is 30 and the reset below also uses 30, although the field
                    ' initializer is 0.
                    Battery_Flg = CInt(GetIni("Data", "Battery_Flg", 30, ini_FileName))
                    Voice_Flg = CByte(GetIni("Data", "Voice_Flg", 0, ini_FileName))
                    Closed_Time_Span = CInt(GetIni("Data", "Closed_Time_Span", 0, ini_FileName))
                    hybrid_flg = CByte(GetIni("Data", "hybrid_flg", 0, ini_FileName))

                    ' Keys Moved_Log1 to Moved_Log5 map to indexes 0 to 4.
                    For i = 0 To 4
                        Moved_Log(i) = GetIni("Data", "Moved_Log" & (i + 1).ToString, "", ini_FileName)
                    Next
                    ' Skips the save block so a good load does not rewrite the file.
                    Exit Sub
                Catch ex As Exception
                End Try
            End If

            'ファイルがない場合、読込に失敗した場合は既定値を保存
            cmbPowerControl_Flg = 0
            from_Command_Prompt_Run_Flg = 0
            Off_Min2 = 30
            Off_Date = Date.Now.AddHours(1).Hour * 60 + Date.Now.Minute
            Wait_Flg = 0
            optOpenFileName = ""
            optOpenCommandLine = ""
            ' Kept equal to the load default above so a reset and a missing key give the same
            ' value.
            Battery_Flg = 30
            Voice_Flg = 0
            Closed_Time_Span = 0
            hybrid_flg = 0
        End If

        'Save
        PutIni("Data", "cmbPowerControl_Flg", cmbPowerControl_Flg.ToString, ini_FileName)
        ' PutIni silently does nothing if the directory is missing or a name is too long. The
        ' Boolean from WritePrivateProfileString is ignored, so write failures are not reported.
        PutIni("Data", "from_Command_Prompt_Run_Flg", from_Command_Prompt_Run_Flg.ToString, ini_FileName)
        PutIni("Data", "Off_Min2", Off_Min2.ToString, ini_FileName)
        PutIni("Data", "Off_Date", Off_Date.ToString, ini_FileName)
        PutIni("Data", "Wait_Flg", Wait_Flg.ToString, ini_FileName)
        PutIni("Data", "optOpenFileName", optOpenFileName, ini_FileName)
        PutIni("Data", "optOpenCommandLine", optOpenCommandLine, ini_FileName)
        PutIni("Data", "Battery_Flg", Battery_Flg.ToString, ini_FileName)
        PutIni("Data", "Voice_Flg", Voice_Flg.ToString, ini_FileName)
        PutIni("Data", "Closed_Time_Span", Closed_Time_Span.ToString, ini_FileName)
        PutIni("Data", "hybrid_flg", hybrid_flg.ToString, ini_FileName)

        For i = 0 To 4
            PutIni("Data", "Moved_Log" & (i + 1).ToString, Moved_Log(i), ini_FileName)
        Next
    End Sub

    ''' <summary>
    ''' Joins the executing assembly's folder, a backslash and the given relative name. If that file
    ''' exists, Process.Start opens it with its associated program; otherwise a warning box names
    ''' the missing file.
    ''' </summary>
    Public Sub Help_File_txt_Open(ByVal Help_FilePath As String)
        Dim statfn As String = System.IO.Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly().Location) & "\" & Help_FilePath
        If (System.IO.File.Exists(statfn) = True) Then
            System.Diagnostics.Process.Start(statfn)
        Else
            MessageBox.Show("残念ながら、" & Help_FilePath & "ファイルが、見つかりません。", Help_FilePath & "の喪失", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub


    ''' <summary>
    ''' IniFileおよびアプリケーションの設定より取得できる値が取得時の設定値より範囲外の時デフォルト値を返す
    ''' </summary>
    ''' <param name="CheckValue">チェックする値</param>
    ''' <param name="Range_Object">範囲指定のオブジェクト</param>
    ''' <param name="Default_Value">デフォルト値</param>
    ''' <remarks>Items、Minimum、Maximumのいずれかのプロパティを持つオブジェクトを指定</remarks>
    Public Sub Value_Overflow_Range_Check_Set(ByRef CheckValue As Integer, ByVal Range_Object As Object, ByVal Default_Value As Integer)
        ' Range_Object is late-bound, so a missing Items, Minimum, Maximum or Value member throws
        ' and the catch below sets the default.
        Try
            If (Range_Object IsNot Nothing) Then
                ' Any type whose name contains "combobox" in any case takes this branch. Example:
                ' with 3 items a value of 5 exceeds 2 and becomes Default_Value. Only the upper
                ' bound is tested here, and the control's selection is not changed.
                If (Range_Object.GetType().Name.ToLower.IndexOf("combobox") >= 0) Then
                    If (CheckValue > Range_Object.Items.Count - 1) Then
                        CheckValue = Default_Value
                    End If
                Else
                    ' Example: Minimum 1, Maximum 120, value 0 becomes Default_Value, which is
                    ' then pushed into the control's Value.
                    If (CheckValue < Range_Object.Minimum OrElse CheckValue > Range_Object.Maximum) Then
                        CheckValue = Default_Value
                    End If
                    Range_Object.Value = CheckValue
                End If
            End If
        Catch ex As Exception
            CheckValue = Default_Value
        End Try
    End Sub

    ''' <summary>
    ''' txtMoved_Logの文章を最新のMoved_Log(4)より作成
    ''' </summary>
    Public Sub txtMoved_Log_Set()
        ' Uses the default instance of Form1.
        With Form1
            Dim sb = New System.Text.StringBuilder
            For i = 0 To 4
                ' Non-empty entries are appended in index order, each followed by a newline.
                ' {"a","","b","",""} gives "a" newline "b" newline.
                sb.Append(If(Moved_Log(i) <> "", Moved_Log(i) & Environment.NewLine, ""))
            Next
            .txtMoved_Log.Text = sb.ToString
            sb = Nothing
        End With
    End Sub


    ''' <summary>
    ''' OSバージョンが1709以降であるか確認する
    ''' </summary>
    Public Function get_OS_Version_Over1709() As Boolean
        Try
            ' Opens the key read-only. A missing key returns False without throwing.
            Using oOSV = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion", False)
                If oOSV Is Nothing Then
                    Return False
                End If
                Dim CurrentVersion = DirectCast(oOSV.GetValue("CurrentVersion"), String)
                Dim lngCurrentVersion = 0.0!
                ' CurrentVersion is parsed as Single. Only 6.3 or higher goes on to the ReleaseId
                ' test.
                If Single.TryParse(CurrentVersion, lngCurrentVersion) AndAlso lngCurrentVersion >= 6.3 Then
                    Dim ReleaseId = DirectCast(oOSV.GetValue("ReleaseId"), String)
                    lngCurrentVersion = 0.0!
                    ' Example: ReleaseId "1803" returns True and "1703" returns False. A missing
                    ' ReleaseId gives Nothing, TryParse fails, and the result is False.
                    If Single.TryParse(ReleaseId, lngCurrentVersion) AndAlso lngCurrentVersion >= 1709 Then
                        oOSV.Close()
                        Return True
                    End If
                End If
                oOSV.Close()
                Return False
            End Using
        Catch ex As Exception
        End Try
        ' Any registry or cast exception ends here as False.
        Return False
    End Function

End Module
