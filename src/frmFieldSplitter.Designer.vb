<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFieldSplitter
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ddlSplitField As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ddlSplitCharacterNum As System.Windows.Forms.ComboBox
    Friend WithEvents ddlSplitCharacter As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ddlFromTheLeftRight As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ddlCutContentsFrom As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ddlDestinationField As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ddlAppendInsert As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.ddlSplitField = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.ddlSplitCharacterNum = New System.Windows.Forms.ComboBox
        Me.ddlSplitCharacter = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.ddlFromTheLeftRight = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.ddlCutContentsFrom = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.ddlDestinationField = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.ddlAppendInsert = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Split the"
        '
        'ddlSplitField
        '
        Me.ddlSplitField.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlSplitField.Items.AddRange(New Object() {"Artist", "Title", "DiscID"})
        Me.ddlSplitField.Location = New System.Drawing.Point(56, 12)
        Me.ddlSplitField.Name = "ddlSplitField"
        Me.ddlSplitField.Size = New System.Drawing.Size(64, 21)
        Me.ddlSplitField.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(126, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Field"
        '
        'ddlSplitCharacterNum
        '
        Me.ddlSplitCharacterNum.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlSplitCharacterNum.Items.AddRange(New Object() {"1st", "2nd", "3rd", "4th", "5th", "6th", "7th", "8th", "9th", "10th", "11th", "12th", "13th", "14th", "15th"})
        Me.ddlSplitCharacterNum.Location = New System.Drawing.Point(54, 52)
        Me.ddlSplitCharacterNum.Name = "ddlSplitCharacterNum"
        Me.ddlSplitCharacterNum.Size = New System.Drawing.Size(52, 21)
        Me.ddlSplitCharacterNum.TabIndex = 3
        '
        'ddlSplitCharacter
        '
        Me.ddlSplitCharacter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlSplitCharacter.Items.AddRange(New Object() {"Space", "Dash", "Character"})
        Me.ddlSplitCharacter.Location = New System.Drawing.Point(112, 52)
        Me.ddlSplitCharacter.Name = "ddlSplitCharacter"
        Me.ddlSplitCharacter.Size = New System.Drawing.Size(76, 21)
        Me.ddlSplitCharacter.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 16)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "at the"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(188, 56)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 16)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "from the"
        '
        'ddlFromTheLeftRight
        '
        Me.ddlFromTheLeftRight.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlFromTheLeftRight.Items.AddRange(New Object() {"Left", "Right"})
        Me.ddlFromTheLeftRight.Location = New System.Drawing.Point(232, 52)
        Me.ddlFromTheLeftRight.Name = "ddlFromTheLeftRight"
        Me.ddlFromTheLeftRight.Size = New System.Drawing.Size(60, 21)
        Me.ddlFromTheLeftRight.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 100)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(144, 16)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "and cut the contents on the"
        '
        'ddlCutContentsFrom
        '
        Me.ddlCutContentsFrom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlCutContentsFrom.Items.AddRange(New Object() {"Left", "Right"})
        Me.ddlCutContentsFrom.Location = New System.Drawing.Point(156, 96)
        Me.ddlCutContentsFrom.Name = "ddlCutContentsFrom"
        Me.ddlCutContentsFrom.Size = New System.Drawing.Size(56, 21)
        Me.ddlCutContentsFrom.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(220, 100)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(72, 16)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "of the split"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(12, 140)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(32, 16)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "and"
        '
        'ddlDestinationField
        '
        Me.ddlDestinationField.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlDestinationField.Items.AddRange(New Object() {"Artist", "Title", "DiscID"})
        Me.ddlDestinationField.Location = New System.Drawing.Point(252, 136)
        Me.ddlDestinationField.Name = "ddlDestinationField"
        Me.ddlDestinationField.Size = New System.Drawing.Size(72, 21)
        Me.ddlDestinationField.TabIndex = 8
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(324, 140)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(40, 16)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Field"
        '
        'ddlAppendInsert
        '
        Me.ddlAppendInsert.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlAppendInsert.Items.AddRange(New Object() {"Replace", "Append to end of", "Append to end of (w/space)", "Insert at beginning of", "Insert at beginning of (w/space)", "Discard completely"})
        Me.ddlAppendInsert.Location = New System.Drawing.Point(38, 136)
        Me.ddlAppendInsert.Name = "ddlAppendInsert"
        Me.ddlAppendInsert.Size = New System.Drawing.Size(188, 21)
        Me.ddlAppendInsert.TabIndex = 7
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(229, 140)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(24, 16)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "the"
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(285, 180)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancel.TabIndex = 10
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOK.Location = New System.Drawing.Point(201, 180)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 23)
        Me.cmdOK.TabIndex = 9
        Me.cmdOK.Text = "OK"
        '
        'frmFieldSplitter
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(372, 215)
        Me.ControlBox = False
        Me.Controls.Add(Me.ddlSplitCharacterNum)
        Me.Controls.Add(Me.ddlDestinationField)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.ddlAppendInsert)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.ddlCutContentsFrom)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ddlFromTheLeftRight)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ddlSplitCharacter)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ddlSplitField)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFieldSplitter"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Field Splitter"
        Me.ResumeLayout(False)

    End Sub
End Class
