''' <summary> 時計の設定 (実行ファイルと同じフォルダの Configuration.xml に保存する) </summary>
Public Class Configuration

    ''' <summary> 時刻の表示形式 </summary>
    Public Enum ViewStyles
        ''' <summary> 24時間表示 </summary>
        FullTime
        ''' <summary> 12時間表示 </summary>
        HalfTime
    End Enum

    ''' <summary> 非表示モード </summary>
    Public Enum InvisibleStyles
        ''' <summary> なし </summary>
        None
        ''' <summary> マウスが重なると非表示 </summary>
        Hide
    End Enum

    ''' <summary> フォントの種類 </summary>
    Public FontName As String = FontFamily.GenericSansSerif.Name
    ''' <summary> 文字の色 (ARGB) </summary>
    Public FontColorArgb As Integer = Color.Black.ToArgb
    ''' <summary> 縁の色 (ARGB) </summary>
    Public EdgeColorArgb As Integer = Color.Silver.ToArgb
    ''' <summary> 太文字 </summary>
    Public Bold As Boolean = False
    ''' <summary> イタリック </summary>
    Public Italic As Boolean = False
    ''' <summary> フォントサイズ (px) </summary>
    Public FontSize As Single = 24
    ''' <summary> 縁の幅 (px) </summary>
    Public EdgeWidth As Single = 1
    ''' <summary> 時刻の表示形式 </summary>
    Public ViewStyle As ViewStyles = ViewStyles.FullTime
    ''' <summary> 秒を表示する </summary>
    Public VisibleSecond As Boolean = True
    ''' <summary> 最前面に表示する </summary>
    Public TopMost As Boolean = True
    ''' <summary> 非表示モード </summary>
    Public InvisibleStyle As InvisibleStyles = InvisibleStyles.None
    ''' <summary> 元に戻るまでの待機時間 (秒) </summary>
    Public InvisibleDelay As Double = 1

    ''' <summary> 設定ファイルのパス </summary>
    Private Shared ReadOnly Property FileName() As String
        Get
            Return IO.Path.Combine(Application.StartupPath, "Configuration.xml")
        End Get
    End Property

    ''' <summary> 設定を読み込む。読めなければ既定の設定を返す </summary>
    Public Shared Function Load() As Configuration
        Dim config As Configuration = CType(ObjXmlSerializer.Read(FileName, GetType(Configuration)), Configuration)
        If config Is Nothing Then
            config = New Configuration
        End If
        Return config
    End Function

    ''' <summary> 設定を保存する </summary>
    Public Shared Sub Save(ByVal config As Configuration)
        ObjXmlSerializer.Write(config, FileName, GetType(Configuration))
    End Sub

End Class
