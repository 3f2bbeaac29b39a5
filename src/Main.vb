' Runs the main form only when no other instance from the same executable path is already running.
Imports System.Threading

Public Class Main

    'Mutexオブジェクトを作成する
    Private Shared Mutex As Mutex

    <STAThread()> _
    Public Shared Sub Main()
        '二重起動チェック
        Mutex = New Mutex(False, Convert.ToBase64String(System.Text.Encoding.Default.GetBytes(Application.ExecutablePath)))
        ' A zero timeout only polls, and failure means another process holds the mutex, so startup
        ' ends.
        If Mutex.WaitOne(0, False) = False Then
            Exit Sub
        End If

        Application.Run(New AlphaClock.frmMain)
    End Sub

End Class
