' Wraps one SmtpClient, built per instance from host, port and credentials, and sends HTML-bodied
' mail through it. Construct the manager once, then call SendMessage as often as needed.
Namespace Managers

Public Class EmailManager
    Private m_objSMTPClient As System.Net.Mail.SmtpClient
    ''' <summary>
    ''' Port defaults to 25, and user name and password default to empty strings.
    ''' </summary>
    Public Sub New(ByVal host As String, Optional ByVal port As Int32 = 25, Optional ByVal userName As String = "", Optional ByVal password As String = "")
        Try
            Dim nwCred As New System.Net.NetworkCredential(userName, password)
            m_objSMTPClient = New System.Net.Mail.SmtpClient(host, port)
            m_objSMTPClient.Credentials = nwCred
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub SendMessage(ByVal emailFrom As String, ByVal emailTo As String, ByVal emailSubject As String, ByVal emailMessage As String)
        Dim msgMail As New System.Net.Mail.MailMessage(emailFrom, emailTo, emailSubject, emailMessage)
        msgMail.IsBodyHtml = True
        Try
            m_objSMTPClient.Send(msgMail)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
End Class
End Namespace
