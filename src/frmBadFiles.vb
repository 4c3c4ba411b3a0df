''' <summary>
''' Shows colBadFiles as text, one line per file. The text can be saved to a file, or the user can
''' pick a folder; picking one sets the shared sMoveBadFilesPath and bMoveBadFiles and closes the
''' form, and the caller then reads those values. Load resets bMoveBadFiles, so closing without a
''' pick leaves it False.
''' </summary>
Public Class frmBadFiles

    Private Sub frmBadFiles_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cursor = Cursors.WaitCursor
        S = ""
        For Each B As BadFile In colBadFiles
            ' Each line reads like "a.mp3   ERROR(msg)   FULLPATH(C:\x\a.mp3)". An empty
            ' collection gives empty text.
            S = S & B.Name & "   ERROR(" & B.ErrorMessage & ")   FULLPATH(" & B.Path & ")" & ControlChars.NewLine
        Next
        bMoveBadFiles = False

        txtFiles.Text = S
        ' Lets the text box repaint before the wait cursor is removed.
        Application.DoEvents()
        Cursor = Cursors.Default
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Close()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim Result As DialogResult
        Result = SaveFileDialog1.ShowDialog()
        ' Only Cancel or Abort skip the write; any other result saves the list.
        If Result = Windows.Forms.DialogResult.Cancel Or Result = Windows.Forms.DialogResult.Abort Then Exit Sub
        Dim SavePath As String
        SavePath = SaveFileDialog1.FileName

        ' Output mode creates the file, or overwrites it if it already exists, and the displayed
        ' lines are written to it one per line.
        FileOpen(1, SavePath, OpenMode.Output, OpenAccess.Write)
        Dim I As Integer
        For I = 0 To txtFiles.Lines.GetLength(0) - 1
            PrintLine(1, txtFiles.Lines(I))
        Next
        FileClose(1)

    End Sub

    Private Sub cmdMoveFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMoveFiles.Click
        ' Cancelling clears the path and keeps the form open, with bMoveBadFiles still False.
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            sMoveBadFilesPath = ""
            Exit Sub
        End If
        sMoveBadFilesPath = FolderBrowserDialog1.SelectedPath
        bMoveBadFiles = True
        Close()
    End Sub

End Class
