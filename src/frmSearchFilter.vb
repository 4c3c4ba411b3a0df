Public Class frmSearchFilter

    ''' <summary>
    ''' Clears the cancel flag and both search modes every time the dialog opens. A dialog closed by
    ''' Cancel therefore leaves both flags False and Cancelled True.
    ''' </summary>
    Private Sub frmSearchFilter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Cancelled = False
        bSearchOn = False
        bDupSearch = False
        bDDupSearch = False

        ' Turns each doubled apostrophe back into a single one.
        If sSearchText <> "" Then sSearchText = sSearchText.Replace("''", "'")

    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        'lastly, check to see if any files loaded
        If frmMAIN.ugTitles.Rows.Count < 1 Then
            MsgBox("No files loaded.  Import files first.", MsgBoxStyle.Information, "Error")
            Exit Sub
        End If

        bDupSearch = rbDup.Checked
        bDDupSearch = rbDDup.Checked
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Cancelled = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' KeyPreview is on, so the form sees Enter and Escape before its controls do and maps them to
    ''' OK and Cancel.
    ''' </summary>
    Private Sub frmSearchFilter_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmdOK_Click(sender, e)
        End If
        If e.KeyCode = Keys.Escape Then
            cmdCancel_Click(sender, e)
        End If
    End Sub

End Class
