' Draws a digital clock by filling and outlining glyph outlines, and lets the user drag the window
' to move it or drag its edges to resize it. The constructor restores the saved bounds, pulls them
' back onto the screen, loads the shared Config and calls MergeFromConfig. MergeFromConfig
' measures the glyphs at the base font size to fix the aspect ratio, then ResizeGraphicsPath
' builds digit and colon paths scaled to the client area, and Paint clones and places those paths
' every time the window repaints. TimerClock repaints once a second. TimerMouse hides the window
' when the pointer enters it, if configured to, and TimerDelay shows it again. The settings window
' edits the same Config object; its Changed event re-applies the settings, and when it closes the
' settings are either saved or reloaded.
Partial Public Class frmMain

    ''' <summary> ドラッグ領域の大きさ (pixel) </summary>
    Const ResizeWidth As Integer = 4
    ''' <summary> 設定 </summary>
    Dim Config As Configuration

    ''' <summary> 設定ウィンドウ </summary>
    Dim WithEvents FrmConfig As frmConfig
    ''' <summary> バージョン情報ウィンドウ </summary>
    Dim WithEvents FrmVersion As frmVersion
    ''' <summary> 経過時間基本 </summary>
    Dim Now_TicksPer As Long = TimeSpan.TicksPerSecond

    ''' <summary> 現在の時刻 </summary>
    Dim Now As DateTime = DateTime.Now
    ''' <summary> 経過時間のカウント数 </summary>
    Dim Now_T As Long = Now.Ticks \ Now_TicksPer

    ''' <summary> ドラッグのの種類 </summary>
    Private Enum DragTypes
        ''' <summary>
        ''' The values are used as multipliers. In FormDrag, DragTypeX * dx turns a leftward drag of
        ''' the left edge into growth. In MouseMove, the product DragTypeX * DragTypeY is 1 on the
        ''' top-left and bottom-right corners, -1 on the other two corners, and 0 when either axis
        ''' is Center.
        ''' </summary>
        Center = 0
        Plus = 1
        Minus = -1
    End Enum

    ''' <summary> ドラッグ中かどうか </summary>
    Dim DragStart As Boolean = False

    ''' <summary> ドラッグのの種類 </summary>
    Dim DragTypeX As DragTypes = DragTypes.Center

    ''' <summary> ドラッグのの種類 </summary>
    Dim DragTypeY As DragTypes = DragTypes.Center

    ''' <summary> ドラッグ開始時のマウス座標 </summary>
    Dim DragPos As Point
    ''' <summary> ドラッグ開始時のフォーム位置・大きさ </summary>
    Dim Rect As Rectangle

    ''' <summary> 一番最初からのマウス座標 </summary>
    Dim oldMousePos As Point = Control.MousePosition
    ''' <summary> 一番最初からのマウスは枠の中かどうか </summary>
    Dim oldMousePosContains As Boolean = Me.Bounds.Contains(Control.MousePosition)

#Region "デザイナで生成したコード"
    ''' <summary>
    ''' The order matters here. The saved bounds must be set before they are clamped to the screen,
    ''' and MergeFromConfig runs last because it derives the height from the restored width.
    ''' </summary>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        ' With all three styles set, painting is double-buffered and done only in Paint, so the
        ' once-a-second Refresh does not flicker.
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        Me.SetStyle(ControlStyles.UserPaint, True)

        ' These values are written back in frmMain_FormClosed.
        Me.Location = My.Settings.frmMain_Location
        Me.Size = My.Settings.frmMain_Size

        'フォームの大きさが画面に収まるように調節
        Dim Scr As Screen = Screen.FromControl(Me)
        ' The right edge is tested before the left, so a form wider than the screen ends up
        ' aligned to the screen's left edge. Example: a screen spanning 0 to 1920 and a form at
        ' left 1800 with width 300 gives right 2100 > 1920, so Left becomes 1620.
        If Scr.Bounds.Right < Me.Bounds.Right Then
            Me.Left = Scr.Bounds.Right - Me.Width
        End If
        If Scr.Bounds.Left > Me.Bounds.Left Then
            Me.Left = Scr.Bounds.Left
        End If

        ' Same as the horizontal case: bottom first, so the top check wins for a form taller than
        ' the screen.
        If Scr.Bounds.Bottom < Me.Bounds.Bottom Then
            Me.Top = Scr.Bounds.Bottom - Me.Height
        End If
        If Scr.Bounds.Top > Me.Bounds.Top Then
            Me.Top = Scr.Bounds.Top
        End If

        Scr = Nothing


        '設定読み込み
        Config = Configuration.Load()
        '設定を適用する
        MergeFromConfig()
    End Sub

#Region "イベント"

    ''' <summary>
    ''' フォームが起動されたときに発生するイベント
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '作り置きしておいた画像を適用する
        Me.NotifyIcon1.Icon = DefaultIcon

    End Sub
    ''' <summary> フォームが閉じられた後に発生するイベントハンドラ </summary>
    Private Sub frmMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        '位置・大きさ保存
        My.Settings.frmMain_Location = Me.Location
        My.Settings.frmMain_Size = Me.Size
        My.Settings.Save()

        'トレイアイコンを消す (Mono では components に入らず、後始末がファイナライザに残ってプロセスが終わらない)
        Me.NotifyIcon1.Visible = False

    End Sub
    ''' <summary> フォームが閉じられるときに発生するイベントハンドラ </summary>
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Closing the settings window raises FrmConfig_FormClosed, which saves or reloads Config.
        ' Any exception from Close is swallowed so the main form still closes.
        If FrmConfig IsNot Nothing Then
            Try

                FrmConfig.Close()

            Catch oEx As Exception
            End Try
        End If

    End Sub

    ''' <summary> 
    ''' タイマーイベント<br/>
    ''' 0.2秒に一度 TimerClock.Interval の値の周期で呼び出されます</summary>
    Private Sub TimerClock_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerClock.Tick
        'TimerClock によって発生します。

        Dim t As DateTime = DateTime.Now
        ' Integer division by TicksPerSecond gives a whole-second count. The 0.2 s timer therefore
        ' repaints only when the displayed second changes. Example: 10,000,000 ticks per second,
        ' so 25,000,000 and 29,999,999 ticks both map to 2.
        Dim newT As Long = t.Ticks \ Now_TicksPer
        If newT <> Now_T Then
            Now = t
            Now_T = newT

            ' While TopMost is configured, TopMost is re-assigned each second unless the settings
            ' window is showing. Whichever of this application's forms was active before is then
            ' re-activated, so another form does not lose focus to the clock.
            If Me.TopMost Then
                If FrmConfig Is Nothing OrElse FrmConfig.Visible = False Then
                    Dim AF As Form = Form.ActiveForm
                    Me.TopMost = True
                    If AF IsNot Nothing AndAlso AF IsNot Me Then
                        AF.Activate()
                    End If
                End If
            End If
            Me.Refresh()
        End If
    End Sub

    ''' <summary> フォームをドラッグするイベント </summary>
    Private Sub frmMain_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        'ドラッグしていないときにMouseDownイベントが発生した場合は、ドラッグ開始
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Both the starting bounds and the screen-coordinate pointer position are captured.
            ' FormDrag always computes from these, not incrementally, so rounding never
            ' accumulates and moving the form under the cursor does not shift the reference.
            Rect = Me.Bounds

            DragPos.X = MousePosition.X
            DragPos.Y = MousePosition.Y

            DragStart = True
        End If

    End Sub

    Private Sub frmMain_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        ' The edge zone is chosen only when no drag is under way, so the resize kind stays fixed
        ' for the whole drag even if the pointer leaves the edge band. Example: on a 200-wide
        ' form, e.X 0–3 gives Minus, 196–199 gives Plus, and anything else gives Center.
        If Not DragStart Then
            If e.X < ResizeWidth Then
                DragTypeX = DragTypes.Minus
            ElseIf e.X >= Me.Width - ResizeWidth Then
                DragTypeX = DragTypes.Plus
            Else
                DragTypeX = DragTypes.Center
            End If

            If e.Y < ResizeWidth Then
                DragTypeY = DragTypes.Minus
            ElseIf e.Y >= Me.Height - ResizeWidth Then
                DragTypeY = DragTypes.Plus
            Else
                DragTypeY = DragTypes.Center
            End If
        End If

        Dim newCursor As Cursor = Cursors.Hand
        ' A product of 0 means at most one axis is on an edge, so Case Else picks the
        ' one-direction arrow or keeps the hand cursor for moving.
        Select Case DragTypeX * DragTypeY
            Case 1
                newCursor = Cursors.SizeNWSE
            Case -1
                newCursor = Cursors.SizeNESW
            Case Else
                If DragTypeX <> DragTypes.Center Then newCursor = Cursors.SizeWE
                If DragTypeY <> DragTypes.Center Then newCursor = Cursors.SizeNS
        End Select
        ' The cursor is assigned only when it changes, to avoid resetting it on every mouse move.
        If Me.Cursor <> newCursor Then
            Me.Cursor = newCursor
        End If

        'ドラッグ中なら移動
        If DragStart Then
            FormDrag()
        End If
    End Sub

    ''' <summary> ドラッグ終了 </summary>
    Private Sub frmMain_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        ' Releasing any other button leaves a left-button drag in progress.
        If e.Button <> Windows.Forms.MouseButtons.Left Then
            Exit Sub

        ElseIf DragStart Then
            'ドラッグが終了
            'ドラッグ中なら、ドラッグ終了して移動
            FormDrag()
            ' FormDrag is applied once more at the release position before the drag state is
            ' cleared.
            DragStart = False
        End If

    End Sub

