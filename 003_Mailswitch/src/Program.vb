Module Program

    Sub Main()
        Dim form As New MailSwitchForm
        ' Register closes (and so disposes) the form inside its constructor when the program must end.
        If Not form.IsDisposed Then
            Application.Run(form)
        End If
    End Sub

End Module
