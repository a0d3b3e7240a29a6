''' <summary>One test a job, through MailSwitchForm as Sub Main starts it.</summary>
Public Class JobTests
    Inherits Fresh

    ' Two entries: the first's range misses the machine's first address, the second's holds it.
    Private Sub WriteConfig()
        ' ipconfig.txt layout, as the settings test reads it back: the entry count, then five
        ' lines an entry (nickname, mail server as typed, its address, range start, range end),
        ' then an empty line. ownPrefix & "0" to ownPrefix & "255" spans the machine's own subnet.
        File.WriteAllLines("ipconfig.txt", {"2",
            "Away", "192.0.2.7", "192.0.2.7", "198.51.100.10", "198.51.100.50",
            "Here", "192.0.2.8", "192.0.2.8", ownPrefix & "0", ownPrefix & "255", ""})
    End Sub

    <Fact>
    Sub StartInTrialAppliesTheMatchingEntry()
        WriteConfig()
        ' A fresh trial store makes the constructor ask this; "No" leaves the registration dialog
        ' closed.
        dialogs.Press("You have 15 days left", "No")
        Dim form = Start()
        Assert.Empty(dialogs.Pending)
        Assert.False(form.IsDisposed)
        Assert.Equal("192.0.2.8      mail", HostsMail())
        Assert.Equal("Here", form.NotifyIcon.Text)
    End Sub

    <Fact>
    Sub ExpiredTrialAnsweredNoEnds()
        ' A first run 20 days back is past the 15 days a fresh start offers.
        SetTrial("FirstRun", Now.AddDays(-20))
        dialogs.Press("Your trial period has expired", "No")
        ' Main ends quietly: the form closed itself while it was constructed.
        Program.Main()
        Assert.Empty(dialogs.Pending)
        ' The program ended before writing any hosts file.
        Assert.False(File.Exists("c:\windows\system32\drivers\etc\hosts"))
    End Sub

    <Fact>
    Sub ClockSetBackEnds()
        ' A last run 3 days ahead of now is what marks the clock as set back.
        SetTrial("LastRun", Now.AddDays(3))
        dialogs.Press("System Clock has been set back", "OK")
        Program.Main()
        Assert.Empty(dialogs.Pending)
        Assert.False(File.Exists("c:\windows\system32\drivers\etc\hosts"))
    End Sub

    <Fact>
    Sub RegistrationRefusesAKey()
        Dim code As String = Nothing
        Dim softwareCode As String = Nothing
        Dim registered As Boolean = True
        ' Steps in order: "Yes" opens the registration dialog, a bad key is entered and
        ' registered, the refusal is confirmed, then the dialog is closed.
        dialogs.Press("days left", "Yes").On("RegistrationForm",
            Sub(f)
                Dim reg = CType(f, RegistrationForm)
                code = reg.regcode.Text
                registered = reg.AxActiveLock1.RegisteredUser
                softwareCode = reg.AxActiveLock1.SoftwareCode
                reg.libkey.Text = "1234-5678-9ABC"
                Dialogs.Click(f, "Register")
            End Sub).Press("not accepted", "OK").On("RegistrationForm", Sub(f) Dialogs.Click(f, "Close"))
        Dim form = Start()
        Assert.Empty(dialogs.Pending)
        Assert.NotEmpty(code)
        ' regcode must show the control's own software code.
        Assert.Equal(softwareCode, code)
        Assert.False(registered)
        Assert.False(form.IsDisposed)
    End Sub

    <Fact>
    Sub SetupMailServersResolvesSavesAndApplies()
        dialogs.Press("days left", "No")
        Dim form = Start()
        ' Queued after Start, since the trial prompt is already answered; Settings shows the setup
        ' dialog modally.
        dialogs.On("settingsform",
            Sub(f)
                Dim setup = CType(f, settingsform)
                For Each entry In {({"Away", "192.0.2.7", "198.51.100.10", "198.51.100.50"}), ({"Here", "localhost", ownPrefix & "0", ownPrefix & "255"})}
                    setup.nickBox.Text = entry(0)
                    setup.mailBox.Text = entry(1)
                    setup.startBox.Text = entry(2)
                    setup.endBox.Text = entry(3)
                    Dialogs.Click(f, "Add")
                Next
                Dialogs.Click(f, "Done")
            End Sub)
        form.Settings(Nothing, Nothing)
        Assert.Empty(dialogs.Pending)
        ' The address is kept; the name is looked up.
        Assert.Equal({"2", "Away", "192.0.2.7", "192.0.2.7", "198.51.100.10", "198.51.100.50",
                      "Here", "localhost", "127.0.0.1", ownPrefix & "0", ownPrefix & "255", ""}, File.ReadAllLines("ipconfig.txt"))
        Assert.Equal("127.0.0.1      mail", HostsMail())
        Assert.Equal("Here", form.NotifyIcon.Text)
    End Sub

    <Fact>
    Sub UpdateMailServerPicksTheNewMatch()
        WriteConfig()
        dialogs.Press("days left", "No")
        Dim form = Start()
        ' The Shared arrays are changed directly so that entry 1 now covers the machine's address;
        ' Mailupdate must then choose Away.
        MailSwitchForm.ipstrt(1) = ownPrefix & "0"
        MailSwitchForm.ipend(1) = ownPrefix & "255"
        MailSwitchForm.ipstrt(2) = "198.51.100.10"
        form.Mailupdate(Nothing, Nothing)
        Assert.Equal("192.0.2.7      mail", HostsMail())
        Assert.Equal("Away", form.NotifyIcon.Text)
    End Sub

    <Fact>
    Sub AboutShowsVersionAndCopyright()
        dialogs.Press("days left", "No")
        Dim form = Start()
        Dim text As String = Nothing
        dialogs.On("Version 1.0", Sub(f)
                                      text = Dialogs.Message(f)
                                      Dialogs.Click(f, "OK")
                                  End Sub)
        form.About(Nothing, Nothing)
        Assert.Contains("Copyright 2006", text)
    End Sub

    <Fact>
    Sub ExitRemovesTheIconAndEndsTheProgram()
        Dim form As MailSwitchForm = Nothing
        ' The last step acts on the main form once Application.Run shows it; ExitSelect ends the
        ' run, so Main returns.
        dialogs.Press("days left", "No").On("user",
            Sub(f)
                form = CType(f, MailSwitchForm)
                form.ExitSelect(Nothing, Nothing)
            End Sub)
        Program.Main()
        Assert.Empty(dialogs.Pending)
        Assert.False(form.NotifyIcon.Visible)
        Assert.True(form.IsDisposed)
    End Sub

End Class
