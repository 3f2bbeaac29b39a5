''' <summary>
''' Edits a Configuration object live while the form is open. The constructor loads its values into
''' the controls, and each control's change handler writes the new value back into that object and
''' raises Changed, so a listener can apply it at once. Font-name editing goes to a separate frmFont
''' window that gets the same configuration; its Changed event is passed on through this form. OK
''' and Cancel only set DialogResult and close, so edits already written to the configuration stay
''' in place after Cancel. Closing this form also closes any open font window.
''' </summary>
Public Class frmConfig

    ''' <summary>
    ''' The configuration being edited; every handler writes into it, and ShowFrmFont passes it on
    ''' to frmFont.
    ''' </summary>
    Dim CurrentConfig As Configuration

    Sub New(ByVal config As Configuration)

        ' 設定ウィンドウを作成する

        MyBase.New()

        Me.CurrentConfig = config

        ' Windows フォーム デザイナーが必要です。
        InitializeComponent()

        ' Controls are filled after InitializeComponent, because the controls do not exist before
        ' that call. Setting them fires the change handlers below, which write the same values
        ' back and raise Changed while the constructor is still running, before any outside
        ' listener can be attached.
        Me.txtFontName.Text = config.FontName
        Me.picFontColor.BackColor = Color.FromArgb(config.FontColorArgb)
        Me.picEdgeColor.BackColor = Color.FromArgb(config.EdgeColorArgb)
        Me.chkBold.Checked = config.Bold
        Me.chkItalic.Checked = config.Italic
        Me.txtFontSize.Text = config.FontSize.ToString
        Me.txtEdgeWidth.Text = config.EdgeWidth.ToString

        ' Only the two known styles check a radio button; any other value leaves both unchecked.
        Select Case config.ViewStyle
            Case Configuration.ViewStyles.FullTime
                Me.radioViewStyle_FullTime.Checked = True
            Case Configuration.ViewStyles.HalfTime
                Me.radioViewStyle_HalfTime.Checked = True
        End Select
        Me.chkVisibleSecond.Checked = config.VisibleSecond
        Me.chkTopMost.Checked = config.TopMost


        Select Case config.InvisibleStyle
            Case Configuration.InvisibleStyles.None
                Me.radioInvisibleStyle_None.Checked = True
            Case Configuration.InvisibleStyles.Hide
                Me.radioInvisibleStyle_Hide.Checked = True
        End Select
        Me.txtInvisibleDelay.Text = config.InvisibleDelay.ToString

    End Sub
    Private Sub frmConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    Private Sub frmConfig_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing


        ' The font window is closed with this form so it does not stay open on its own; any
        ' exception from Close is ignored.
        If Not Me.FrmFont Is Nothing Then
            Try
                Me.FrmFont.Close()
            Catch ex As System.Exception

            End Try
        End If


    End Sub


    Private Sub btnFontName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFontName.Click
        ShowFrmFont()
    End Sub
    Private Sub btnFontColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFontColor.Click

        ' The dialog starts from the current swatch colour. On OK the swatch is updated first, and
        ' its ARGB integer is then stored, matching how the constructor reads it back with
        ' Color.FromArgb.
        Me.ColorDialog1.Color = Me.picFontColor.BackColor
        If Me.ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.picFontColor.BackColor = Me.ColorDialog1.Color
            Me.CurrentConfig.FontColorArgb = Me.picFontColor.BackColor.ToArgb
            RaiseEvent Changed()
        End If

    End Sub
    Private Sub btnEdgeColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdgeColor.Click

        Me.ColorDialog1.Color = Me.picEdgeColor.BackColor
        If Me.ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.picEdgeColor.BackColor = Me.ColorDialog1.Color
            Me.CurrentConfig.EdgeColorArgb = Me.picEdgeColor.BackColor.ToArgb
            RaiseEvent Changed()
        End If
    End Sub
    Private Sub chkBold_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBold.CheckedChanged
        Me.CurrentConfig.Bold = Me.chkBold.Checked
        RaiseEvent Changed()
    End Sub
    Private Sub chkItalic_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkItalic.CheckedChanged
        Me.CurrentConfig.Italic = Me.chkItalic.Checked
        RaiseEvent Changed()
    End Sub
    Private Sub txtFontSize_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFontSize.KeyPress
        ' Lets control keys such as Backspace, the digits 0 to 9 and '.' through, and swallows
        ' every other typed character. Text such as "1..2" or an empty box can still reach
        ' TextChanged, so the parse there must handle bad input.
        If Char.IsControl(e.KeyChar) = False Then
            If e.KeyChar < "0"c OrElse "9"c < e.KeyChar Then
                If e.KeyChar <> "."c Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub
    Private Sub txtFontSize_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFontSize.TextChanged
        Dim textbox As TextBox = CType(sender, TextBox)
        Try
            ' Parses with the current culture. If parsing fails, for example on an empty box or a
            ' lone ".", the exception is swallowed, FontSize keeps its last good value and no
            ' Changed is raised.
            Me.CurrentConfig.FontSize = Single.Parse(textbox.Text)
            RaiseEvent Changed()
        Catch ex As Exception

        End Try
        textbox = Nothing
    End Sub
    Private Sub txtEdgeWidth_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEdgeWidth.KeyPress
        If Char.IsControl(e.KeyChar) = False Then
            If e.KeyChar < "0"c OrElse "9"c < e.KeyChar Then
                If e.KeyChar <> "."c Then
                    e.Handled = True
                End If
            End If
        End If

    End Sub
    Private Sub txtEdgeWidth_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEdgeWidth.TextChanged
        Dim textbox As TextBox = CType(sender, TextBox)
        Try
            Me.CurrentConfig.EdgeWidth = Single.Parse(textbox.Text)
            RaiseEvent Changed()
        Catch ex As Exception

        End Try
        textbox = Nothing

    End Sub
    Private Sub radioViewStyle_FullTime_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioViewStyle_FullTime.CheckedChanged
        ' CheckedChanged fires on both the button being cleared and the one being set; only the
        ' newly checked button writes, so switching styles raises Changed once.
        If CType(sender, RadioButton).Checked Then
            Me.CurrentConfig.ViewStyle = Configuration.ViewStyles.FullTime
            RaiseEvent Changed()
        End If
    End Sub
    Private Sub radioViewStyle_HalfTime_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioViewStyle_HalfTime.CheckedChanged
        If CType(sender, RadioButton).Checked Then
            Me.CurrentConfig.ViewStyle = Configuration.ViewStyles.HalfTime
            RaiseEvent Changed()
        End If
    End Sub

    Private Sub chkVisibleSecond_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkVisibleSecond.CheckedChanged
        ' Unlike the radio handlers, check boxes write both checked and unchecked states.
        Me.CurrentConfig.VisibleSecond = CType(sender, CheckBox).Checked
        RaiseEvent Changed()
    End Sub
    Private Sub chkTopMost_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTopMost.CheckedChanged
        Me.CurrentConfig.TopMost = CType(sender, CheckBox).Checked
        RaiseEvent Changed()
    End Sub
    Private Sub radioInvisibleStyle_None_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioInvisibleStyle_None.CheckedChanged
        If CType(sender, RadioButton).Checked Then
            Me.CurrentConfig.InvisibleStyle = Configuration.InvisibleStyles.None
            RaiseEvent Changed()
        End If

    End Sub
    Private Sub radioInvisibleStyle_Hide_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioInvisibleStyle_Hide.CheckedChanged
        If CType(sender, RadioButton).Checked Then
            Me.CurrentConfig.InvisibleStyle = Configuration.InvisibleStyles.Hide
            RaiseEvent Changed()
        End If
    End Sub
    Private Sub txtInvisibleDelay_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInvisibleDelay.KeyPress
        If Char.IsControl(e.KeyChar) = False Then
            If e.KeyChar < "0"c OrElse "9"c < e.KeyChar Then
                If e.KeyChar <> "."c Then
                    e.Handled = True
                End If
            End If
        End If

    End Sub
    Private Sub txtInvisibleDelay_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInvisibleDelay.TextChanged
        Dim textbox As TextBox = CType(sender, TextBox)
        Try
            ' Parsed as Double, unlike the Single values above; a failed parse again leaves the
            ' previous delay in place with no Changed.
            Me.CurrentConfig.InvisibleDelay = Double.Parse(textbox.Text)
            RaiseEvent Changed()
        Catch ex As Exception

        End Try
        textbox = Nothing

    End Sub


    Private Sub ShowFrmFont()

        ' A font window that exists but is hidden is closed and dropped, so it is replaced by a
        ' new one built from the current configuration.
        If Not Me.FrmFont Is Nothing AndAlso Me.FrmFont.Visible = False Then
            Try
                Me.FrmFont.Close()
            Catch ex As System.Exception

            End Try
            Me.FrmFont = Nothing
        End If

        If Me.FrmFont Is Nothing Then
            Me.FrmFont = New frmFont(CurrentConfig)
            Me.FrmFont.Show()
        Else
            ' A visible font window is only brought to the front, so this path keeps at most one
            ' font window open.
            Me.FrmFont.Activate()
        End If

    End Sub
    ''' <summary>
    ''' Declared WithEvents so that FrmFont_Changed is hooked to whichever window is assigned here
    ''' and unhooked from the one it replaces.
    ''' </summary>
    Private WithEvents FrmFont As frmFont
    Private Sub FrmFont_Changed() Handles FrmFont.Changed
        ' frmFont writes the name into the shared configuration; this handler only refreshes the
        ' text box from it and passes the event on.
        Me.txtFontName.Text = CurrentConfig.FontName
        RaiseEvent Changed()
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        ' Close runs FormClosing, which also closes the font window.
        Me.Close()
    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    ''' <summary>
    ''' Carries no data; listeners read the updated values from the configuration themselves.
    ''' </summary>
    Public Event Changed()

End Class
