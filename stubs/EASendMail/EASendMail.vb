' Stand-in for EASendMail, the commercial SMTP component that EmailSettingsForm sends its test
' e-mail through. It holds only the members the form calls and hands the real work to MailKit.
' It has no licence logic: the licence code is kept as given.
Imports MailKit.Security
Imports MimeKit

Namespace EASendMail

    Public Enum SmtpConnectType
        ConnectSSLAuto = SecureSocketOptions.Auto
        ConnectSTARTTLS = SecureSocketOptions.StartTls
        ConnectDirectSSL = SecureSocketOptions.SslOnConnect
        ConnectTryTLS = SecureSocketOptions.StartTlsWhenAvailable
    End Enum

    ''' <summary>
    ''' A bare address or "Name &lt;address&gt;"
    ''' </summary>
    Public Class MailAddress

        Friend ReadOnly Mailbox As MailboxAddress

        Public Sub New(ByVal address As String)
            Mailbox = MailboxAddress.Parse(address)
        End Sub

    End Class

    Public Class SmtpMail

        Private ReadOnly LicenceCode As String

        Public ReadOnly [To] As New List(Of MailAddress)
        Public ReadOnly Cc As New List(Of MailAddress)
        Public ReadOnly Bcc As New List(Of MailAddress)
        Public Property From As MailAddress
        Public Property Subject As String
        Public Property HtmlBody As String
        Public Property Charset As String

        Public Sub New(ByVal licenceCode As String)
            Me.LicenceCode = licenceCode
        End Sub

    End Class

    Public Class SmtpServer

        Friend ReadOnly Server As String
        Public Property ConnectType As SmtpConnectType
        Public Property Port As Integer
        Public Property User As String
        Public Property Password As String

        Public Sub New(ByVal server As String)
            Me.Server = server
        End Sub

    End Class

    Public Class SmtpClient

        ''' <summary>
        ''' Connects, authenticates where the server offers it, sends the one message and
        ''' disconnects. Every failure is thrown.
        ''' </summary>
        Public Sub SendMail(ByVal server As SmtpServer, ByVal mail As SmtpMail)

            Dim message As New MimeMessage()
            message.From.Add(mail.From.Mailbox)
            message.To.AddRange(mail.To.Select(Function(address) address.Mailbox))
            message.Cc.AddRange(mail.Cc.Select(Function(address) address.Mailbox))
            message.Bcc.AddRange(mail.Bcc.Select(Function(address) address.Mailbox))
            message.Subject = mail.Subject
            Dim body As New TextPart("html")
            body.SetText(mail.Charset, mail.HtmlBody)
            message.Body = body

            Using client As New MailKit.Net.Smtp.SmtpClient()
                client.ServerCertificateValidationCallback = Function(sender, certificate, chain, errors) True
                client.Connect(server.Server, server.Port, CType(server.ConnectType, SecureSocketOptions))
                If client.Capabilities.HasFlag(MailKit.Net.Smtp.SmtpCapabilities.Authentication) Then
                    client.Authenticate(server.User, server.Password)
                End If
                client.Send(message)
                client.Disconnect(True)
            End Using

        End Sub

    End Class

End Namespace
