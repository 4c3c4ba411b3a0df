Public Class frmExport

    Private Sub frmExport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only Cancel sets Cancelled to True, so resetting it here makes each showing of the
        ' dialog start as not cancelled.
        Cancelled = False
        rbConvert.Checked = Not My.Settings.Export
        rbExport.Checked = My.Settings.Export
        lblPath.Text = My.Settings.ExportPath
        ' Both indexes come straight from settings, so the designer's item order must stay fixed.
        ' Setting this also raises SelectedIndexChanged, which can show the in-place warning while
        ' the dialog loads.
        ddlTitleFormat.SelectedIndex = My.Settings.ExportTitleFormat
        ddlFileType.SelectedIndex = My.Settings.ExportFileType
        cbCommaFlip.Checked = My.Settings.ExportCommaFlip
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Cancelled = True
        ' Closes the dialog without writing anything to settings.
        Me.Close()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        If rbExport.Checked Then
            If lblPath.Text = "" Then
                MsgBox("You must first select a folder.", MsgBoxStyle.Critical, "Human Error")
                Exit Sub
            End If

            ' Rejects a drive root, for example "C:\" (length 3) or "D:" (length 2).
            If Len(lblPath.Text) > 0 And Len(lblPath.Text) <= 3 Then
                MsgBox("You can not choose the root of a drive as an export location. Please choose a folder.", MsgBoxStyle.Critical, "File System Limitation Error")
                Exit Sub
            End If

            Dim thisDirectory As IO.DirectoryInfo
            Try
                thisDirectory = New IO.DirectoryInfo(lblPath.Text)
                If Not thisDirectory.Exists Then
                    ' Throwing sends a missing folder to the same catch as a malformed path, so
                    ' both show one message.
                    Throw New Exception("doesn't matter")
                End If
            Catch ex As Exception
                MsgBox("Folder Doesn't Exist", MsgBoxStyle.Critical, "Human Error")
                Exit Sub
            End Try

        Else
            If Not isValidateInPlaceConversionAllowed() Then
                Exit Sub
            End If
        End If

        ' Settings are written only after the chosen mode has passed validation.
        My.Settings.Export = rbExport.Checked
        My.Settings.ExportPath = lblPath.Text
        My.Settings.ExportTitleFormat = ddlTitleFormat.SelectedIndex
        My.Settings.ExportFileType = ddlFileType.SelectedIndex
        My.Settings.ExportCommaFlip = cbCommaFlip.Checked
        Me.Close()
    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        ' Picking a folder implies export mode.
        rbExport.Checked = True
        Me.FolderBrowserDialog1.ShowDialog()
        ' An empty SelectedPath leaves the current label text unchanged.
        If FolderBrowserDialog1.SelectedPath <> "" Then
            Me.lblPath.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    Private Sub ddlTitleFormat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ddlTitleFormat.SelectedIndexChanged
        ' The result is ignored here. The call exists to show the warning as soon as a two-field
        ' format is picked.
        isValidateInPlaceConversionAllowed()
    End Sub

    Private Function isValidateInPlaceConversionAllowed() As Boolean
        If rbConvert.Checked Then
            ' The two-field formats are "Artist - Title" and "Title - Artist". The function returns
            ' False whenever export mode is selected.
            If ddlTitleFormat.SelectedIndex = TitleFormats.MP3_AT Or ddlTitleFormat.SelectedIndex = TitleFormats.MP3_TA Then
                MsgBox("In place conversion not allowed when converting to a two field format.  Choose to export to a new location first.", MsgBoxStyle.Critical, "Conversion conflict")
                Return False
            End If
            Return True
        End If
        Return False
    End Function

End Class
