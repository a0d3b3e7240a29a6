' Runs as a tray icon that picks a mail server from the machine's own IP address and rewrites the
' hosts file so the name "mail" points at that server. The constructor builds the tray menu, then
' Register checks the trial and registration state; if the program keeps running, ReadIP loads the
' server list from ipconfig.txt and Setmail runs ipget, IPstartend, ipcheck and hostswrite in that
' order. All methods share Shared arrays indexed 1 to nmail and the Shared counters i and j, so
' none of them may be called from inside another's loop over i or j.
Option Explicit On
Imports System.Net

Public Class MailSwitchForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        user = Me
        InitializeComponent()
        Me.Hide()

        'Add any initialization after the InitializeComponent() call
        Initializenotifyicon()
        ' Register runs before any tray interaction. If it exits, setup is skipped because i
        ' is left at 1.
        Register()
    End Sub

    ''' <summary>
    ''' Scratch holder for each address taken from a DNS address list in IPadd and ipget.
    ''' </summary>
    Public Shared _currentIp As IPAddress
    ''' <summary>
    ''' i and j are shared loop counters reused by every method. In Register, i = 1 also means
    ''' the program is exiting.
    ''' </summary>
    Public Shared i, j, nmail, done As Integer
    ''' <summary>
    ''' Server entries sit at indices 1 to nmail and index 0 is never used, so at most 20 servers
    ''' fit. mailsub holds a start address's first three octets with the trailing dot; locat is the
    ''' nickname of the matched server.
    ''' </summary>
    Public Shared Nicknam(20), mailnam(20), mailadd(20), mailsub(20), locat As String
    ''' <summary>
    ''' ipvalue holds this machine's addresses from index 1; ipstrt and ipend are range bounds as
    ''' dotted text; mailhost is the address written to the hosts file.
    ''' </summary>
    Public Shared ipvalue(20), ipstrt(20), ipend(20), IPfile, mailhost, savenam As String
    ''' <summary>
    ''' Numeric last octets of each range, parsed from ipstrt and ipend by IPstartend.
    ''' </summary>
    Public Shared _ipStartOctets(20), _ipEndOctets(20) As Integer
    Public Shared reglock As String
    Public Shared filenam As System.IO.File
    ''' <summary>
    ''' Both icons come from embedded resources: mailok is shown after a match, notok otherwise.
    ''' </summary>
    Dim mailok As New System.Drawing.Icon(GetType(MailSwitchForm).Assembly.GetManifestResourceStream("Mailswitch.MailOK.ICO"))
    Dim notok As New System.Drawing.Icon(GetType(MailSwitchForm).Assembly.GetManifestResourceStream("Mailswitch.NotOK.ICO"))
    Private WithEvents user As System.Windows.Forms.Form
    Private okDisplayed As Boolean

    Private Sub Initializenotifyicon()

        ' The tray starts on notok until ipcheck finds a matching range.
        NotifyIcon = New NotifyIcon
        NotifyIcon.Icon = notok
        NotifyIcon.Text = "Right Click for the menu"
        NotifyIcon.Visible = True

        okDisplayed = False

        'Add Context menu for the IconPlus
        Dim iconMenu(4) As MenuItem

        iconMenu(0) = New MenuItem("About", New EventHandler(AddressOf About))
        iconMenu(1) = New MenuItem("Help", New EventHandler(AddressOf Help))
        iconMenu(2) = New MenuItem("Setup Mail Servers", New EventHandler(AddressOf Settings))
        iconMenu(3) = New MenuItem("Update Mail Server", New EventHandler(AddressOf Mailupdate))
        ' Marks "Update Mail Server" as the menu's default item, which the menu draws in bold.
        iconMenu(3).DefaultItem = True
        iconMenu(4) = New MenuItem("Exit", New EventHandler(AddressOf ExitSelect))

        NotifyIcon.ContextMenu = New ContextMenu(iconMenu)


    End Sub
    ''' <summary>
    ''' Shows trial or registration prompts and leaves i at 0 only if the program should keep
    ''' running.
    ''' </summary>
    Public Sub Register()
        Dim regform As New RegistrationForm
        'Testing for valid registration and or run time period

        i = 0
        ' Shows the lock component's software code on the registration form.
        regform.regcode.Text = regform.AxActiveLock1.SoftwareCode
        If (regform.AxActiveLock1.RegisteredUser) = False Then
            ' More than 15 used days means the trial is over: Yes opens the registration dialog,
            ' and the check at the inner If below closes the program unless registration
            ' succeeded.
            If (regform.AxActiveLock1.UsedDays > 15) Then

                DialogResult = MessageBox.Show("Your trial period has expired. You must register to continue using this program. Register now?", "MailSwitch - Evaluation Period Expired", MessageBoxButtons.YesNo, MessageBoxIcon.Stop)

                If DialogResult = DialogResult.Yes Then
                    regform.ShowDialog()
                Else
                    regform.Close()
                    Exitapp()
                    i = 1
                End If
                If i = 0 Then
                    If (regform.AxActiveLock1.RegisteredUser) = False Then
                        regform.Close()
                        Exitapp()
                        i = 1
                    End If
                End If
            Else
                'Verify correct date and anti date roll back
                If regform.AxActiveLock1.LastRunDate > Now Then
                    MessageBox.Show("System Clock has been set back. MailSwitch will now terminate", "MailSwitch - System Date Changed", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    regform.Close()
                    Exitapp()
                    i = 1
                End If
                'Display Registration periiod times and request form display
                If i = 0 Then
                    ' Days left, e.g. 4 used days gives 15 - 4 = 11.
                    j = 15 - (regform.AxActiveLock1.UsedDays)
                    DialogResult = MessageBox.Show("You have " & j & " days left to evaluate the program. Do you want to regester the program now?", "MailSwitch - Evaluation Period", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                    If DialogResult = DialogResult.Yes Then
                        regform.ShowDialog()
                    Else
                        regform.Close()
                    End If
                End If
            End If
        End If
        If i = 0 Then
            'Set up path name for save file
            savenam = "c:\windows\system32\drivers\etc\hosts"
            ' A relative name, so the list is read and written in the current working directory.
            IPfile = "ipconfig.txt"
            ReadIP()
            Setmail()
        End If

    End Sub
    Sub Settings(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim updateform As New settingsform
        updateform.ShowDialog()
        updateform.Close()
        ' Names are resolved before saving so that SaveIP stores the resolved addresses, then
        ' Setmail applies the edited list at once.
        IPadd()
        SaveIP()
        Setmail()
    End Sub
    Sub Mailupdate(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Setmail()
    End Sub
    Public Sub Setmail()
        ipget()
        IPstartend()
        ipcheck()
        hostswrite()
    End Sub
    Sub IPadd()
        Dim nint, ip0 As Integer
        For i = 1 To nmail
            ' Val of the second character decides whether the entry is a name: "mail.x" gives
            ' Val("a") = 0 and is resolved, while "192.168..." gives 9 and is kept as typed.
            nint = Val(mailnam(i).Substring(1, 1))
            If nint = 0 Then
                j = 1
                Dim myIPs() As IPAddress = Dns.Resolve(mailnam(i)).AddressList
                ' Each pass overwrites mailadd(i), so the last address in the DNS list is the one
                ' kept.
                For ip0 = 0 To myIPs.Length - 1
                    _currentIp = myIPs(ip0)
                    mailadd(i) = _currentIp.ToString
                    j = j + 1
                Next
            End If
        Next i
    End Sub

    Sub SaveIP()
        If IO.File.Exists(IPfile) = True Then
            System.IO.File.Delete(IPfile)
        End If
        Dim sw As System.IO.StreamWriter
        sw = New System.IO.StreamWriter(IPfile)
        ' Writes the count, then five lines per server in the order ReadIP reads them back.
        sw.WriteLine(nmail)
        For i = 1 To nmail
            sw.WriteLine(Nicknam(i))
            sw.WriteLine(mailnam(i))
            sw.WriteLine(mailadd(i))
            sw.WriteLine(ipstrt(i))
            sw.WriteLine(ipend(i))
        Next
        sw.WriteLine("")
        'End code
        sw.Flush()
        sw.Close()
    End Sub

    Sub Help(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Process.Start("http://www.calrifen.example/mailswitch.html")
    End Sub
    Sub About(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Show a Messagebox with our program info.
        MessageBox.Show("MailSwitch Version 1.0" & vbCrLf & "Calrifen, LLC" & vbCrLf & "Copyright 2006", "About MailSwitch", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub


    Sub ipget()
        i = 1
        ' Resolves this computer's own name; only ipvalue(1), the first address, is used by
        ' ipcheck.
        Dim myIPs() As IPAddress = Dns.Resolve(SystemInformation.ComputerName).AddressList
        Dim ip0 As Integer

        For ip0 = 0 To myIPs.Length - 1
            _currentIp = myIPs(ip0)
            ipvalue(i) = _currentIp.ToString
            i = i + 1
        Next
    End Sub
    Sub ipcheck()
        Dim p1, p2 As Integer
        done = 0
        For j = 1 To nmail
            p1 = _ipStartOctets(j)
            p2 = _ipEndOctets(j)
            For i = p1 To p2
                If ipvalue(1) = mailsub(j) & Convert.ToString(i) Then
                    mailhost = mailadd(j)
                    locat = Nicknam(j)
                    done = 1
                    ' Pushing both loop counters past their limits ends both loops, so the first
                    ' matching server wins.
                    i = _ipEndOctets(j) + 1
                    j = nmail + 1
                End If
            Next
        Next j
        ' The tray icon and its tooltip show the result; with no match mailhost keeps its earlier
        ' value.
        If done = 1 Then
            NotifyIcon.Icon = mailok
            NotifyIcon.Text = locat
            okDisplayed = True
        Else
            NotifyIcon.Icon = notok
            NotifyIcon.Text = "Mailserver not found"
            okDisplayed = False
        End If
    End Sub
    Sub ReadIP()
        If IO.File.Exists(IPfile) = True Then
            Dim sr As System.IO.StreamReader
            sr = New System.IO.StreamReader(IPfile)
            ' Get initial data
            nmail = CType(sr.ReadLine(), Integer)
            For i = 1 To nmail
                Nicknam(i) = sr.ReadLine()
                mailnam(i) = sr.ReadLine()
                mailadd(i) = sr.ReadLine()
                ipstrt(i) = sr.ReadLine()
                ipend(i) = sr.ReadLine()
            Next
            ' End reading the file
            sr.Close()
        End If
        IPstartend()
    End Sub
    Sub IPstartend()
        Dim ipv, len, scount As Integer
        Dim ips As String
        ' Pass 1 parses start addresses, pass 2 end addresses; only the start pass sets mailsub,
        ' so the end address's first three octets are ignored.
        For j = 1 To 2
            For i = 1 To nmail
                If j = 1 Then
                    ips = ipstrt(i)
                Else
                    ips = ipend(i)
                End If
                len = Strings.Len(ips)
                ' Get sysystem ip address
                scount = 0
                For ipv = 1 To len - 1
                    If ips.Chars(ipv) = "." Then
                        scount = scount + 1
                        If scount = 3 Then
                            If j = 1 Then
                                mailsub(i) = Mid(ips, 1, ipv + 1)
                                _ipStartOctets(i) = Val(Mid(ips, ipv + 2, len))
                            Else
                                _ipEndOctets(i) = Val(Mid(ips, ipv + 2, len))
                            End If
                            ' Setting ipv to len stops the scan after the third dot; with fewer
                            ' than three dots the entry's prefix and octet keep their old values.
                            ipv = len
                        End If
                    End If
                Next
            Next i
        Next j
    End Sub
    Sub hostswrite()
        ' The hosts file is replaced entirely: a fixed comment header, the localhost line and one
        ' line mapping "mail" to mailhost.
        If IO.File.Exists(savenam) = True Then
            System.IO.File.Delete(savenam)
        End If
        Dim sw As System.IO.StreamWriter
        sw = New System.IO.StreamWriter(savenam)
        sw.WriteLine("# Copyright (c) 1993-1999 Microsoft Corp.")
        sw.WriteLine("#")
        sw.WriteLine("# This is a sample HOSTS file used by Microsoft TCP/IP for Windows.")
        sw.WriteLine("#")
        sw.WriteLine("# This file contains the mappings of IP addresses to host names. Each")
        sw.WriteLine("# entry should be kept on an individual line. The IP address should")
        sw.WriteLine("# be placed in the first column followed by the corresponding host name.")
        sw.WriteLine("# The IP address and the host name should be separated by at least one")
        sw.WriteLine("# space.")
        sw.WriteLine("#")
        sw.WriteLine("# Additionally, comments (such as these) may be inserted on individual")
        sw.WriteLine("# lines or following the machine name denoted by a '#' symbol.")
        sw.WriteLine("#")
        sw.WriteLine("# For example:")
        sw.WriteLine("#")
        sw.WriteLine("#      102.54.94.97     rhino.acme.com          # source server")
        sw.WriteLine("#       38.25.63.10     x.acme.com              # x client host")
        sw.WriteLine(" ")
        sw.WriteLine("127.0.0.1       localhost")
        sw.WriteLine(mailhost & "      mail")

        'End code

        sw.WriteLine("")
        sw.WriteLine("")
        'End code
        sw.Flush()
        sw.Close()


    End Sub

    Sub ExitSelect(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Exitapp()
    End Sub


    Sub Exitapp()

        ' The tray icon is hidden and disposed before closing, so it does not stay in the
        ' notification area after exit.
        NotifyIcon.Visible = False
        NotifyIcon.Dispose()
        ' The designer disables this form, and Mono ignores Close on a disabled form.
        Me.Enabled = True
        Me.Close()

    End Sub

End Class
