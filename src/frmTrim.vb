''' <summary>
''' Shows the trim choices with "First" and "Artist" preselected, and on OK writes the direction,
''' count and field index into variables outside this class. Cancel only sets Cancelled. Both
''' buttons close the form, so the caller reads those variables afterwards.
''' </summary>
Public Class frmTrim
    
    Private Sub frmTrim_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Reset on every load so an earlier cancel does not carry over.
        Cancelled = False

        ddlFirstLast.SelectedIndex = 0

        ddlField.SelectedIndex = 0

    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        If ddlFirstLast.SelectedIndex = 0 Then

            bTrimFirst = True

        Else

            bTrimFirst = False

        End If

        iTrimNumCharacters = CInt(nudNumCharacters.Value)

        ' 0 is Artist, 1 Title and 2 DiscID, following the dropdown's item order.
        iTrimField = ddlField.SelectedIndex

        Me.Close()

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        Cancelled = True

        Me.Close()

    End Sub

    Private Sub frmTrim_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' KeyPreview is on, so the form sees Enter and Escape even while a dropdown or the spinner
        ' has focus.
        If e.KeyCode = Keys.Enter Then

            cmdOK_Click(sender, e)

        End If

        If e.KeyCode = Keys.Escape Then

            cmdCancel_Click(sender, e)

        End If

    End Sub

End Class
