' Stand-in for the outside mail library (mail.MailClass) the activation form calls: it hands the
' message to System.Net.Mail; SMTP host, port and sender come from the host program's
' configuration (<system.net><mailSettings><smtp from=...><network host=... port=.../>).
Namespace mail
Public Class MailClass
    Public Shared Function sent_mail(tema As String, tekst As String, komu As String) As Boolean
        Try
            Using pochta As New System.Net.Mail.SmtpClient(), pismo As New System.Net.Mail.MailMessage()
                pismo.To.Add(komu)
                pismo.Subject = tema
                pismo.Body = tekst
                pochta.Send(pismo)
            End Using
            Return True
        Catch
            Return False
        End Try
    End Function
End Class
End Namespace
