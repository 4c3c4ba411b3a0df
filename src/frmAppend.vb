''' <summary>
''' Collects the settings for an append operation. OK copies the text, the End/Beginning choice and
''' the selected field name into the shared variables sAppendText, bAppendEnd and sAppendField, then
''' closes the form. Cancel sets Cancelled instead. Enter and Escape reach those same handlers
''' through the form's key events.
''' </summary>
Public Class frmAppend
    Private Sub frmAppend_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Item 0 is "Artist", so a field is selected before OK reads SelectedItem.
        ddlField.SelectedIndex = 0
    End Sub

    Private Sub frmAppend_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        txtAppend.Focus()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        sAppendText = txtAppend.Text
        bAppendEnd = rbEnd.Checked
        sAppendField = ddlField.SelectedItem.ToString
        Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Cancelled = True
        Close()
    End Sub

    ''' <summary>
    ''' KeyPreview is True in the designer, so these keys reach the form even while the text box has
    ''' focus.
    ''' </summary>
    Private Sub frmAppend_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmdOK_Click(sender, e)
        End If
        If e.KeyCode = Keys.Escape Then
            cmdCancel_Click(sender, e)
        End If
    End Sub

End Class
