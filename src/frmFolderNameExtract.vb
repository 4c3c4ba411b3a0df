''' <summary>
''' Records which ancestor folder to read and how to apply its name, through shared state. Load
''' clears Cancelled and selects Parent. OK stores the folder index (0 for the parent, 2 for the
''' great-grandparent) and one of "Artist", "DiscID" or "AppendDiscID" from the checked radio
''' button. Cancel sets Cancelled instead.
''' </summary>
Public Class frmFolderNameExtract
    Private Sub frmFolderNameExtract_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cancelled = False
        cbFolder.SelectedIndex = 0
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        iFolderExtractFolder = cbFolder.SelectedIndex

        If rbReplaceArtist.Checked = True Then
            sFolderExtractField = "Artist"
        End If
        If rbReplaceDiscID.Checked = True Then
            sFolderExtractField = "DiscID"
        End If
        If rbAppendDiscID.Checked = True Then
            sFolderExtractField = "AppendDiscID"
        End If

        Cancelled = False
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Cancelled = True
        Me.Close()
    End Sub
End Class
