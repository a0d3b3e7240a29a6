''' <summary>The rules that the jobs rest on, on paths that the job tests don't take.</summary>
Public Class RuleTests
    Inherits Fresh

    <Fact>
    Sub IpcheckWithoutMatchKeepsTheEarlierMailhost()
        ' One entry whose range misses the machine's address, so no entry matches.
        File.WriteAllLines("ipconfig.txt", {"1", "Away", "192.0.2.7", "192.0.2.7", "198.51.100.10", "198.51.100.50"})
        ' Set before Start, because the constructor runs the check and writes hosts.
        MailSwitchForm.mailhost = "192.0.2.99"
        dialogs.Press("days left", "No")
        Dim form = Start()
        Assert.Equal("Mailserver not found", form.NotifyIcon.Text)
        Assert.Equal("192.0.2.99      mail", HostsMail())
    End Sub

    <Fact>
    Sub SettingsformRefusesEmptyFieldsAndA21stAndDeletesContiguously()
        For n = 1 To 20
            MailSwitchForm.Nicknam(n) = "n" & n
        Next
        MailSwitchForm.nmail = 20
        ' Created before the steps so that they can reach its boxes; ShowDialog blocks until Done.
        Dim setup As New settingsform
        dialogs.On("settingsform",
            Sub(f)
                setup.entries.SelectedIndex = 1
                Dialogs.Click(f, "Delete")
                setup.nickBox.Text = ""
                setup.mailBox.Text = "192.0.2.7"
                setup.startBox.Text = "198.51.100.10"
                setup.endBox.Text = "198.51.100.50"
                Dialogs.Click(f, "Add")
            End Sub).Press("Fill in all four fields", "OK").On("settingsform",
            Sub(f)
                setup.nickBox.Text = "new"
                Dialogs.Click(f, "Add")
                Dialogs.Click(f, "Add")
            End Sub).Press("At most 20", "OK").On("settingsform", Sub(f) Dialogs.Click(f, "Done"))
        setup.ShowDialog()
        setup.Dispose()
        Assert.Empty(dialogs.Pending)
        Assert.Equal(20, MailSwitchForm.nmail)
        Assert.Equal({"n1", "n3", "n20", "new"}, {MailSwitchForm.Nicknam(1), MailSwitchForm.Nicknam(2), MailSwitchForm.Nicknam(19), MailSwitchForm.Nicknam(20)})
    End Sub

    <Fact>
    Sub AxActiveLockBeforeTheControlExistsThrows()
        Using control As New AxActiveLock17.AxActiveLock
            ' Reading a property of a control that no form has hosted throws; the type is checked
            ' by name.
            Dim e = Assert.ThrowsAny(Of Exception)(Function() control.SoftwareCode)
            Assert.Equal("InvalidActiveXStateException", e.GetType().Name)
        End Using
    End Sub

End Class
