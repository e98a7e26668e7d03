' Sends an HTML message from a sender named by the caller to one recipient taken from
' configuration. The recipient, subject and SMTP host are read from the AppSettings keys
' ContactEmailTo, ContactEmailSubject and SMTPServerName.
Imports System.Net.Mail
Imports System.Web
Public Module EmailHelper

    Public Sub SendMessage(ByVal emailFromName As String, ByVal emailFromAddress As String, ByVal messageBody As String)

        Dim mail As New MailMessage()
        ' If a key is missing, AppSettings returns Nothing and ToString throws a
        ' NullReferenceException before any address is set.
        Dim emailToAddress As String = System.Web.Configuration.WebConfigurationManager.AppSettings("ContactEmailTo").ToString()
        Dim emailSubject As String = System.Web.Configuration.WebConfigurationManager.AppSettings("ContactEmailSubject").ToString()
        Dim smtpServerName As String = System.Web.Configuration.WebConfigurationManager.AppSettings("SMTPServerName").ToString()

        mail.[To].Add(emailToAddress)
        mail.From = New MailAddress(emailFromAddress, emailFromName)
        mail.Subject = emailSubject
        ' The body is sent as HTML, so messageBody should already be HTML markup.
        mail.IsBodyHtml = True
        mail.Body = messageBody
        Dim smtp As New SmtpClient(smtpServerName)
        ' Any exception from Send is passed on to the caller, so callers can tell whether
        ' delivery succeeded.
        Try

            smtp.Send(mail)
        Finally
            ' Disposal runs whether or not Send throws, so the client and the message are released
            ' on both paths.
            smtp.Dispose()
            mail.Dispose()
        End Try
    End Sub
End Module
