Option Explicit On

''' <summary>
''' The registration dialog. MailSwitchForm.Register reads the trial from AxActiveLock1 and shows
''' the software code in regcode.
''' </summary>
Public Class RegistrationForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        AxActiveLock1.SoftwareName = "MailSwitch"
    End Sub

    Private Sub registerButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles registerButton.Click
        ' The control answers through its Registration event.
        AxActiveLock1.Register(libkey.Text)
    End Sub

    Private Sub AxActiveLock1_Registration(ByVal sender As System.Object, ByVal e As AxActiveLock17.__ActiveLock_RegistrationEvent) Handles AxActiveLock1.Registration
        If e.wasSuccessful Then
            MessageBox.Show("MailSwitch is now registered. Thank you.", "MailSwitch - Registration", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
        Else
            MessageBox.Show("The liberation key was not accepted.", "MailSwitch - Registration", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End If
    End Sub

End Class
