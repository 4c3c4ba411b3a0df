#Region "Imports"

Imports Microsoft.VisualBasic
Imports Microsoft.Win32
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports Infragistics.Shared

#End Region

''' <summary>
''' Dialog that edits the stored split settings: Load copies them into the dropdowns, and only OK
''' copies the selections back.
''' </summary>
Public Class frmFieldSplitter

    Private Sub frmFieldSplitter_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Each stored value is a zero-based list index, so it must be -1 or below the list's item
        ' count, or setting SelectedIndex throws.
        ddlSplitField.SelectedIndex = SplitField
        ddlSplitCharacterNum.SelectedIndex = SplitCharacterNum
        ddlSplitCharacter.SelectedIndex = SplitCharacter
        ddlFromTheLeftRight.SelectedIndex = FromTheLeftRight
        ddlCutContentsFrom.SelectedIndex = CutContentsFrom
        ' Setting index 5 here raises SelectedIndexChanged, so the destination controls start
        ' hidden for Discard.
        ddlAppendInsert.SelectedIndex = AppendInsert
        ddlDestinationField.SelectedIndex = DestinationField
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        SplitField = ddlSplitField.SelectedIndex
        ' Stored zero-based, so selecting "3rd" saves 2.
        SplitCharacterNum = ddlSplitCharacterNum.SelectedIndex
        SplitCharacter = ddlSplitCharacter.SelectedIndex
        FromTheLeftRight = ddlFromTheLeftRight.SelectedIndex
        CutContentsFrom = ddlCutContentsFrom.SelectedIndex
        AppendInsert = ddlAppendInsert.SelectedIndex
        DestinationField = ddlDestinationField.SelectedIndex
        Me.Close()
    End Sub

    Private Sub ddlAppendInsert_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ddlAppendInsert.SelectedIndexChanged

        ' Index 5 is "Discard completely", which has no destination field, so the destination
        ' dropdown and its two labels are hidden.
        If ddlAppendInsert.SelectedIndex = 5 Then
            Me.Label8.Visible = False
            Me.Label9.Visible = False
            Me.ddlDestinationField.Visible = False
        Else
            Me.Label8.Visible = True
            Me.Label9.Visible = True
            Me.ddlDestinationField.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Closes without writing back, so the stored settings keep their earlier values.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

End Class
