''' <summary>
''' Drives the clock window through real screen state. A Configuration is saved before frmMain is
''' created so that it starts with known colours or hide settings. The window is then rendered into
''' a bitmap, the system pointer is moved, and mouse events are raised through Raise to check
''' painting, the frame drawn under the pointer, dragging, resizing and hiding with a delay. Pointer
''' positions rely on the window being shown and moved to (50, 50), so (60, 55) lands inside it.
''' WaitFor with an always-false condition serves as a message-pumping pause.
''' </summary>
Public Class ClockTests
    Inherits FormsTest

    <Fact>
    Public Sub FaceIsFilledOutlinedAndFramedUnderThePointerAndSecondsWidenIt()
        Configuration.Save(New Configuration With {.FontColorArgb = Color.Red.ToArgb, .EdgeColorArgb = Color.Blue.ToArgb, .EdgeWidth = 2})
        Using clock As New frmMain
            Dim face As New Bitmap(clock.Width, clock.Height)
            clock.DrawToBitmap(face, New Rectangle(Point.Empty, clock.Size))
            Dim inside As New List(Of Integer), border As New List(Of Integer)
            For x As Integer = 0 To face.Width - 1
                For y As Integer = 0 To face.Height - 1
                    Dim onBorder As Boolean = x = 0 OrElse y = 0 OrElse x = face.Width - 1 OrElse y = face.Height - 1
                    If onBorder Then border.Add(face.GetPixel(x, y).ToArgb) Else inside.Add(face.GetPixel(x, y).ToArgb)
                Next
            Next
            Assert.Contains(Color.Red.ToArgb, inside)
            Assert.Contains(Color.Blue.ToArgb, inside)
            ' 縁取りの角 (マイター) は端まで届くことがあるが、文字の塗りは窓の中に収まる
            Assert.DoesNotContain(Color.Red.ToArgb, border)

            ' ポインタが上にある間は縁の色の枠を描く
            Assert.NotEqual(Color.Blue.ToArgb, face.GetPixel(1, face.Height \ 2).ToArgb)
            clock.Show()
            clock.Location = New Point(50, 50)
            Cursor.Position = New Point(60, 55)
            WaitFor(Function() False, 300)
            clock.DrawToBitmap(face, New Rectangle(Point.Empty, clock.Size))
            Assert.Equal(Color.Blue.ToArgb, face.GetPixel(1, face.Height \ 2).ToArgb)

            Dim withSeconds As Double = clock.Width / clock.Height
            OpenConfig(clock).chkVisibleSecond.Checked = False
            Assert.True(clock.Width / clock.Height < withSeconds)
        End Using
    End Sub

    <Fact>
    Public Sub SettingsWindowEditsReachTheClockAtOnce()
        Using clock As New frmMain
            Assert.True(clock.TopMost)
            OpenConfig(clock).chkTopMost.Checked = False
            Assert.False(clock.TopMost)
        End Using
    End Sub

    ''' <summary> ポインタを動かしながら押す・動かす・離すを起こす </summary>
    Private Shared Sub Drag(ByVal clock As frmMain, ByVal at As Point, ByVal dx As Integer, ByVal dy As Integer)
        Dim start As Point = clock.PointToScreen(at)
        Cursor.Position = start
        Raise(clock, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, at.X, at.Y, 0))
        Raise(clock, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, at.X, at.Y, 0))
        Cursor.Position = New Point(start.X + dx, start.Y + dy)
        Raise(clock, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, at.X + dx, at.Y + dy, 0))
        Raise(clock, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, at.X + dx, at.Y + dy, 0))
    End Sub

    <Fact>
    Public Sub DragInsideMovesAndDragOnTheRightEdgeResizesKeepingTheShape()
        Using clock As New frmMain
            clock.Show()
            clock.Location = New Point(50, 50)
            Dim shape As Double = clock.Width / clock.Height

            Drag(clock, New Point(clock.Width \ 2, clock.Height \ 2), 30, 20)
            Assert.Equal(New Point(80, 70), clock.Location)
            Assert.Equal(Cursors.Hand, clock.Cursor)

            Dim width As Integer = clock.Width
            Drag(clock, New Point(clock.Width - 2, clock.Height \ 2), 60, 0)
            Assert.Equal(Cursors.SizeWE, clock.Cursor)
            Assert.Equal(width + 60, clock.Width)
            Assert.InRange(clock.Height, CInt(clock.Width / shape) - 1, CInt(clock.Width / shape) + 1)
            Assert.Equal(New Point(80, 70), clock.Location)
        End Using
    End Sub

    <Fact>
    Public Sub HideModeHidesUnderThePointerAndReturnsAfterTheDelay()
        Configuration.Save(New Configuration With {.InvisibleStyle = Configuration.InvisibleStyles.Hide, .InvisibleDelay = 1})
        Using clock As New frmMain
            clock.Show()
            clock.Location = New Point(50, 50)
            WaitFor(Function() False, 200)

            Cursor.Position = New Point(60, 55)
            Assert.True(WaitFor(Function() Not clock.Visible))

            Cursor.Position = New Point(600, 450)
            Dim watch As Stopwatch = Stopwatch.StartNew()
            Assert.True(WaitFor(Function() clock.Visible))
            Assert.InRange(watch.ElapsedMilliseconds, 800, 3000)
        End Using
    End Sub

End Class