#Region "ドラッグ"
    ''' <summary> ドラッグによるフォームの移動・大きさ変更 </summary>
    Private Sub FormDrag()
        ' The offset is measured from the pointer position captured in MouseDown.
        Dim dx As Integer = MousePosition.X - DragPos.X
        Dim dy As Integer = MousePosition.Y - DragPos.Y
        Dim h As Integer, w As Integer

        ' When neither axis is on an edge, the whole form is moved instead of resized.
        If DragTypeX = DragTypes.Center AndAlso DragTypeY = DragTypes.Center Then
            '移動
            Me.Left = Rect.Left + dx
            Me.Top = Rect.Top + dy
        Else
            '大きさ変更
            w = Rect.Width
            h = Rect.Height
            If DragTypeX <> DragTypes.Center Then
                ' Plus with dx = +30, or Minus with dx = -30, both add 30 to the width. The result
                ' is never below MinimumSize.
                w = Math.Max(Rect.Width + DragTypeX * dx, MinimumSize.Width)
            End If
            If DragTypeY <> DragTypes.Center Then
                h = Math.Max(Rect.Height + DragTypeY * dy, MinimumSize.Height)
            End If

            '縦横比を保つ
            If DragTypeX = DragTypes.Center Then
                ' Only a top or bottom edge is being dragged, so the width follows the height.
                w = CInt(h * WidthPerHeight)
            ElseIf DragTypeY = DragTypes.Center Then
                ' Only a left or right edge is being dragged, so the height follows the width.
                h = CInt(w / WidthPerHeight)
            ElseIf w / h < WidthPerHeight Then
                ' On a corner, whichever side is relatively too small grows. Example:
                ' WidthPerHeight 4, w 400 and h 120 gives 400/120 ≈ 3.33 < 4, so w becomes 480.
                w = CInt(h * WidthPerHeight)
            Else
                h = CInt(w / WidthPerHeight)
            End If

            ' SetFormSize may enlarge both sides again to respect the minimum size while keeping
            ' the ratio.
            SetFormSize(w, h)
            If DragTypeX = DragTypes.Minus Then
                ' For left or top edge drags, the opposite edge stays fixed: the new position is
                ' the original far edge minus the final size. This must run after SetFormSize
                ' because it reads the actual Width and Height.
                Me.Left = Rect.Left + Rect.Width - Me.Width
            End If
            If DragTypeY = DragTypes.Minus Then
                Me.Top = Rect.Top + Rect.Height - Me.Height
            End If

            ' The paths are rebuilt at the new scale before repainting.
            ResizeGraphicsPath()
            Me.Refresh()
        End If
    End Sub

    ''' <summary> 最小サイズを保ってフォームの大きさを変える </summary>
    Private Sub SetFormSize(ByVal w As Integer, ByVal h As Integer)
        '最小サイズ
        If MinimumSize.Width / Math.Max(MinimumSize.Height, 1) > WidthPerHeight Then
            ' The side that reaches its minimum first, given the clock's ratio, decides the size.
            ' Math.Max(…, 1) avoids dividing by zero when the minimum height is 0. Example:
            ' MinimumSize 100x20 (ratio 5) with WidthPerHeight 4 and w = 80 gives w = 100 and h =
            ' 25.
            If w < MinimumSize.Width Then
                w = MinimumSize.Width
                h = CInt(w / WidthPerHeight)
            End If
        ElseIf h < MinimumSize.Height Then
            h = MinimumSize.Height
            w = CInt(h * WidthPerHeight)
        End If

        Me.Width = w
        Me.Height = h
    End Sub
