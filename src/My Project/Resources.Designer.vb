Namespace My.Resources

    ''' <summary>
    ''' My Project/Resources.resx のリソースを読み込む
    ''' </summary>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("オフタイマー弐式.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        ''' <summary>
        ''' ウィンドウのアイコン
        ''' </summary>
        Friend ReadOnly Property _2016_08_14_美杉_37_convert_000_() As Global.System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("_2016_08_14_美杉_37_convert_000_"), Global.System.Drawing.Icon)
            End Get
        End Property

        ''' <summary>
        ''' タイマー動作前の警告音
        ''' </summary>
        Friend ReadOnly Property warning() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("warning")
            End Get
        End Property
    End Module
End Namespace
