Partial Class settingsform
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents entries As System.Windows.Forms.ListBox
    Friend WithEvents nickLabel As System.Windows.Forms.Label
    Friend WithEvents nickBox As System.Windows.Forms.TextBox
    Friend WithEvents mailLabel As System.Windows.Forms.Label
    Friend WithEvents mailBox As System.Windows.Forms.TextBox
    Friend WithEvents startLabel As System.Windows.Forms.Label
    Friend WithEvents startBox As System.Windows.Forms.TextBox
    Friend WithEvents endLabel As System.Windows.Forms.Label
    Friend WithEvents endBox As System.Windows.Forms.TextBox
    Friend WithEvents addButton As System.Windows.Forms.Button
    Friend WithEvents updateButton As System.Windows.Forms.Button
    Friend WithEvents deleteButton As System.Windows.Forms.Button
    Friend WithEvents doneButton As System.Windows.Forms.Button

    'This procedure is required for the Windows Form Designer
    'Do not change the method contents inside the source code editor. The Forms designer might
    'not be able to load this method if it was changed manually.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.entries = New System.Windows.Forms.ListBox
        Me.nickLabel = New System.Windows.Forms.Label
        Me.nickBox = New System.Windows.Forms.TextBox
        Me.mailLabel = New System.Windows.Forms.Label
        Me.mailBox = New System.Windows.Forms.TextBox
        Me.startLabel = New System.Windows.Forms.Label
        Me.startBox = New System.Windows.Forms.TextBox
        Me.endLabel = New System.Windows.Forms.Label
        Me.endBox = New System.Windows.Forms.TextBox
        Me.addButton = New System.Windows.Forms.Button
        Me.updateButton = New System.Windows.Forms.Button
        Me.deleteButton = New System.Windows.Forms.Button
        Me.doneButton = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'entries
        '
        Me.entries.Location = New System.Drawing.Point(8, 8)
        Me.entries.Name = "entries"
        Me.entries.Size = New System.Drawing.Size(140, 186)
        '
        'nickLabel, nickBox, mailLabel, mailBox, startLabel, startBox, endLabel, endBox
        '
        Me.nickLabel.Location = New System.Drawing.Point(160, 8)
        Me.nickLabel.Size = New System.Drawing.Size(200, 16)
        Me.nickLabel.Text = "Nickname:"
        Me.nickBox.Location = New System.Drawing.Point(160, 24)
        Me.nickBox.Size = New System.Drawing.Size(200, 20)
        Me.mailLabel.Location = New System.Drawing.Point(160, 50)
        Me.mailLabel.Size = New System.Drawing.Size(200, 16)
        Me.mailLabel.Text = "Mail server (name or address):"
        Me.mailBox.Location = New System.Drawing.Point(160, 66)
        Me.mailBox.Size = New System.Drawing.Size(200, 20)
        Me.startLabel.Location = New System.Drawing.Point(160, 92)
        Me.startLabel.Size = New System.Drawing.Size(200, 16)
        Me.startLabel.Text = "First address of the range:"
        Me.startBox.Location = New System.Drawing.Point(160, 108)
        Me.startBox.Size = New System.Drawing.Size(200, 20)
        Me.endLabel.Location = New System.Drawing.Point(160, 134)
        Me.endLabel.Size = New System.Drawing.Size(200, 16)
        Me.endLabel.Text = "Last address of the range:"
        Me.endBox.Location = New System.Drawing.Point(160, 150)
        Me.endBox.Size = New System.Drawing.Size(200, 20)
        '
        'addButton, updateButton, deleteButton, doneButton
        '
        Me.addButton.Location = New System.Drawing.Point(8, 204)
        Me.addButton.Text = "Add"
        Me.updateButton.Location = New System.Drawing.Point(92, 204)
        Me.updateButton.Text = "Update"
        Me.deleteButton.Location = New System.Drawing.Point(176, 204)
        Me.deleteButton.Text = "Delete"
        Me.doneButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.doneButton.Location = New System.Drawing.Point(285, 204)
        Me.doneButton.Text = "Done"
        '
        'settingsform
        '
        Me.CancelButton = Me.doneButton
        Me.ClientSize = New System.Drawing.Size(368, 236)
        Me.Controls.Add(Me.entries)
        Me.Controls.Add(Me.nickLabel)
        Me.Controls.Add(Me.nickBox)
        Me.Controls.Add(Me.mailLabel)
        Me.Controls.Add(Me.mailBox)
        Me.Controls.Add(Me.startLabel)
        Me.Controls.Add(Me.startBox)
        Me.Controls.Add(Me.endLabel)
        Me.Controls.Add(Me.endBox)
        Me.Controls.Add(Me.addButton)
        Me.Controls.Add(Me.updateButton)
        Me.Controls.Add(Me.deleteButton)
        Me.Controls.Add(Me.doneButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "settingsform"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MailSwitch - Setup Mail Servers"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