#End Region

    ''' <summary> マウスポインタの座標を認識してウィンドウの上に来たら非表示にする </summary>
    Private Sub TimerMouse_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerMouse.Tick

        'マウス座標が新しかったら
        Dim newMousePos As Point = MousePosition

        ' Work is done only when the pointer has moved, and hiding or showing happens only when it
        ' crosses the window bounds.
        If newMousePos.Equals(oldMousePos) = False Then
            'ウィンドウの上にマウスがあるか
            Dim newMousePosContains As Boolean = Me.Bounds.Contains(newMousePos)
            If newMousePosContains <> oldMousePosContains Then

                If newMousePosContains Then
                    If Config.InvisibleStyle = Configuration.InvisibleStyles.Hide Then
                        ' Holding Shift alone, with no other modifier, keeps the window visible so
                        ' it can be reached with the pointer.
                        Dim ShiftOn As Boolean = Control.ModifierKeys = Keys.Shift
                        If Me.Visible AndAlso ShiftOn = False Then
                            If FrmConfig Is Nothing OrElse FrmConfig.Visible = False Then
                                Me.Hide()
                            End If
                        End If
                    End If
                Else
                    ' On leaving, a hidden window is shown either at once, or after InvisibleDelay
                    ' seconds via TimerDelay.
                    If Config.InvisibleStyle = Configuration.InvisibleStyles.Hide AndAlso Not Me.Visible Then
                        If Config.InvisibleDelay = 0 Then
                            Me.Show()
                        Else
                            TimerDelay.Start()
                        End If
                    End If
                End If
            End If
            ' Paint reads this flag to draw the hover frame, so it is updated before the Refresh
            ' below.
            oldMousePosContains = newMousePosContains

            Me.Refresh()
        End If
        oldMousePos = newMousePos

    End Sub

    Private Sub TimerDelay_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerDelay.Tick

        ' The timer is stopped first so it fires only once. The window is shown only if the
        ' pointer is still outside, as tracked by TimerMouse.
        TimerDelay.Stop()

        If Not oldMousePosContains Then
            Me.Show()
        End If

    End Sub

#Region "イベント: 通知アイコンクリック"
    ''' <summary> 通知アイコンをダブルクリックしたとき </summary>
    Private Sub NotifyIcon1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick
        ShowFrmConfig()
    End Sub

    ''' <summary> メニュー「設定」クリック時のイベント </summary>
    Private Sub 設定ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 設定ToolStripMenuItem.Click
        ShowFrmConfig()
    End Sub

    ''' <summary> バージョン情報表示 </summary>
    Private Sub バージョン情報ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles バージョン情報ToolStripMenuItem.Click
        ' A new version window is created when none exists or the previous one is hidden. A
        ' visible one is brought to the front instead.
        If FrmVersion Is Nothing OrElse FrmVersion.Visible = False Then
            FrmVersion = New frmVersion
        End If
        If FrmVersion.Visible Then
            FrmVersion.Activate()
        Else
            FrmVersion.Show()
        End If
    End Sub

    ''' <summary> 終了 </summary>
    Private Sub 終了ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 終了ToolStripMenuItem.Click
        Try
            ' Close runs FormClosing and FormClosed, which close the settings window, save the
            ' bounds and hide the tray icon, before Application.Exit.
            Me.Close()
            Application.Exit()
        Catch oEx As Exception
        End Try
    End Sub

    ''' <summary> 設定を表示 </summary>
    Private Sub ShowFrmConfig()
        ' A hidden settings window is closed and discarded. Its FormClosed handler still runs and
        ' saves or reloads Config before a fresh window is created.
        If FrmConfig IsNot Nothing AndAlso FrmConfig.Visible = False Then
            Try

                FrmConfig.Close()

            Catch oEx As Exception
            End Try
            FrmConfig = Nothing
        End If
        If FrmConfig Is Nothing Then
            ' The settings window receives this form's Config object itself, so its edits take
            ' effect through the Changed event without copying.
            FrmConfig = New frmConfig(Config)
            FrmConfig.Show()
        Else
            FrmConfig.Activate()
        End If
    End Sub

    ''' <summary> 設定が変更された時のイベントハンドラ </summary>
    Private Sub FrmConfig_Changed() Handles FrmConfig.Changed
        '設定を適用する
        MergeFromConfig()
    End Sub
    ''' <summary> 設定が閉じられた時のイベントハンドラ </summary>
    Private Sub FrmConfig_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles FrmConfig.FormClosed
        ' OK persists the object as edited. Any other result discards the edits by reloading from
        ' storage and re-applying them.
        If FrmConfig.DialogResult = Windows.Forms.DialogResult.OK Then
            '設定を保存する
            Configuration.Save(Config)
        Else
            '設定を読み込む
            Config = Configuration.Load()
            '設定を適用する
            MergeFromConfig()
        End If
    End Sub

