<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfig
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.btnFontColor = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.picFontColor = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnFontName = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtFontName = New System.Windows.Forms.TextBox()
        Me.chkItalic = New System.Windows.Forms.CheckBox()
        Me.chkBold = New System.Windows.Forms.CheckBox()
        Me.picEdgeColor = New System.Windows.Forms.PictureBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnEdgeColor = New System.Windows.Forms.Button()
        Me.txtEdgeWidth = New System.Windows.Forms.TextBox()
        Me.txtFontSize = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkTopMost = New System.Windows.Forms.CheckBox()
        Me.chkVisibleSecond = New System.Windows.Forms.CheckBox()
        Me.radioViewStyle_HalfTime = New System.Windows.Forms.RadioButton()
        Me.radioViewStyle_FullTime = New System.Windows.Forms.RadioButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtInvisibleDelay = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.radioInvisibleStyle_Hide = New System.Windows.Forms.RadioButton()
        Me.radioInvisibleStyle_None = New System.Windows.Forms.RadioButton()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.btnOK = New System.Windows.Forms.Button()
        CType(Me.picFontColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.picEdgeColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'ColorDialog1
        '
        Me.ColorDialog1.AnyColor = True
        Me.ColorDialog1.FullOpen = True
        '
        'btnFontColor
        '
        Me.btnFontColor.Location = New System.Drawing.Point(96, 51)
        Me.btnFontColor.Name = "btnFontColor"
        Me.btnFontColor.Size = New System.Drawing.Size(72, 23)
        Me.btnFontColor.TabIndex = 1
        Me.btnFontColor.Text = "変更"
        Me.btnFontColor.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "文字の色"
        '
        'picFontColor
        '
        Me.picFontColor.BackColor = System.Drawing.Color.White
        Me.picFontColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picFontColor.Location = New System.Drawing.Point(70, 53)
        Me.picFontColor.Name = "picFontColor"
        Me.picFontColor.Size = New System.Drawing.Size(20, 20)
        Me.picFontColor.TabIndex = 2
        Me.picFontColor.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 84)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 12)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "縁の色"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 116)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(67, 12)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "フォントサイズ"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnFontName)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txtFontName)
        Me.GroupBox1.Controls.Add(Me.chkItalic)
        Me.GroupBox1.Controls.Add(Me.chkBold)
        Me.GroupBox1.Controls.Add(Me.picEdgeColor)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.btnEdgeColor)
        Me.GroupBox1.Controls.Add(Me.txtEdgeWidth)
        Me.GroupBox1.Controls.Add(Me.txtFontSize)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.picFontColor)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.btnFontColor)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(356, 147)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "フォント"
        '
        'btnFontName
        '
        Me.btnFontName.Location = New System.Drawing.Point(278, 19)
        Me.btnFontName.Name = "btnFontName"
        Me.btnFontName.Size = New System.Drawing.Size(72, 23)
        Me.btnFontName.TabIndex = 0
        Me.btnFontName.Text = "変更"
        Me.btnFontName.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(10, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(72, 12)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "フォントの種類"
        '
        'txtFontName
        '
        Me.txtFontName.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtFontName.Location = New System.Drawing.Point(88, 21)
        Me.txtFontName.Name = "txtFontName"
        Me.txtFontName.ReadOnly = True
        Me.txtFontName.Size = New System.Drawing.Size(184, 19)
        Me.txtFontName.TabIndex = 15
        Me.txtFontName.TabStop = False
        '
        'chkItalic
        '
        Me.chkItalic.AutoSize = True
        Me.chkItalic.Location = New System.Drawing.Point(192, 83)
        Me.chkItalic.Name = "chkItalic"
        Me.chkItalic.Size = New System.Drawing.Size(63, 16)
        Me.chkItalic.TabIndex = 4
        Me.chkItalic.Text = "イタリック"
        Me.chkItalic.UseVisualStyleBackColor = True
        '
        'chkBold
        '
        Me.chkBold.AutoSize = True
        Me.chkBold.Location = New System.Drawing.Point(192, 55)
        Me.chkBold.Name = "chkBold"
        Me.chkBold.Size = New System.Drawing.Size(60, 16)
        Me.chkBold.TabIndex = 2
        Me.chkBold.Text = "太文字"
        Me.chkBold.UseVisualStyleBackColor = True
        '
        'picEdgeColor
        '
        Me.picEdgeColor.BackColor = System.Drawing.Color.White
        Me.picEdgeColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picEdgeColor.Location = New System.Drawing.Point(70, 81)
        Me.picEdgeColor.Name = "picEdgeColor"
        Me.picEdgeColor.Size = New System.Drawing.Size(20, 20)
        Me.picEdgeColor.TabIndex = 14
        Me.picEdgeColor.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(289, 116)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(17, 12)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "px"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(137, 116)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(17, 12)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "px"
        '
        'btnEdgeColor
        '
        Me.btnEdgeColor.Location = New System.Drawing.Point(96, 79)
        Me.btnEdgeColor.Name = "btnEdgeColor"
        Me.btnEdgeColor.Size = New System.Drawing.Size(72, 23)
        Me.btnEdgeColor.TabIndex = 3
        Me.btnEdgeColor.Text = "変更"
        Me.btnEdgeColor.UseVisualStyleBackColor = True
        '
        'txtEdgeWidth
        '
        Me.txtEdgeWidth.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtEdgeWidth.Location = New System.Drawing.Point(235, 113)
        Me.txtEdgeWidth.Name = "txtEdgeWidth"
        Me.txtEdgeWidth.Size = New System.Drawing.Size(48, 19)
        Me.txtEdgeWidth.TabIndex = 6
        '
        'txtFontSize
        '
        Me.txtFontSize.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtFontSize.Location = New System.Drawing.Point(83, 113)
        Me.txtFontSize.Name = "txtFontSize"
        Me.txtFontSize.Size = New System.Drawing.Size(48, 19)
        Me.txtFontSize.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(190, 116)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(39, 12)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "縁の幅"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkTopMost)
        Me.GroupBox2.Controls.Add(Me.chkVisibleSecond)
        Me.GroupBox2.Controls.Add(Me.radioViewStyle_HalfTime)
        Me.GroupBox2.Controls.Add(Me.radioViewStyle_FullTime)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 165)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(356, 67)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "時刻のスタイル"
        '
        'chkTopMost
        '
        Me.chkTopMost.AutoSize = True
        Me.chkTopMost.Location = New System.Drawing.Point(150, 41)
        Me.chkTopMost.Name = "chkTopMost"
        Me.chkTopMost.Size = New System.Drawing.Size(112, 16)
        Me.chkTopMost.TabIndex = 3
        Me.chkTopMost.Text = "最前面に表示する"
        Me.chkTopMost.UseVisualStyleBackColor = True
        '
        'chkVisibleSecond
        '
        Me.chkVisibleSecond.AutoSize = True
        Me.chkVisibleSecond.Location = New System.Drawing.Point(150, 19)
        Me.chkVisibleSecond.Name = "chkVisibleSecond"
        Me.chkVisibleSecond.Size = New System.Drawing.Size(88, 16)
        Me.chkVisibleSecond.TabIndex = 2
        Me.chkVisibleSecond.Text = "秒を表示する"
        Me.chkVisibleSecond.UseVisualStyleBackColor = True
        '
        'radioViewStyle_HalfTime
        '
        Me.radioViewStyle_HalfTime.AutoSize = True
        Me.radioViewStyle_HalfTime.Location = New System.Drawing.Point(12, 40)
        Me.radioViewStyle_HalfTime.Name = "radioViewStyle_HalfTime"
        Me.radioViewStyle_HalfTime.Size = New System.Drawing.Size(83, 16)
        Me.radioViewStyle_HalfTime.TabIndex = 1
        Me.radioViewStyle_HalfTime.TabStop = True
        Me.radioViewStyle_HalfTime.Text = "12時間表示"
        Me.radioViewStyle_HalfTime.UseVisualStyleBackColor = True
        '
        'radioViewStyle_FullTime
        '
        Me.radioViewStyle_FullTime.AutoSize = True
        Me.radioViewStyle_FullTime.Location = New System.Drawing.Point(12, 18)
        Me.radioViewStyle_FullTime.Name = "radioViewStyle_FullTime"
        Me.radioViewStyle_FullTime.Size = New System.Drawing.Size(83, 16)
        Me.radioViewStyle_FullTime.TabIndex = 0
        Me.radioViewStyle_FullTime.TabStop = True
        Me.radioViewStyle_FullTime.Text = "24時間表示"
        Me.radioViewStyle_FullTime.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.txtInvisibleDelay)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.radioInvisibleStyle_Hide)
        Me.GroupBox3.Controls.Add(Me.radioInvisibleStyle_None)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 238)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(356, 95)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "非表示モード"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(194, 69)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(17, 12)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "秒"
        '
        'txtInvisibleDelay
        '
        Me.txtInvisibleDelay.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtInvisibleDelay.Location = New System.Drawing.Point(140, 66)
        Me.txtInvisibleDelay.Name = "txtInvisibleDelay"
        Me.txtInvisibleDelay.Size = New System.Drawing.Size(48, 19)
        Me.txtInvisibleDelay.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(10, 69)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(124, 12)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "元に戻るまでの待機時間"
        '
        'radioInvisibleStyle_Hide
        '
        Me.radioInvisibleStyle_Hide.AutoSize = True
        Me.radioInvisibleStyle_Hide.Location = New System.Drawing.Point(12, 40)
        Me.radioInvisibleStyle_Hide.Name = "radioInvisibleStyle_Hide"
        Me.radioInvisibleStyle_Hide.Size = New System.Drawing.Size(303, 16)
        Me.radioInvisibleStyle_Hide.TabIndex = 1
        Me.radioInvisibleStyle_Hide.TabStop = True
        Me.radioInvisibleStyle_Hide.Text = "マウスが重なると非表示。 Shiftキーを押している間は解除。"
        Me.radioInvisibleStyle_Hide.UseVisualStyleBackColor = True
        '
        'radioInvisibleStyle_None
        '
        Me.radioInvisibleStyle_None.AutoSize = True
        Me.radioInvisibleStyle_None.Location = New System.Drawing.Point(12, 18)
        Me.radioInvisibleStyle_None.Name = "radioInvisibleStyle_None"
        Me.radioInvisibleStyle_None.Size = New System.Drawing.Size(42, 16)
        Me.radioInvisibleStyle_None.TabIndex = 0
        Me.radioInvisibleStyle_None.TabStop = True
        Me.radioInvisibleStyle_None.Text = "なし"
        Me.radioInvisibleStyle_None.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(296, 339)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(72, 23)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'FontDialog1
        '
        Me.FontDialog1.AllowScriptChange = False
        Me.FontDialog1.AllowSimulations = False
        Me.FontDialog1.AllowVectorFonts = False
        Me.FontDialog1.AllowVerticalFonts = False
        Me.FontDialog1.ShowEffects = False
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(218, 339)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(72, 23)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'frmConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(380, 369)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmConfig"
        Me.Text = "設定"
        CType(Me.picFontColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.picEdgeColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents btnFontColor As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents picFontColor As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkItalic As System.Windows.Forms.CheckBox
    Friend WithEvents chkBold As System.Windows.Forms.CheckBox
    Friend WithEvents txtEdgeWidth As System.Windows.Forms.TextBox
    Friend WithEvents txtFontSize As System.Windows.Forms.TextBox
    Friend WithEvents btnEdgeColor As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents chkVisibleSecond As System.Windows.Forms.CheckBox
    Friend WithEvents radioViewStyle_HalfTime As System.Windows.Forms.RadioButton
    Friend WithEvents radioViewStyle_FullTime As System.Windows.Forms.RadioButton
    Friend WithEvents picEdgeColor As System.Windows.Forms.PictureBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents radioInvisibleStyle_Hide As System.Windows.Forms.RadioButton
    Friend WithEvents radioInvisibleStyle_None As System.Windows.Forms.RadioButton
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtInvisibleDelay As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents txtFontName As System.Windows.Forms.TextBox
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents btnFontName As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents chkTopMost As System.Windows.Forms.CheckBox
End Class
