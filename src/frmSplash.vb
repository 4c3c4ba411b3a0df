''' <summary>
''' Shown by frmMAIN's Load while the program starts: the program's name and version. Its timer
''' closes it shortly after.
''' </summary>
Public Class frmSplash

    Private Sub frmSplash_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblVersion.Text = "Version " & Application.ProductVersion
    End Sub

    Private Sub timerClose_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles timerClose.Tick
        timerClose.Enabled = False
        Close()
    End Sub

End Class
