''' <summary>
''' Edits one row's DiscID, Artist and Title through the shared sDiscID, sArtist and sTitle. OK
''' writes the three boxes back, Cancel sets Cancelled, and Enter or Escape act as OK or Cancel.
''' </summary>
Public Class frmEditFile

    Private Sub frmEditFile_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cancelled = False
        txtDiscID.Text = sDiscID
        txtArtist.Text = sArtist
        txtTitle.Text = sTitle
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        sDiscID = txtDiscID.Text
        sArtist = txtArtist.Text
        sTitle = txtTitle.Text
        Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Cancelled = True
        Close()
    End Sub

    Private Sub frmEditFile_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then cmdOK_Click(sender, e)
        If e.KeyCode = Keys.Escape Then cmdCancel_Click(sender, e)
    End Sub

End Class
