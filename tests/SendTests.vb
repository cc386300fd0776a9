''' <summary>
''' Sends the test e-mail to a TestSmtpServer on a free loopback port, with the window's port box
''' pointed at it. The tests then check the message box, the logins and the messages that the server
''' kept.
''' </summary>
Public Class SendTests

    Private Const NotSent As String = "Error: A message with the current settings could not be sent to your email address. Try updating other settings until you get a proper connection established."

    <Fact>
    Public Sub SendingATestEmailDeliversOneMessageWithTheWindowsValues()

        StoreSettings()
        Using server As New TestSmtpServer("monitor", StoredPassword)
            Dim window As EmailSettingsForm = OpenWindow()
            ' The stored port 2525 is replaced with the port the listener was given, since the
            ' listener binds to port 0.
            window.PortBox.Text = server.Port.ToString()
            Dim texts As List(Of String) = Answering(Sub() window.SendButton.PerformClick(), {})
            CloseQuietly(window)

            Assert.Equal({"A message with the current settings was sent to you."}, texts)
            ' The server saw exactly one login, made with the decrypted stored password.
            Assert.Equal({"monitor:" & StoredPassword}, server.Logins)
            Dim message As MimeKit.MimeMessage = Assert.Single(server.Messages)
            Assert.Equal("alerts@example.com", message.To.ToString())
            ' From combines the From name box with the From address box.
            Assert.Equal("""Monitor"" <monitor@example.com>", message.From.ToString())
            Assert.StartsWith("Status Update - ", message.Subject)
            Assert.Equal("This is a test message sent from IP Address Monitor.", message.HtmlBody.TrimEnd())
        End Using

    End Sub

    ''' <summary>
    ''' Each case changes one value. StartTLS fails against a server whose EHLO reply lists no
    ''' STARTTLS, 25x is not a number, and the wrong password gets 535 Refused.
    ''' </summary>
    <Theory>
    <InlineData("To", "", "Error: This instance of the IP Address Monitor program is not activated. Activate now if you purchased the addon or want to free trial. Click Contact Usa and we will send you a key.")>
    <InlineData("ConnectionType", "Plain", "Error: Invalid connection type specified.")>
    <InlineData("ConnectionType", "StartTLS", NotSent)>
    <InlineData("Port", "25x", NotSent)>
    <InlineData("Password", "wrong", NotSent)>
    Public Sub SendingWithABadValueShowsItsMessageAndDeliversNothing(ByVal field As String, ByVal value As String, ByVal expected As String)

        StoreSettings()
        Using server As New TestSmtpServer("monitor", StoredPassword)
            Dim window As EmailSettingsForm = OpenWindow()
            window.PortBox.Text = server.Port.ToString()
            Select Case field
                Case "To" : window.ToAddressBox.Text = value
                Case "ConnectionType" : window.ConnectionTypeBox.Text = value
                Case "Port" : window.PortBox.Text = value
                ' Password is set on the window directly, so the dialog is skipped.
                Case "Password" : window.Password = value
            End Select
            Dim texts As List(Of String) = Answering(Sub() window.SendButton.PerformClick(), {})
            CloseQuietly(window)

            Assert.Equal({expected}, texts)
            Assert.Empty(server.Messages)
            ' Whatever the failure, the Send button ends up enabled again.
            Assert.True(window.SendButton.Enabled)
        End Using

    End Sub

End Class
