''' <summary>
''' Drives the Save button and the closing of the window against values saved by StoreSettings. It
''' then reads them back through a new StoredSettings, which loads what Save wrote rather than the
''' shared instance. Each test checks the message box texts in order, what was stored and whether
''' the window stays open.
''' </summary>
Public Class SaveTests

    ''' <summary>
    ''' Save shows this exit prompt before it saves, just as closing does after an edit.
    ''' </summary>
    Private Const ClosePrompt As String = "Are you sure you want to exit? Any changes made to settings will be lost."

    <Fact>
    Public Sub SaveStoresEveryFieldTrimmedAndTheNextWindowShowsThem()

        StoreSettings()
        Dim window As EmailSettingsForm = OpenWindow()
        window.ToAddressBox.Text = " me@example.org "
        window.FromNameBox.Text = " Alerts "
        window.FromAddressBox.Text = " alerts@example.org "
        window.ServerBox.Text = " smtp.example.org "
        window.PortBox.Text = " 587 "
        window.UsernameBox.Text = " alerts "
        window.ConnectionTypeBox.Text = "Direct"

        ' Yes answers the exit prompt, so the save goes on to its confirmation.
        Dim texts As List(Of String) = Answering(Sub() window.SaveButton.PerformClick(), {DialogResult.Yes})
        window.Dispose()

        Assert.Equal({ClosePrompt, "All settings were saved."}, texts)
        Dim stored As New StoredSettings
        ' Each box comes back without its padding spaces, and the connection type comes back as
        ' chosen.
        Assert.Equal({"me@example.org", "Alerts", "alerts@example.org", "smtp.example.org", "587", "alerts", "Direct"},
                     {stored.ToEmailAddress, stored.FromName, stored.FromAddress, stored.ServerAddress, stored.Port, stored.Username, stored.ConnectionType})
        ' The password was not retyped, so the stored value is still the encrypted old one and not
        ' the plain text.
        Assert.NotEqual(StoredPassword, stored.Password)
        Assert.Equal(StoredPassword, LoadPassword(stored.Password))

        Dim reopened As EmailSettingsForm = OpenWindow()
        Try
            Assert.Equal("me@example.org", reopened.ToAddressBox.Text)
            Assert.Equal("Direct", reopened.ConnectionTypeBox.Text)
            Assert.InRange(reopened.PasswordDisplay.Text.Length, StoredPassword.Length, StoredPassword.Length + 4)
        Finally
            CloseQuietly(reopened)
        End Try

    End Sub

    <Fact>
    Public Sub SaveWithAnEmptyRequiredFieldShowsItsMessageKeepsTheWindowOpenAndStoresNothing()

        StoreSettings()
        Dim window As EmailSettingsForm = OpenWindow()
        window.ToAddressBox.Text = "me@example.org"
        ' A lone space counts as empty.
        window.FromNameBox.Text = " "

        Dim texts As List(Of String) = Answering(Sub() window.SaveButton.PerformClick(), {DialogResult.Yes})
        Try
            Assert.True(window.Visible)
            Assert.Equal("me@example.org", window.ToAddressBox.Text)
        Finally
            CloseQuietly(window)
        End Try

        ' The field's error follows the exit prompt, so the check runs only after Yes.
        Assert.Equal({ClosePrompt, "Error: email from name. What name do you want this email to originate from?"}, texts)
        ' Neither the shared settings nor the file took the edited To address or the blank name.
        Assert.Equal("alerts@example.com", SettingsModule.Settings.ToEmailAddress)
        Assert.Equal("Monitor", New StoredSettings().FromName)

    End Sub

    <Fact>
    Public Sub ClosingWithoutSavingStoresNothingAndAsksOnlyAfterAnEdit()

        StoreSettings()
        Dim window As EmailSettingsForm = OpenWindow()
        window.ToAddressBox.Text = "me@example.org"
        ' No discards the edit: the prompt appears once and the file keeps the old address.
        Dim texts As List(Of String) = Answering(Sub() window.Close(), {DialogResult.No})
        window.Dispose()

        Assert.Equal({ClosePrompt}, texts)
        Assert.Equal("alerts@example.com", New StoredSettings().ToEmailAddress)

        Dim unedited As EmailSettingsForm = OpenWindow()
        ' A window that was not edited closes with no message box at all.
        texts = Answering(Sub() unedited.Close(), {})
        unedited.Dispose()
        Assert.Empty(texts)

    End Sub

End Class
