''' <summary>
''' Lets the user choose a source field, a destination field and a move mode, and keeps those
''' choices in the shared FM_ settings. Load restores them, so each FM_ value must be -1 or a valid
''' item index, for example 0 to 2 for the fields. OK rejects matching fields by setting Cancelled,
''' and saves nothing in that case; Cancel closes without saving.
''' </summary>
Public Class frmFieldMover

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub frmFieldMover_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ddlMoveField.SelectedIndex = FM_ddlMoveField
        ddlAppendInsert.SelectedIndex = FM_ddlAppendInsert
        ddlDestinationField.SelectedIndex = FM_ddlDestinationField
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        If ddlMoveField.SelectedIndex = ddlDestinationField.SelectedIndex Then
            MsgBox("Source and Destination fields must be different", MsgBoxStyle.Critical, "Human Error")
            Cancelled = True
        Else
            FM_ddlMoveField = ddlMoveField.SelectedIndex
            FM_ddlAppendInsert = ddlAppendInsert.SelectedIndex
            FM_ddlDestinationField = ddlDestinationField.SelectedIndex
            Me.Close()
        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
End Class
