Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary> 設定ファイルを消して始め、開いたウィンドウを閉じて終わるテストの基底クラス </summary>
Public MustInherit Class FormsTest
    Implements IDisposable

    ''' <summary> Configuration が読み書きするファイル </summary>
    Protected Shared ReadOnly ConfigPath As String = IO.Path.Combine(Application.StartupPath, "Configuration.xml")

    Protected Sub New()
        ' File.Delete does nothing when the file is absent, so this never fails on a fresh folder,
        ' and a Load before any Save in the test returns defaults.
        IO.File.Delete(ConfigPath)
        ' マウスポインタは時計の外から始める
        Cursor.Position = New Point(600, 450)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' ToList copies the collection first, because disposing a form removes it from
        ' Application.OpenForms while the loop is still walking it.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
        IO.File.Delete(ConfigPath)
    End Sub

    ''' <summary> メッセージを処理しながら条件が成り立つまで待つ </summary>
    Protected Shared Function WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal milliseconds As Integer = 3000) As Boolean
        Dim watch As Stopwatch = Stopwatch.StartNew()
        Do
            ' DoEvents lets timer, paint and mouse messages run on this thread, so timer-driven
            ' behaviour can progress while the test waits.
            Application.DoEvents()
            If condition() Then Return True
            Threading.Thread.Sleep(10)
        Loop While watch.ElapsedMilliseconds < milliseconds
        ' One last check after the time runs out, so a condition that became true during the final
        ' sleep still counts as success.
        Return condition()
    End Function

    ''' <summary> 開いているウィンドウのうち一番新しい T </summary>
    Protected Shared Function OpenForm(Of T As Form)() As T
        ' Returns Nothing when no form of type T is open; Last picks the most recently opened one.
        Return Application.OpenForms.OfType(Of T)().LastOrDefault()
    End Function

    ''' <summary> メニュー「設定」で設定ウィンドウを開く </summary>
    Protected Shared Function OpenConfig(ByVal clock As frmMain) As frmConfig
        clock.設定ToolStripMenuItem.PerformClick()
        Return OpenForm(Of frmConfig)()
    End Function

    ''' <summary> 別のスレッドで試す (Application.Exit は最初にウィンドウを作ったスレッドのメッセージループも終わらせる) </summary>
    Protected Shared Sub OnOwnThread(ByVal body As Action)
        Dim failure As Exception = Nothing
        Dim runner As New Threading.Thread(Sub()
                                               Try
                                                   body()
                                               Catch ex As Exception
                                                   failure = ex
                                               End Try
                                           End Sub)
        runner.Start()
        ' Fails the test if the thread is still running after 10 seconds, instead of hanging the
        ' whole run.
        Assert.True(runner.Join(10000))
        ' Rethrows the thread's exception on the test thread with its original stack trace, so
        ' assertion failures inside body are reported normally.
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary> ウィンドウシステムと同じように OnXxx を呼んでイベントを起こす </summary>
    Protected Shared Sub Raise(ByVal target As Control, ByVal method As String, ByVal e As EventArgs)
        ' Finds the protected OnXxx method on Control by reflection; Invoke dispatches virtually,
        ' so an override in the form runs just as it would for a real window message.
        GetType(Control).GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, New Object() {e})
    End Sub

End Class
