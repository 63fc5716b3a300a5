Imports System.Net.Mail
Module modEmail

    'Function to send a message to one of my servers

    Public Function SendEmail(ByVal Addresses As MailAddressCollection, txtMessage As String) As Boolean

        Dim mes As New MailMessage
        Dim smtp As New SmtpClient

        Try
            smtp.UseDefaultCredentials = False
            smtp.Credentials = New System.Net.NetworkCredential("support@vendor.example", "SMTP_PASSWORD_PLACEHOLDER")
            smtp.Port = 25
            smtp.EnableSsl = True
            smtp.Timeout = 5000

            smtp.Host = "mail.vendor.example"

            'Define the mailMessage object
            mes = New MailMessage

            mes.From = New System.Net.Mail.MailAddress("support@vendor.example")

            ' Add the recipients that apply
            For i = 1 To Addresses.Count Step 1
                mes.To.Add(Addresses(i - 1).Address)
            Next

            'Add the subject
            mes.Subject = "TEST RECIPE EMAIL"

            mes.Body = txtMessage
            mes.IsBodyHtml = False

            ' Send the email
            smtp.Send(mes)

        Catch ex As Exception

            Return True
        Finally
            mes.Dispose()
            smtp.Dispose()
        End Try

        Return False

    End Function
End Module
