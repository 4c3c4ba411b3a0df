Imports System.IO

''' <summary>
''' Loads the saved import choices into the controls and lets the user pick a folder. On Import, it
''' checks in order for an empty path, a drive root judged by length, a folder that does not exist,
''' and, only when appending to a non-empty list, an overlap with modMain.dtFiles. Only then are the
''' choices written back to settings. Both buttons set modMain.Cancelled and close the form, which
''' is how the outcome is handed back.
''' </summary>
Public Class frmImportTitles

    Private Sub frmImportTitles_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        lblPath.Text = My.Settings.ImportPath
        cbSubFolders.Checked = My.Settings.ImportSubFolders
        ddlTitleFormat.SelectedIndex = My.Settings.TitleFormat
        cbAutoCapitalize.Checked = My.Settings.AutoCaps
        cbTestZips.Checked = My.Settings.TestZips
        cbSafeName.Checked = My.Settings.SafeNameOn
        ' Append always starts unchecked and can only be ticked when modWebServices.Licensed is
        ' true.
        cbAppend.Checked = False
        cbAppend.Enabled = modWebServices.Licensed

    End Sub

    Private Sub cmdSelectFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelectFolder.Click
        FolderBrowserDialog1.SelectedPath = My.Settings.ImportPath
        ' The dialog result is not checked; on cancel SelectedPath keeps the value seeded above,
        ' so the label shows the saved ImportPath.
        FolderBrowserDialog1.ShowDialog()
        If FolderBrowserDialog1.SelectedPath <> "" Then
            lblPath.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub


    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click


        If lblPath.Text = "" Then
            MsgBox("You must first select a folder.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")

            Exit Sub
        End If

        ' Any path of one to three characters, such as "C:\" or "D:", counts as a drive root.
        If (Len(lblPath.Text) > 0) And (Len(lblPath.Text) <= 3) Then

            MsgBox("You can not choose the root of a drive as your starting point.  If you have multiple music folders in the root, move them into a single folder and choose that as your starting point.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "File System Limitation Error")
            Exit Sub
        End If

        Try

            ' An invalid path that throws here and a missing folder both reach the same message.
            Dim di As New IO.DirectoryInfo(lblPath.Text)
            If Not di.Exists Then Throw New Exception("doesn't matter")

        Catch ex As Exception

            MsgBox("Folder Doesn't Exist", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
            Exit Sub

        End Try

        If cbAppend.Checked = True Then
            If modMain.dtFiles.Rows.Count > 0 Then
                Me.Cursor = Cursors.WaitCursor
                lblScan.Visible = True
                ' Disabling the form and pumping messages lets the wait cursor and lblScan paint
                ' before the filter runs.
                Me.Enabled = False
                Application.DoEvents()
                Dim SearchString As String
                Dim EscapedPath As String = EscapeLikeText(lblPath.Text)
                ' The path may match anywhere in FullPath, so any listed file whose path contains
                ' the folder and a separator after it ("\", or "/" where Mono names the folder)
                ' counts as overlap; a sibling such as "C:\K\Rock Classics" is none for "C:\K\Rock".
                SearchString = "FullPath LIKE '%" & EscapedPath & "\%' OR FullPath LIKE '%" & EscapedPath & "/%'"

                Dim dv As New DataView(dtFiles, SearchString, "", DataViewRowState.CurrentRows)
                If dv.Count > 0 Then
                    Me.Cursor = Cursors.Default
                    MsgBox("Can not append.  There are overlaps between the currently listed files and the chosen directory", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Error")
                    Me.Enabled = True
                    lblScan.Visible = False
                    Exit Sub
                End If
                ' Enabled again before it is closed below: Mono ignores Close on a disabled form.
                Me.Enabled = True
                Me.Cursor = Cursors.Default
            End If
        End If

        My.Settings.ImportPath = lblPath.Text
        My.Settings.ImportSubFolders = cbSubFolders.Checked
        My.Settings.TitleFormat = ddlTitleFormat.SelectedIndex
        My.Settings.AutoCaps = cbAutoCapitalize.Checked
        My.Settings.TestZips = cbTestZips.Checked
        My.Settings.SafeNameOn = cbSafeName.Checked
        ' Kept in modMain, not settings, so it is not persisted; load resets the box to unchecked.
        modMain.AppendToExisting = cbAppend.Checked
        My.Settings.Save()
        modMain.Cancelled = False
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        modMain.Cancelled = True
        Me.Close()

    End Sub


End Class
