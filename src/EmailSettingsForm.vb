Imports EASendMail

Public Class EmailSettingsForm

#Region "Declarations"

    Friend ReservedText1 As String
    Friend ReservedText2 As String
    Friend ReservedFlag As Boolean
    Friend ReservedText3 As String
    Friend ReservedText4 As String
    Friend ReservedNumber As Integer
    Friend ReservedText5 As String
    Friend ReservedText6 As String
    Friend ReservedText7 As String
    Friend ReservedText8 As String
    Friend ReservedText9 As String
    Friend ReservedText10 As String
    Friend Password As String
    Friend ConnectionType As String
    Friend HasUnsavedChanges As Boolean = False

#End Region

#Region "Sub Load"

    Private Sub EmailSettingsForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Add the connection types
        Me.ConnectionTypeBox.Text = "TLS"
        ' These strings must match the ones tested in SendButton_Click. Any other text makes a
        ' test send stop with the invalid connection type message.
        Me.ConnectionTypeBox.Items.Add("TLS")
        Me.ConnectionTypeBox.Items.Add("SSL")
        Me.ConnectionTypeBox.Items.Add("Direct")
        Me.ConnectionTypeBox.Items.Add("StartTLS")

        'Disable the buttons
        Call DisableButtons()

        'Put focus in the email address field
        Me.ToAddressBox.Focus()

        'Load the settings
        Me.ToAddressBox.Text = SettingsModule.Settings.ToEmailAddress
        Me.FromNameBox.Text = SettingsModule.Settings.FromName
        Me.FromAddressBox.Text = SettingsModule.Settings.FromAddress
        Me.ServerBox.Text = SettingsModule.Settings.ServerAddress
        Me.PortBox.Text = SettingsModule.Settings.Port
        Me.UsernameBox.Text = SettingsModule.Settings.Username
        ' Password holds the value LoadPassword returns for the stored setting. SaveSettings
        ' encrypts it again on save.
        Password = LoadPassword(SettingsModule.Settings.Password)
        Call DisplayPasswordLength(Password)
        ConnectionType = SettingsModule.Settings.ConnectionType
        Me.ConnectionTypeBox.Text = ConnectionType
        ' Filling the boxes above raises TextChanged and SelectedIndexChanged, which set
        ' HasUnsavedChanges. The timer clears the flag on its first tick 500 ms later, so loading
        ' alone never counts as an edit.
        Me.DelayTimer.Start()

        'Enable the buttons
        Call EnableButtons()

    End Sub

#End Region

