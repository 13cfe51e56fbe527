' Stand-in for the mail program that GCPOINTSET runs (G_SendMailPath, DoExecSendMail):
'   MailSend.exe FILE
' It writes the file as a mail, its name the subject and its text the body, into the folder
' "outbox" beside itself: one .eml file for each mail.
Module MailSend
    Function Main(ByVal Args() As String) As Integer
        If Args.Length < 1 OrElse Not IO.File.Exists(Args(0)) Then
            Console.Error.WriteLine("MailSend: no such file")
            Return 1
        End If
        Dim Outbox As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "outbox")
        IO.Directory.CreateDirectory(Outbox)
        Dim Mail As String = "Subject: " & IO.Path.GetFileName(Args(0)) & vbCrLf & vbCrLf & _
                             IO.File.ReadAllText(Args(0))
        IO.File.WriteAllText(IO.Path.Combine(Outbox, Now.ToString("yyyyMMdd-HHmmss-fff") & ".eml"), Mail)
        Return 0
    End Function
End Module
