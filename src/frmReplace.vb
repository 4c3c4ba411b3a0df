''' <summary>
''' Collects a find string, replacement and field, returning them through sReplaceText, sReplaceWith
''' and iReplaceField; Cancel sets Cancelled instead, and Enter or Escape act as OK or Cancel.
''' </summary>
Public Class frmReplace

    Private Sub frmReplace_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.ddlField.SelectedIndex = 0
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' Empty find text keeps the dialog open; empty replacement text is allowed.
        If txtReplace.Text = "" Then
            MsgBox("Find Box can not be empty.  If you're searching for a space, you must type in a space.")
        Else
            ' Stores the index, not the text: 0 Artist, 1 Title, 2 DiscID, matching the list
            ' order.
            iReplaceField = ddlField.SelectedIndex
            sReplaceText = txtReplace.Text
            sReplaceWith = txtReplaceWith.Text
            Me.Close()
        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Cancelled = True
        Me.Close()
    End Sub

    Private Sub frmReplace_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then cmdOK_Click(sender, e)
        If e.KeyCode = Keys.Escape Then cmdCancel_Click(sender, e)
    End Sub

End Class
