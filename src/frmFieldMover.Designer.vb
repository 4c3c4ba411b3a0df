Partial Class frmFieldMover
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ddlMoveField As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ddlDestinationField As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ddlAppendInsert As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ddlMoveField = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ddlDestinationField = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ddlAppendInsert = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(121, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Move all text from the"
        '
        'ddlMoveField
        '
        Me.ddlMoveField.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlMoveField.Items.AddRange(New Object() {"Artist", "Title", "DiscID"})
        Me.ddlMoveField.Location = New System.Drawing.Point(132, 12)
        Me.ddlMoveField.Name = "ddlMoveField"
        Me.ddlMoveField.Size = New System.Drawing.Size(78, 21)
        Me.ddlMoveField.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(216, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Field"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(14, 52)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(32, 16)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "and"
        '
        'ddlDestinationField
        '
        Me.ddlDestinationField.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlDestinationField.Items.AddRange(New Object() {"Artist", "Title", "DiscID"})
        Me.ddlDestinationField.Location = New System.Drawing.Point(261, 48)
        Me.ddlDestinationField.Name = "ddlDestinationField"
        Me.ddlDestinationField.Size = New System.Drawing.Size(65, 21)
        Me.ddlDestinationField.TabIndex = 8
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(326, 52)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(40, 16)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Field"
        '
        'ddlAppendInsert
        '
        Me.ddlAppendInsert.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlAppendInsert.Items.AddRange(New Object() {"Replace", "Append to end of", "Append to end of (w/space)", "Insert at beginning of", "Insert at beginning of (w/space)"})
        Me.ddlAppendInsert.Location = New System.Drawing.Point(44, 48)
        Me.ddlAppendInsert.Name = "ddlAppendInsert"
        Me.ddlAppendInsert.Size = New System.Drawing.Size(184, 21)
        Me.ddlAppendInsert.TabIndex = 7
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(231, 52)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(24, 16)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "the"
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(285, 94)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancel.TabIndex = 10
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOK.Location = New System.Drawing.Point(201, 94)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 23)
        Me.cmdOK.TabIndex = 9
        Me.cmdOK.Text = "OK"
        '
        'frmFieldMover
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(372, 129)
        Me.ControlBox = False
        Me.Controls.Add(Me.ddlDestinationField)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.ddlAppendInsert)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ddlMoveField)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFieldMover"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Field Mover"
        Me.ResumeLayout(False)

    End Sub
End Class
