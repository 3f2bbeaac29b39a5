<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFont
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lstFontName = New System.Windows.Forms.ListBox()
        Me.SuspendLayout()
        '
        'lstFontName
        '
        Me.lstFontName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstFontName.FormattingEnabled = True
        Me.lstFontName.ItemHeight = 12
        Me.lstFontName.Location = New System.Drawing.Point(0, 0)
        Me.lstFontName.Name = "lstFontName"
        Me.lstFontName.Size = New System.Drawing.Size(244, 301)
        Me.lstFontName.TabIndex = 0
        '
        'frmFont
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(244, 301)
        Me.Controls.Add(Me.lstFontName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "frmFont"
        Me.ShowInTaskbar = False
        Me.Text = "フォントの種類"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lstFontName As System.Windows.Forms.ListBox

End Class
