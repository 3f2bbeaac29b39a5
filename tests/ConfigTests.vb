''' <summary>
''' Checks the settings path end to end. Save and Load round-trip every public field, compared by
''' reflection, and Load gives usable defaults for a missing, malformed or foreign XML file. The
''' settings window opened from the clock writes the file only on OK. Number boxes are driven by
''' raising OnKeyPress and assigning Text. Colour buttons are answered by a Timer that fires inside
''' the modal ColorDialog's message loop, and the font window is found as the newest open frmFont.
''' FormsTest deletes the file first, so a Load before any Save gives defaults.
''' </summary>
Public Class ConfigTests
    Inherits FormsTest

    <Fact>
    Public Sub SavedSettingsLoadBackMemberByMember()
        Dim saved As New Configuration With {
            .FontName = "Saved Font", .FontColorArgb = Color.Green.ToArgb, .EdgeColorArgb = Color.Navy.ToArgb,
            .Bold = True, .Italic = True, .FontSize = 31.5F, .EdgeWidth = 3.25F,
            .ViewStyle = Configuration.ViewStyles.HalfTime, .VisibleSecond = False, .TopMost = False,
            .InvisibleStyle = Configuration.InvisibleStyles.Hide, .InvisibleDelay = 2.5}
        Configuration.Save(saved)
        Dim loaded As Configuration = Configuration.Load()
        For Each member In GetType(Configuration).GetFields()
            Assert.Equal(member.GetValue(saved), member.GetValue(loaded))
        Next
    End Sub

    <Fact>
    Public Sub MissingOrBrokenFileGivesReadableDefaults()
        For Each content As String In {Nothing, "not xml <", "<Other/>"}
            If content IsNot Nothing Then IO.File.WriteAllText(ConfigPath, content)
            Dim config As Configuration = Configuration.Load()
            Assert.Contains(FontFamily.Families, Function(f) f.Name = config.FontName)
            Assert.NotEqual(config.FontColorArgb, config.EdgeColorArgb)
            Assert.DoesNotContain(Color.White.ToArgb, {config.FontColorArgb, config.EdgeColorArgb})
            Assert.True(config.FontSize > 0 AndAlso config.VisibleSecond AndAlso config.TopMost)
            Assert.Equal(Configuration.InvisibleStyles.None, config.InvisibleStyle)
        Next
    End Sub

    <Fact>
    Public Sub OkSavesTheEditAndCancelRestoresTheSavedLook()
        Using clock As New frmMain
            Dim config As frmConfig = OpenConfig(clock)
            config.txtFontSize.Text = "40"
            config.radioViewStyle_HalfTime.Checked = True
            config.btnOK.PerformClick()
            Assert.Equal(40, Configuration.Load().FontSize)
            Assert.Equal(Configuration.ViewStyles.HalfTime, Configuration.Load().ViewStyle)

            Dim shape As Double = clock.Width / clock.Height
            config = OpenConfig(clock)
            config.chkVisibleSecond.Checked = False
            config.txtFontSize.Text = "12"
            config.btnCancel.PerformClick()
            Assert.True(Configuration.Load().VisibleSecond)
            Assert.Equal(40, Configuration.Load().FontSize)
            Assert.Equal(shape, clock.Width / clock.Height, 1)
            Assert.Equal("40", OpenConfig(clock).txtFontSize.Text)
        End Using
    End Sub

    <Fact>
    Public Sub NumberBoxesTakeOnlyNumbers()
        Using clock As New frmMain
            Dim config As frmConfig = OpenConfig(clock)
            For Each box As TextBox In {config.txtFontSize, config.txtEdgeWidth, config.txtInvisibleDelay}
                For Each key As Char In "a-, " & ChrW(8) & "5."
                    Dim press As New KeyPressEventArgs(key)
                    Raise(box, "OnKeyPress", press)
                    Assert.Equal(Not Char.IsControl(key) AndAlso Not "0123456789.".Contains(key), press.Handled)
                Next
                box.Text = "3"
                box.Text = "3x"
                box.Text = ""
            Next
            config.btnOK.PerformClick()
            Dim saved As Configuration = Configuration.Load()
            Assert.Equal({3.0, 3.0, 3.0}, {saved.FontSize, saved.EdgeWidth, saved.InvisibleDelay})
        End Using
    End Sub

    ''' <summary> 開いた色ダイアログで色を見て、答える </summary>
    Private Shared Function AnswerColorDialog(ByVal dialog As ColorDialog, ByVal answer As DialogResult, ByVal pick As Color) As Func(Of Color)
        Dim shown As Color = Color.Empty
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   timer.Stop()
                                   shown = dialog.Color
                                   dialog.Color = pick
                                   Application.OpenForms.Cast(Of Form).Last().DialogResult = answer
                               End Sub
        timer.Start()
        Return Function() shown
    End Function

    <Fact>
    Public Sub ColourDialogOpensOnTheCurrentColourAndOnlyOkApplies()
        Using clock As New frmMain
            Dim config As frmConfig = OpenConfig(clock)
            Dim font As Color = config.picFontColor.BackColor

            Dim shown As Func(Of Color) = AnswerColorDialog(config.ColorDialog1, DialogResult.Cancel, Color.Green)
            config.btnFontColor.PerformClick()
            Assert.Equal(font.ToArgb, shown().ToArgb)
            Assert.Equal(font.ToArgb, config.picFontColor.BackColor.ToArgb)

            Dim edge As Color = config.picEdgeColor.BackColor
            shown = AnswerColorDialog(config.ColorDialog1, DialogResult.OK, Color.Green)
            config.btnEdgeColor.PerformClick()
            Assert.Equal(edge.ToArgb, shown().ToArgb)
            config.btnOK.PerformClick()
            Assert.Equal(Color.Green.ToArgb, Configuration.Load().EdgeColorArgb)
            Assert.Equal(font.ToArgb, Configuration.Load().FontColorArgb)
        End Using
    End Sub

    <Fact>
    Public Sub PickInTheFontWindowChangesTheFontNameOnce()
        Using clock As New frmMain
            Dim config As frmConfig = OpenConfig(clock)
            Dim changes As Integer = 0
            AddHandler config.Changed, Sub() changes += 1
            config.btnFontName.PerformClick()
            Dim fonts As frmFont = OpenForm(Of frmFont)()
            Assert.Equal(config.txtFontName.Text, fonts.lstFontName.SelectedItem)

            Dim other As String = fonts.lstFontName.Items.Cast(Of String).First(Function(name) name <> config.txtFontName.Text)
            fonts.lstFontName.SelectedItem = other
            Assert.Equal(1, changes)
            Assert.Equal(other, config.txtFontName.Text)
            config.btnOK.PerformClick()
            Assert.Equal(other, Configuration.Load().FontName)
            Assert.True(fonts.IsDisposed)
        End Using
    End Sub

End Class
