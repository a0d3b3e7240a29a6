Partial Class RegistrationForm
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
    Friend WithEvents AxActiveLock1 As AxActiveLock17.AxActiveLock
    Friend WithEvents codeLabel As System.Windows.Forms.Label
    Friend WithEvents regcode As System.Windows.Forms.TextBox
    Friend WithEvents keyLabel As System.Windows.Forms.Label
    Friend WithEvents libkey As System.Windows.Forms.TextBox
    Friend WithEvents registerButton As System.Windows.Forms.Button
    Friend WithEvents closeButton As System.Windows.Forms.Button

    'This procedure is required for the Windows Form Designer
    'Do not change the method contents inside the source code editor. The Forms designer might
    'not be able to load this method if it was changed manually.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.AxActiveLock1 = New AxActiveLock17.AxActiveLock
        Me.codeLabel = New System.Windows.Forms.Label
        Me.regcode = New System.Windows.Forms.TextBox
        Me.keyLabel = New System.Windows.Forms.Label
        Me.libkey = New System.Windows.Forms.TextBox
        Me.registerButton = New System.Windows.Forms.Button
        Me.closeButton = New System.Windows.Forms.Button
        CType(Me.AxActiveLock1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'AxActiveLock1
        '
        Me.AxActiveLock1.Location = New System.Drawing.Point(340, 8)
        Me.AxActiveLock1.Name = "AxActiveLock1"
        Me.AxActiveLock1.Size = New System.Drawing.Size(1, 1)
        Me.AxActiveLock1.Visible = False
        '
        'codeLabel
        '
        Me.codeLabel.Location = New System.Drawing.Point(8, 8)
        Me.codeLabel.Size = New System.Drawing.Size(320, 16)
        Me.codeLabel.Text = "Software code:"
        '
        'regcode
        '
        Me.regcode.Location = New System.Drawing.Point(8, 26)
        Me.regcode.Name = "regcode"
        Me.regcode.ReadOnly = True
        Me.regcode.Size = New System.Drawing.Size(320, 20)
        '
        'keyLabel
        '
        Me.keyLabel.Location = New System.Drawing.Point(8, 54)
        Me.keyLabel.Size = New System.Drawing.Size(320, 16)
        Me.keyLabel.Text = "Liberation key:"
        '
        'libkey
        '
        Me.libkey.Location = New System.Drawing.Point(8, 72)
        Me.libkey.Name = "libkey"
        Me.libkey.Size = New System.Drawing.Size(320, 20)
        '
        'registerButton
        '
        Me.registerButton.Location = New System.Drawing.Point(168, 104)
        Me.registerButton.Name = "registerButton"
        Me.registerButton.Text = "Register"
        '
        'closeButton
        '
        Me.closeButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.closeButton.Location = New System.Drawing.Point(253, 104)
        Me.closeButton.Name = "closeButton"
        Me.closeButton.Text = "Close"
        '
        'RegistrationForm
        '
        Me.AcceptButton = Me.registerButton
        Me.CancelButton = Me.closeButton
        Me.ClientSize = New System.Drawing.Size(336, 136)
        Me.Controls.Add(Me.AxActiveLock1)
        Me.Controls.Add(Me.codeLabel)
        Me.Controls.Add(Me.regcode)
        Me.Controls.Add(Me.keyLabel)
        Me.Controls.Add(Me.libkey)
        Me.Controls.Add(Me.registerButton)
        Me.Controls.Add(Me.closeButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RegistrationForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MailSwitch - Registration"
        CType(Me.AxActiveLock1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
