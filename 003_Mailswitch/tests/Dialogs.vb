''' <summary>
''' Answers the dialogs that the code under test opens, in order: each step waits for the open form
''' whose Name is its key or whose message holds it, then acts on it. A form that no step expects
''' is disposed after five seconds, so a wrong dialog fails the test instead of hanging it.
''' </summary>
Friend Class Dialogs
    Implements IDisposable

    Private WithEvents ticker As New Timer With {.Interval = 50}
    Private ReadOnly steps As New Queue(Of KeyValuePair(Of String, Action(Of Form)))
    Private ReadOnly touched As New List(Of Form)
    Private ReadOnly unexpected As New List(Of String)
    Private idle As Integer

    Function [On](ByVal key As String, ByVal act As Action(Of Form)) As Dialogs
        steps.Enqueue(New KeyValuePair(Of String, Action(Of Form))(key, act))
        ticker.Start()
        Return Me
    End Function

    Function Press(ByVal key As String, ByVal button As String) As Dialogs
        Return [On](key, Sub(f) Click(f, button))
    End Function

    ''' <summary>The steps not taken, and the forms that no step expected.</summary>
    ReadOnly Property Pending As String()
        Get
            Return steps.Select(Function(s) s.Key).Concat(unexpected).ToArray()
        End Get
    End Property

    Shared Sub Click(ByVal f As Form, ByVal button As String)
        f.Controls.OfType(Of Button)().First(Function(b) b.Text = button).PerformClick()
    End Sub

    ''' <summary>The text of a message box (a form of Mono's own).</summary>
    Shared Function Message(ByVal f As Form) As String
        Dim field = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        Return If(field Is Nothing, "", CStr(field.GetValue(f)))
    End Function

    Private Sub ticker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles ticker.Tick
        Dim top = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Visible)
        If top Is Nothing Then
            Return
        End If
        If steps.Count > 0 AndAlso (top.Name = steps.Peek().Key OrElse Message(top).Contains(steps.Peek().Key)) Then
            idle = 0
            If Not touched.Contains(top) Then
                touched.Add(top)
            End If
            ' Acts outside the tick: Mono fires no tick while one runs, and the act may open a dialog.
            top.BeginInvoke(steps.Dequeue().Value, top)
        Else
            idle += 1
            If idle > 100 Then
                idle = 0
                unexpected.Add(top.Name & Message(top))
                top.Dispose()
            End If
        End If
    End Sub

    Sub Dispose() Implements IDisposable.Dispose
        ticker.Dispose()
        For Each f In touched
            f.Dispose()
        Next
    End Sub

End Class

''' <summary>
''' Each test runs in a fresh working folder, with a fresh trial store and the program's Shared
''' state as at a start, and ends the forms it made.
''' </summary>
Public MustInherit Class Fresh
    Implements IDisposable

    Friend ReadOnly dialogs As New Dialogs
    Private ReadOnly forms As New List(Of MailSwitchForm)
    Protected Shared ReadOnly own As String = Net.Dns.Resolve(SystemInformation.ComputerName).AddressList(0).ToString()
    ' The first three octets of the machine's first address, dot included.
    Protected Shared ReadOnly ownPrefix As String = own.Substring(0, own.LastIndexOf(".") + 1)

    Sub New()
        Directory.SetCurrentDirectory(Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName)
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\MailSwitch", False)
        MailSwitchForm.nmail = 0
        For Each entries In {MailSwitchForm.Nicknam, MailSwitchForm.mailnam, MailSwitchForm.mailadd, MailSwitchForm.ipstrt, MailSwitchForm.ipend}
            Array.Clear(entries, 0, entries.Length)
        Next
        MailSwitchForm.mailhost = Nothing
    End Sub

    ''' <summary>Creates MailSwitchForm as Sub Main does, while the dialogs answer.</summary>
    Friend Function Start() As MailSwitchForm
        Dim form As New MailSwitchForm
        forms.Add(form)
        Return form
    End Function

    Protected Shared Sub SetTrial(ByVal name As String, ByVal value As Date)
        Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\MailSwitch").SetValue(name, value.ToString("o"))
    End Sub

    Protected Shared Function HostsMail() As String
        Return File.ReadAllLines("c:\windows\system32\drivers\etc\hosts").Single(Function(l) l.EndsWith(" mail"))
    End Function

    Sub Dispose() Implements IDisposable.Dispose
        For Each form In forms
            If Not form.IsDisposed Then
                form.Exitapp()
            End If
        Next
        dialogs.Dispose()
    End Sub

End Class
