''' <summary> フォントの種類を選ぶウィンドウ </summary>
Public Class frmFont

    ''' <summary> 設定 </summary>
    Dim CurrentConfig As Configuration

    ''' <summary> フォントが選ばれた時に発生するイベント </summary>
    Public Event Changed()

    ''' <summary> インストールされているフォントを一覧にして、今のフォントを選ぶ </summary>
    Sub New(ByVal config As Configuration)

        MyBase.New()

        ' Holds the caller's Configuration object itself, so each later selection is written
        ' straight into the settings the caller passed in.
        Me.CurrentConfig = config

        ' Windows フォーム デザイナーが必要です。
        InitializeComponent()

        ' 同じ名前のフォントが複数返ることがあるので一つにまとめる
        For Each family As FontFamily In FontFamily.Families
            If Not Me.lstFontName.Items.Contains(family.Name) Then
                Me.lstFontName.Items.Add(family.Name)
            End If
        Next
        ' Setting SelectedItem here already runs the SelectedIndexChanged handler, which writes
        ' the same name back and raises Changed before any outside handler can be attached to this
        ' new window.
        Me.lstFontName.SelectedItem = config.FontName

    End Sub

    ''' <summary> フォントが選ばれた時のイベントハンドラ </summary>
    Private Sub lstFontName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstFontName.SelectedIndexChanged
        Me.CurrentConfig.FontName = CStr(Me.lstFontName.SelectedItem)
        RaiseEvent Changed()
    End Sub

End Class
