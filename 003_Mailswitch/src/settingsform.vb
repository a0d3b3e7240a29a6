Option Explicit On

''' <summary>
''' Edits MailSwitchForm's Shared arrays in place, entries 1 to nmail. MailSwitchForm.Settings
''' resolves, saves and applies them once the dialog closes.
''' </summary>
Public Class settingsform

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Showlist()
    End Sub

    Sub Showlist()
        Dim n As Integer
        entries.Items.Clear()
        For n = 1 To MailSwitchForm.nmail
            entries.Items.Add(MailSwitchForm.Nicknam(n))
        Next
    End Sub

    Private Sub entries_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles entries.SelectedIndexChanged
        Dim n As Integer = entries.SelectedIndex + 1
        If n > 0 Then
            nickBox.Text = MailSwitchForm.Nicknam(n)
            mailBox.Text = MailSwitchForm.mailnam(n)
            startBox.Text = MailSwitchForm.ipstrt(n)
            endBox.Text = MailSwitchForm.ipend(n)
        End If
    End Sub

    ''' <summary>
    ''' Stores the four boxes in entry n. mailadd gets the server too, so an entry given by address
    ''' keeps it; IPadd replaces it for names.
    ''' </summary>
    Function Store(ByVal n As Integer) As Boolean
        If nickBox.Text = "" Or mailBox.Text = "" Or startBox.Text = "" Or endBox.Text = "" Then
            MessageBox.Show("Fill in all four fields.", "MailSwitch - Setup Mail Servers", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        MailSwitchForm.Nicknam(n) = nickBox.Text
        MailSwitchForm.mailnam(n) = mailBox.Text
        MailSwitchForm.mailadd(n) = mailBox.Text
        MailSwitchForm.ipstrt(n) = startBox.Text
        MailSwitchForm.ipend(n) = endBox.Text
        Return True
    End Function

    Private Sub addButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles addButton.Click
        If MailSwitchForm.nmail = 20 Then
            MessageBox.Show("At most 20 mail servers can be set up.", "MailSwitch - Setup Mail Servers", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        ElseIf Store(MailSwitchForm.nmail + 1) Then
            MailSwitchForm.nmail = MailSwitchForm.nmail + 1
            Showlist()
        End If
    End Sub

    Private Sub updateButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles updateButton.Click
        If entries.SelectedIndex >= 0 Then
            If Store(entries.SelectedIndex + 1) Then
                Showlist()
            End If
        End If
    End Sub

    Private Sub deleteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles deleteButton.Click
        Dim n As Integer
        If entries.SelectedIndex >= 0 Then
            ' The later entries move down, so 1 to nmail stay filled.
            For n = entries.SelectedIndex + 1 To MailSwitchForm.nmail - 1
                MailSwitchForm.Nicknam(n) = MailSwitchForm.Nicknam(n + 1)
                MailSwitchForm.mailnam(n) = MailSwitchForm.mailnam(n + 1)
                MailSwitchForm.mailadd(n) = MailSwitchForm.mailadd(n + 1)
                MailSwitchForm.ipstrt(n) = MailSwitchForm.ipstrt(n + 1)
                MailSwitchForm.ipend(n) = MailSwitchForm.ipend(n + 1)
            Next
            MailSwitchForm.nmail = MailSwitchForm.nmail - 1
            Showlist()
        End If
    End Sub

End Class
