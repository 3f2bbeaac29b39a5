Imports System.Reflection

Public Class frmVersion

    Private Sub frmVersion_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'バージョンの取得
        Dim ver As FileVersionInfo = _
            FileVersionInfo.GetVersionInfo(Assembly.GetExecutingAssembly().Location)
        ' Both values come from the executable's Win32 file version resource, not the assembly
        ' version.
        lblVersion.Text = ver.FileVersion
        lblCopyright.Text = ver.LegalCopyright
    End Sub
End Class