#Region "Subs"

    ''' <summary>
    ''' Close the window
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub SaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click

        ' This button is labelled Save but only closes the form. Settings are written in
        ' FormClosing, and only when there are unsaved changes and the user answers Yes.
        Me.Close()

    End Sub

    ''' <summary>
    ''' Prompt when closing with unsaved changes
    ''' </summary>
    ''' <param name="sender">Form event</param>
    ''' <param name="e">The close window event</param>
    Private Sub EmailSettingsForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        If HasUnsavedChanges = True Then
            ' Yes runs SaveSettings. No closes without saving.
            intAnswer = MsgBox("Are you sure you want to exit? Any changes made to settings will be lost.", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Error")
            'Based on results from Yes/No prompt
            If intAnswer = MsgBoxResult.Yes Then
                SaveSettings()
                ' SaveSettings clears HasUnsavedChanges only once the settings are written. After a
                ' failed check the window stays open with the edits.
                If HasUnsavedChanges = True Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If
            ' Cleared before Me.Close so that a further closing pass does not prompt again.
            HasUnsavedChanges = False
        End If

        Me.Close()

    End Sub

    ''' <summary>
    ''' Save settings if everything validates
    ''' </summary>
    Private Sub SaveSettings()

        Call DisableButtons()

        ' Each check re-enables the buttons before its message box, because DisableButtons already
        ' ran. The first empty field found stops the save.
        If Me.ToAddressBox.Text.Trim = String.Empty Then
            Call EnableButtons()
            intAnswer = MsgBox("Error: Please specify an email address to send alerts to then click save.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error")
            Exit Sub
        ElseIf Me.FromNameBox.Text.Trim = String.Empty Then
            Call EnableButtons()
            intAnswer = MsgBox("Error: email from name. What name do you want this email to originate from?", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error")
            Exit Sub
        ElseIf Me.FromAddressBox.Text.Trim = String.Empty Then
            Call EnableButtons()
            intAnswer = MsgBox("Error: Please specify an email address for this email to originate from then click save.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error")
            Exit Sub
        ElseIf Me.ServerBox.Text.Trim = String.Empty Then
            Call EnableButtons()
            intAnswer = MsgBox("Error: Please specify an SMTP server address that can be used to send email alerts. Click the help file below for an example.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error")
            Exit Sub
        ElseIf Me.PortBox.Text.Trim = String.Empty Then
            Call EnableButtons()
            intAnswer = MsgBox("Error: Please specify an SMTP server port to send e-mail to. Click the help file below for an example.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error")
            Exit Sub
        ElseIf Me.UsernameBox.Text.Trim = String.Empty Then
            Call EnableButtons()
            intAnswer = MsgBox("Error: Please specify an SMTP username required for authentication when sending an email.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error")
            Exit Sub
        ElseIf Password = String.Empty Then
            Call EnableButtons()
            intAnswer = MsgBox("Error: Please enter a password used to connect to your email server.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error")
            Exit Sub
        ElseIf Me.ConnectionTypeBox.Text.Trim = String.Empty Then
            Call EnableButtons()
            intAnswer = MsgBox("Error: Please specify a connection type for sending email.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error")
            Exit Sub
        End If

        'Encrypt the password if needed
        Dim strNewEncryptedPassword As String
        If Password.Length <> 0 Then
            ' Only the encrypted form is stored in Settings.Password. The Password field keeps the
            ' value that is sent to the SMTP server.
            strNewEncryptedPassword = AppState.StringCipher.EncryptString(PasswordEncryptionProvider, PasswordEncryptionKey, Password)
        Else
            'Leave as is
            strNewEncryptedPassword = Password
        End If

        ' Values are saved trimmed, and Port is stored as text without a numeric check.
        SettingsModule.Settings.ToEmailAddress = Me.ToAddressBox.Text.Trim
        SettingsModule.Settings.FromName = Me.FromNameBox.Text.Trim
        SettingsModule.Settings.FromAddress = Me.FromAddressBox.Text.Trim
        SettingsModule.Settings.ServerAddress = Me.ServerBox.Text.Trim
        SettingsModule.Settings.Port = Me.PortBox.Text.Trim
        SettingsModule.Settings.Username = Me.UsernameBox.Text.Trim
        SettingsModule.Settings.Password = strNewEncryptedPassword
        SettingsModule.Settings.ConnectionType = Me.ConnectionTypeBox.Text.Trim
        'Save all settings above to disk
        SettingsModule.Settings.Save()
        HasUnsavedChanges = False

        intAnswer = MsgBox("All settings were saved.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Error")

        Call EnableButtons()

        'Refreshing the program interface
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Send a test email now
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub SendButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendButton.Click

        Call DisableButtons()

        Try

            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            '''''''''''''''''''''''' Setting Email Components '''''''''''''''''''''
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

            Dim objMail As New SmtpMail("TryIt")

            Dim objSmtp As New SmtpClient()
            Dim objSmtpServer As SmtpServer

            objMail.To.Clear()
            objMail.Cc.Clear()
            objMail.Bcc.Clear()

            ' The test uses the current box values and the Password field, so unsaved edits can be
            ' tried before saving.
            Dim email As String = Me.ToAddressBox.Text.Trim
            If email <> String.Empty Then
                ' Add recipient email address
                objMail.To.Add(New EASendMail.MailAddress(email))
            Else
                Call EnableButtons()
                intAnswer = MsgBox("Error: This instance of the IP Address Monitor program is not activated. Activate now if you purchased the addon or want to free trial. Click Contact Usa and we will send you a key.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error")
                Exit Sub
            End If

            If (Me.FromNameBox.Text.Trim <> String.Empty) And (Me.FromAddressBox.Text.Trim <> String.Empty) Then
                email = Me.FromNameBox.Text.Trim() & " <" & Me.FromAddressBox.Text.Trim() & ">"
                objMail.From = New EASendMail.MailAddress(email)
            Else
                Call EnableButtons()
                intAnswer = MsgBox("Error: Name and email this test message is coming from is invalid.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error")
                Exit Sub
            End If

            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            '''''''''''''''''''''''' Setting Email Contents ''''''''''''''''''''''''
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

            ' Current date
            Dim CurrentDate As String
            ' Now is read twice, once for the date and once for the time. Both use the current
            ' culture's long format.
            CurrentDate = FormatDateTime(Now, DateFormat.LongDate)

            ' Current time
            Dim CurrentTime As String
            CurrentTime = FormatDateTime(Now, DateFormat.LongTime)

            ' Set email subject
            objMail.Subject = "Status Update - " & CurrentDate & " at " & CurrentTime

            ' Set email body
            objMail.HtmlBody = "This is a test message sent from IP Address Monitor."

            ' Set charset of mail body text, here we set utf-8 charset
            objMail.Charset = "utf-8"

            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            ''''''''''''''''''''' Setting Email Server Information ''''''''''''''''''
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

            ' Set SMTP server address here.
            objSmtpServer = New SmtpServer(Me.ServerBox.Text.Trim)

            ' "TLS" and "StartTLS" both use ConnectSTARTTLS, "SSL" uses ConnectSSLAuto and
            ' "Direct" uses ConnectDirectSSL. "TryTLS" is not in the list added in Load but is
            ' accepted when typed. The comparison is case-sensitive.
            If Me.ConnectionTypeBox.Text.Trim = "TryTLS" Then
                objSmtpServer.ConnectType = SmtpConnectType.ConnectTryTLS
            ElseIf Me.ConnectionTypeBox.Text.Trim = "SSL" Then
                objSmtpServer.ConnectType = SmtpConnectType.ConnectSSLAuto
            ElseIf Me.ConnectionTypeBox.Text.Trim = "TLS" Then
                objSmtpServer.ConnectType = SmtpConnectType.ConnectSTARTTLS
            ElseIf Me.ConnectionTypeBox.Text.Trim = "Direct" Then
                objSmtpServer.ConnectType = SmtpConnectType.ConnectDirectSSL
            ElseIf Me.ConnectionTypeBox.Text.Trim = "StartTLS" Then
                objSmtpServer.ConnectType = SmtpConnectType.ConnectSTARTTLS
            Else
                Call EnableButtons()
                intAnswer = MsgBox("Error: Invalid connection type specified.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error")
                Exit Sub
            End If

            ' Set the port here.
            If Me.PortBox.Text.Trim <> String.Empty Then
                ' Non-numeric or out-of-range port text makes CInt throw. That lands in the Catch
                ' below with the generic send failure message.
                objSmtpServer.Port = CInt(Me.PortBox.Text.Trim)
            Else
                Call EnableButtons()
                intAnswer = MsgBox("Error: Please enter an SMTP port number. Click the help file ""SMTP examples"" for a sample input value.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error")
                Exit Sub
            End If

            ' Set User and Password for SMTP authentication
            If Me.UsernameBox.Text.Trim <> String.Empty Then
                objSmtpServer.User = Me.UsernameBox.Text.Trim
            Else
                Call EnableButtons()
                intAnswer = MsgBox("Error: Please enter an SMTP Username. Click the help file ""SMTP examples"" for a sample input value.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error")
                Exit Sub
            End If

            ' Password, not a text box, supplies the SMTP password. In this form it is set on load
            ' and from the password dialog.
            If Password <> String.Empty Then
                objSmtpServer.Password = Password
            Else
                Call EnableButtons()
                intAnswer = MsgBox("Error: Please enter the password for your SMTP server.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error")
                Exit Sub
            End If

            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            '''' Sending Email Now That Everything Is Defined Above ''''''''''''''''
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

            objSmtp.SendMail(objSmtpServer, objMail)

            Call EnableButtons()
            intAnswer = MsgBox("A message with the current settings was sent to you.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Error")
        Catch ex As Exception
            ' Any failure inside the Try ends here, including connection, authentication and port
            ' conversion errors. The exception detail is not shown.
            Call EnableButtons()
            intAnswer = MsgBox("Error: A message with the current settings could not be sent to your email address. Try updating other settings until you get a proper connection established.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Error")
        End Try

    End Sub

    ''' <summary>
    ''' Disable the buttons
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DisableButtons()

        ' DoEvents below lets the disabled state repaint before blocking work such as SendMail on
        ' the UI thread.
        Me.SaveButton.Enabled = False
        Me.SendButton.Enabled = False
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Enable the buttons
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub EnableButtons()

        Me.SaveButton.Enabled = True
        Me.SendButton.Enabled = True
        Application.DoEvents()

    End Sub


    ''' <summary>
    ''' Any change sets the flag, including text set from code. The password marks its own change in
    ''' PasswordDisplay_Click.
    ''' </summary>
    Private Sub ToAddressBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToAddressBox.TextChanged
        HasUnsavedChanges = True
    End Sub

    Private Sub FromNameBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FromNameBox.TextChanged
        HasUnsavedChanges = True
    End Sub

    Private Sub FromAddressBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FromAddressBox.TextChanged
        HasUnsavedChanges = True
    End Sub

    Private Sub ServerBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ServerBox.TextChanged
        HasUnsavedChanges = True
    End Sub

    Private Sub PortBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PortBox.TextChanged
        HasUnsavedChanges = True
    End Sub

    Private Sub UsernameBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UsernameBox.TextChanged
        HasUnsavedChanges = True
    End Sub

    Private Sub ConnectionTypeBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConnectionTypeBox.SelectedIndexChanged
        HasUnsavedChanges = True
    End Sub


    ''' <summary>
    ''' Ask for a new password and show its masked length
    ''' </summary>
    Private Sub PasswordDisplay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasswordDisplay.Click

        ' Cleared first so that an empty value after the dialog means the current password is
        ' kept.
        NewPassword = String.Empty

        'Show the password dialog
        Me.Hide()
        Dialogs.SettingsDialogFactory.PasswordDialog().ShowDialog()
        Me.Show()

        If NewPassword <> String.Empty Then

            'Keep the new password from the password input prompt
            Password = NewPassword
            DisplayPasswordLength(Password)
            HasUnsavedChanges = True

        End If

    End Sub

    ''' <summary>
    ''' Shows a run of "z" characters: the password length plus 0 to 4 random extra, so the exact
    ''' length is hidden. For an 8-character password and 3 extra, 11 characters show.
    ''' </summary>
    Private Function DisplayPasswordLength(ByVal strOriginalPassword As String) As Boolean

        Try

            ' An empty password returns False here. A Nothing one throws on Length and returns
            ' False from the Catch. In both cases the display keeps its previous text.
            If strOriginalPassword.Length = 0 Then
                Return False
            End If
            Dim intLeadingCharacterAmount As Integer
            Dim randomGenerator As New Random

            'Get 0 to 4 more characters to pad the length that displays
            randomGenerator.Next(0, 5)
            ' Next(0, 5) returns 0 to 4, as the upper bound is excluded.
            intLeadingCharacterAmount = randomGenerator.Next(0, 5)

            'Build the masked password for display using the original length and the random added length
            Me.PasswordDisplay.Text = StrDup(strOriginalPassword.Length + intLeadingCharacterAmount, "z")

            Return True

        Catch

            Return False

        End Try

    End Function

    ''' <summary>
    ''' Clears the unsaved changes flag shortly after the form is loaded
    ''' </summary>
    Private Sub DelayTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DelayTimer.Tick

        'Stop the timer
        DelayTimer.Stop()

        'Ignore the edits made while the form was loading
        HasUnsavedChanges = False

    End Sub

#End Region

End Class
