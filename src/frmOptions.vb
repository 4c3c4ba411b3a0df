''' <summary>
''' Shows the two stored preferences as check boxes, saves both on OK, and closes without saving on
''' Cancel; both buttons end the dialog by closing and disposing it (Mono enables the main window
''' again only when the dialog is closed).
''' </summary>
Public Class frmOptions

    Private Sub frmOptions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblTrialWarning.Visible = (Not Licensed)
        ' When unlicensed the box stays read-only, so OK writes back its loaded value unchanged.
        cbAutoSave.Enabled = Licensed
        cbAutoSave.Checked = My.Settings.AutoLoadAndSaveList
        cbAutoWriteMP3IDTags.Checked = My.Settings.AutoWriteMP3IDTags
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        My.Settings.AutoLoadAndSaveList = cbAutoSave.Checked
        My.Settings.AutoWriteMP3IDTags = cbAutoWriteMP3IDTags.Checked
        My.Settings.Save()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
        Me.Dispose()
    End Sub
End Class