#End Region

#End Region

#End Region

#Region "変数"

    ''' <summary> クロックの大きさ (CSS-Pixel) </summary>
    Const ViewMergin As Single = 1

    ''' <summary> フォント </summary>
    Dim ViewFontFamily As FontFamily = FontFamily.GenericSerif
    ''' <summary>
    ''' Held as Integer so that Bold and Italic flags can be OR'd together in MergeFromConfig and
    ''' passed to AddString.
    ''' </summary>
    Dim ViewStyle As Integer = FontStyle.Regular
    ''' <summary> 真ん中のコロンも含めた幅 </summary>
    Dim ViewAllFontWidth As Single
    ''' <summary> 真ん中のコロンの幅 </summary>
    Dim ViewSepFontWidth As Single

    ''' <summary> クロックの大きさ (Pixel) </summary>
    Dim ViewAllSize As SizeF
    ''' <summary> 横幅 / 縦幅 </summary>
    Dim WidthPerHeight As Single = 1
    ''' <summary> 倍率 </summary>
    Dim ViewRatio As Single = 1

    ''' <summary> コロンのパス </summary>
    Dim ViewGPSep As Drawing2D.GraphicsPath
    ''' <summary> 数字のパス </summary>
    Dim ViewGPNums(9) As Drawing2D.GraphicsPath

    ''' <summary> 現在の時刻によって塗りつぶされる部分の色 </summary>
    Dim FontColor As Color

    ''' <summary> 現在の時刻によって塗りつぶされた部分の色 </summary>
    Dim EdgeColor As Color

#End Region

    ''' <summary>
    ''' A new Icon is built from the embedded resource on every access. Any exception yields
    ''' Nothing.
    ''' </summary>
    Protected Shared ReadOnly Property DefaultIcon() As Icon
        Get
            Try
                Dim thisAssembly As Reflection.Assembly = Reflection.Assembly.GetExecutingAssembly
                Return New Icon(thisAssembly.GetManifestResourceStream( _
                    thisAssembly.GetName.Name & ".AlphaClock.ico"))

            Catch oEx As Exception
                Return Nothing
            End Try

        End Get
    End Property

    ''' <summary> フォームの大きさに関する設定を反映する </summary>
    Private Sub ResizeGraphicsPath()

        ' The larger of the two scale factors is used, so the clock fills the client area by its
        ' tighter dimension. Example: a base size of 200x50 and a client area of 400x110 gives
        ' Max(2, 2.2) = 2.2.
        Me.ViewRatio = Math.Max(ClientSize.Width / ViewAllSize.Width, ClientSize.Height / ViewAllSize.Height)
        Dim EmSize As Single = Config.FontSize * Me.ViewRatio

        ' The previous paths are disposed before they are replaced, on every resize.
        If ViewGPSep IsNot Nothing Then ViewGPSep.Dispose()
        ViewGPSep = GetGraphicsPath(":", EmSize)
        ' The union of the colon's and all ten digits' bounds gives one shared vertical extent, so
        ' every glyph gets the same vertical shift and they stay on one baseline.
        Dim RectF As RectangleF = ViewGPSep.GetBounds
        For i As Integer = 0 To 9
            If ViewGPNums(i) IsNot Nothing Then ViewGPNums(i).Dispose()
            ViewGPNums(i) = GetGraphicsPath(i.ToString, EmSize)
            RectF = RectangleF.Union(RectF, ViewGPNums(i).GetBounds)
        Next

        'フォントの上の余白
        Dim offset As Single = -RectF.Y + (Config.EdgeWidth + 1) * Me.ViewRatio

        ' Each path is shifted so its own left ink edge sits at x = 0, and down so the topmost ink
        ' of any glyph sits (EdgeWidth + 1) scaled pixels below the top, leaving room for the
        ' outline stroke. Paint adds the horizontal placement later.
        Dim matrix As New Drawing2D.Matrix
        matrix.Translate(-ViewGPSep.GetBounds.X, offset)
        ViewGPSep.Transform(matrix)
        matrix.Dispose()

        For i As Integer = 0 To 9
            matrix = New Drawing2D.Matrix
            matrix.Translate(-ViewGPNums(i).GetBounds.X, offset)
            ViewGPNums(i).Transform(matrix)
            matrix.Dispose()
        Next
    End Sub

    ''' <summary> 設定をクロックに反映する </summary>
    Private Sub MergeFromConfig()

        ViewFontFamily = New FontFamily(Config.FontName)
        ViewStyle = FontStyle.Regular
        If Config.Bold Then ViewStyle = ViewStyle Or FontStyle.Bold
        If Config.Italic Then ViewStyle = ViewStyle Or FontStyle.Italic
        ' Each colour is stored in Config as a packed ARGB integer.
        FontColor = Color.FromArgb(Config.FontColorArgb)
        EdgeColor = Color.FromArgb(Config.EdgeColorArgb)
        Me.TopMost = Config.TopMost
        ' Interval は 1 以上でなければならない (待機時間が 0 のときは TimerDelay を使わない)
        TimerDelay.Interval = Math.Max(CInt(Config.InvisibleDelay * 1000), 1)

        '等倍のクロックの大きさを測る (数字の枠は 0-9 で一番広い幅、両側に ViewMergin)
        Dim RectF As RectangleF = GetGraphicsPath(":", Config.FontSize).GetBounds
        ' Every digit gets the same cell, the widest digit plus ViewMergin on each side, so the
        ' layout does not shift as digits change. The colon gets its own narrower cell.
        ViewSepFontWidth = RectF.Width + ViewMergin * 2
        ViewAllFontWidth = 0
        For i As Integer = 0 To 9
            Dim NumRectF As RectangleF = GetGraphicsPath(i.ToString, Config.FontSize).GetBounds
            ViewAllFontWidth = Math.Max(ViewAllFontWidth, NumRectF.Width + ViewMergin * 2)
            RectF = RectangleF.Union(RectF, NumRectF)
        Next

        '縁の分の余白 (左右・上下)
        Dim Border As Single = (Config.EdgeWidth + 1) * 2
        ' Border adds EdgeWidth + 1 on each side. Example: a 20-wide digit cell, an 8-wide colon
        ' and EdgeWidth 2 give a width of 20*6 + 8*2 + 6 = 142 with seconds shown, or 20*4 + 8 + 6
        ' = 94 without.
        If Config.VisibleSecond Then
            ViewAllSize = New SizeF(ViewAllFontWidth * 6 + ViewSepFontWidth * 2 + Border, RectF.Height + Border)
        Else
            ViewAllSize = New SizeF(ViewAllFontWidth * 4 + ViewSepFontWidth + Border, RectF.Height + Border)
        End If
        WidthPerHeight = ViewAllSize.Width / ViewAllSize.Height

        '縦横比を保つ
        SetFormSize(Me.Width, CInt(Me.Width / WidthPerHeight))
        ' The current width is kept and the height follows the new ratio. ResizeGraphicsPath must
        ' come after that, because it scales from the resulting ClientSize.
        ResizeGraphicsPath()
        Me.Refresh()

    End Sub

    ''' <summary>
    ''' Returns a translated copy and leaves the cached path untouched. The caller owns the copy;
    ''' Paint disposes it after filling.
    ''' </summary>
    Private Function GPTransClone(ByVal gp As Drawing2D.GraphicsPath, ByVal x As Single, ByVal y As Single) As Drawing2D.GraphicsPath
        Dim result As Drawing2D.GraphicsPath = gp.Clone
        Dim matrix As New Drawing2D.Matrix
        matrix.Translate(x, y)
        result.Transform(matrix)
        matrix.Dispose()
        Return result
    End Function

    ''' <summary> フォーム内を更新するときに発生するイベントハンドラ </summary>
    Private Sub Form1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        ' There are 8 slots with seconds and 5 without. Slot 0 stays Nothing when the hour has one
        ' digit, so no leading zero is drawn.
        Dim GPT(IIf(Config.VisibleSecond, 8, 5) - 1) As Drawing2D.GraphicsPath
        Dim i As Integer, j As Integer

        Dim AllFontWidth As Single = ViewAllFontWidth * Me.ViewRatio
        Dim SepFontWidth As Single = ViewSepFontWidth * Me.ViewRatio

        ' In 12-hour mode, 15:00 shows 3, and both noon and midnight show 0.
        i = CInt(IIf(Config.ViewStyle = Configuration.ViewStyles.FullTime, Now.Hour, Now.Hour Mod 12))

        ' Each glyph is centred in its cell at offsetX + (cell − glyph width) / 2. Example: a
        ' 40-wide cell and a 30-wide glyph give a 5-pixel inset.
        Dim offsetX As Single = (Config.EdgeWidth + 1) * Me.ViewRatio
        j = i \ 10
        ' offsetX still advances past an empty tens slot, so the remaining digits keep fixed
        ' positions.
        If j > 0 Then GPT(0) = Me.GPTransClone(ViewGPNums(j), offsetX + (AllFontWidth - ViewGPNums(j).GetBounds.Width) / 2, 0)
        offsetX += AllFontWidth
        j = i Mod 10
        GPT(1) = Me.GPTransClone(ViewGPNums(j), offsetX + (AllFontWidth - ViewGPNums(j).GetBounds.Width) / 2, 0)
        offsetX += AllFontWidth
        GPT(2) = Me.GPTransClone(ViewGPSep, offsetX + (SepFontWidth - ViewGPSep.GetBounds.Width) / 2, 0)
        offsetX += SepFontWidth
        j = Now.Minute \ 10
        GPT(3) = Me.GPTransClone(ViewGPNums(j), offsetX + (AllFontWidth - ViewGPNums(j).GetBounds.Width) / 2, 0)
        offsetX += AllFontWidth
        j = Now.Minute Mod 10
        GPT(4) = Me.GPTransClone(ViewGPNums(j), offsetX + (AllFontWidth - ViewGPNums(j).GetBounds.Width) / 2, 0)
        If Config.VisibleSecond Then
            offsetX += AllFontWidth
            GPT(5) = Me.GPTransClone(ViewGPSep, offsetX + (SepFontWidth - ViewGPSep.GetBounds.Width) / 2, 0)
            offsetX += SepFontWidth
            j = Now.Second \ 10
            GPT(6) = Me.GPTransClone(ViewGPNums(j), offsetX + (AllFontWidth - ViewGPNums(j).GetBounds.Width) / 2, 0)
            offsetX += AllFontWidth
            j = Now.Second Mod 10
            GPT(7) = Me.GPTransClone(ViewGPNums(j), offsetX + (AllFontWidth - ViewGPNums(j).GetBounds.Width) / 2, 0)
        End If

        With e.Graphics

            ' The frame is drawn only while the pointer is over the window, as last recorded by
            ' TimerMouse.
            If oldMousePosContains Then
                .SmoothingMode = Drawing2D.SmoothingMode.None
                'ウィンドウの上にマウスがある場合は枠を表示する
                '枠
                Dim P As New Pen(EdgeColor, 4)
                .DrawRectangle(P, New Rectangle(2, 2, Me.ClientSize.Width - 4, Me.ClientSize.Height - 4))
                P.Dispose()
            End If

            '背面
            .SmoothingMode = Drawing2D.SmoothingMode.None
            ' The stroke is twice EdgeWidth wide and centred on the outline. The fill drawn
            ' afterwards covers its inner half, leaving an EdgeWidth-wide edge outside each glyph.
            Dim P2 As New Pen(EdgeColor, ViewRatio * 2 * Config.EdgeWidth)

            For i = 0 To GPT.Length - 1
                If GPT(i) Is Nothing Then Continue For
                .DrawPath(P2, GPT(i))
            Next
            P2.Dispose()

            '表
            .SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            Dim SB As New SolidBrush(FontColor)
            For j = 0 To GPT.Length - 1
                If GPT(j) Is Nothing Then Continue For
                .FillPath(SB, GPT(j))
                ' The clones from GPTransClone are released here, after both the stroke and the
                ' fill have used them.
                GPT(j).Dispose()
            Next
            SB.Dispose()

        End With

    End Sub


    ''' <summary>
    ''' The outline is built from the current ViewFontFamily and ViewStyle, so MergeFromConfig sets
    ''' those before measuring anything. The caller owns the returned path. An omitted pos is the
    ''' PointF default at the origin.
    ''' </summary>
    Private Function GetGraphicsPath(ByVal text As String, ByVal emSize As Single, Optional ByVal pos As PointF = Nothing) As Drawing2D.GraphicsPath
        GetGraphicsPath = New Drawing2D.GraphicsPath

        Dim sf As New StringFormat(StringFormatFlags.FitBlackBox Or StringFormatFlags.NoWrap Or StringFormatFlags.NoClip)
        GetGraphicsPath.AddString(text, ViewFontFamily, ViewStyle, emSize, pos, sf)
        sf.Dispose()

    End Function

End Class
