''' <summary>
''' Tests the clock's context menu and tray icon. Exiting is run inside Application.Run on a
''' separate thread, and afterwards a new frmMain must come back at the saved bounds and pull an
''' off-screen position back onto the primary screen. Other tests check that the tray icon and the
''' window share one ContextMenuStrip, and that the menu opens the settings and version windows. The
''' texts shown in the version window are also checked.
''' </summary>
Public Class MenuTests
    Inherits FormsTest

    <Fact>
    Public Sub ExitEndsTheProgramAndTheNextStartComesBackThereOnScreen()
        OnOwnThread(AddressOf ExitAndStartAgain)
    End Sub

    Private Shared Sub ExitAndStartAgain()
        Dim place As Rectangle
        Dim first As New frmMain
        AddHandler first.Shown, Sub()
                                    first.Bounds = New Rectangle(120, 90, 260, CInt(260 * first.Height / first.Width))
                                    place = first.Bounds
                                    first.終了ToolStripMenuItem.PerformClick()
                                End Sub
        ' Main と同じようにメッセージループで動かし、終了でループが終わる
        Application.Run(first)
        Assert.True(first.IsDisposed)
        ' トレイアイコンも消えている (残るとプロセスが終わらない)
        Assert.False(first.NotifyIcon1.Visible)
        ' 次の起動と同じく保存されたファイルから読み直す
        Global.AlphaClock.My.MySettings.Default.Reload()
        Using clock As New frmMain
            Assert.Equal(place.Location, clock.Location)
            Assert.Equal(place.Width, clock.Width)
            Assert.InRange(clock.Height, place.Height - 1, place.Height + 1)
            ' 画面の外に保存された位置は画面の中に戻す
            clock.Show()
            clock.Location = New Point(-40, Screen.PrimaryScreen.Bounds.Bottom)
            clock.Close()
        End Using
        Using clock As New frmMain
            Assert.True(Screen.PrimaryScreen.Bounds.Contains(clock.Bounds))
        End Using
    End Sub

    <Fact>
    Public Sub MenuOpensSettingsAndVersionAndTheTrayIconShowsTheProgramIcon()
        Using clock As New frmMain
            clock.Show()
            Assert.NotNull(clock.NotifyIcon1.Icon)
            Assert.Same(clock.ContextMenuStrip1, clock.NotifyIcon1.ContextMenuStrip)
            Assert.Same(clock.ContextMenuStrip1, clock.ContextMenuStrip)

            Assert.NotNull(OpenConfig(clock))
            clock.バージョン情報ToolStripMenuItem.PerformClick()
            Assert.True(OpenForm(Of frmVersion)().Visible)
        End Using
    End Sub

    <Fact>
    Public Sub VersionWindowShowsTheFileVersionAndCopyright()
        Using version As New frmVersion
            version.Show()
            Assert.Equal("1.0.0.0", version.lblVersion.Text)
            Assert.Equal("Copyright (C) 2026 AlphaClock", version.lblCopyright.Text)
        End Using
    End Sub

End Class
