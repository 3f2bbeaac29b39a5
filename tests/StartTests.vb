Imports System.Threading

Public Class StartTests
    Inherits FormsTest

    <Fact>
    Public Sub SecondStartWhileTheMutexIsHeldReturnsAtOnce()
        ' The mutex name is the Base64 of the executable path's bytes; holding it here before Main
        ' starts is expected to make Main return within 5 seconds with no window open.
        Dim name As String = Convert.ToBase64String(System.Text.Encoding.Default.GetBytes(Application.ExecutablePath))
        Using held As New Mutex(True, name)
            ' Background thread, so a Main that never returns cannot keep the test process alive;
            ' STA is set because Windows Forms needs it.
            Dim second As New Thread(AddressOf Main.Main) With {.IsBackground = True}
            second.SetApartmentState(ApartmentState.STA)
            second.Start()
            Assert.True(second.Join(5000))
            Assert.Empty(Application.OpenForms)
            held.ReleaseMutex()
        End Using
    End Sub

End Class
