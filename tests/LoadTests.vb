''' <summary>
''' Checks that a new window, opened after StoreSettings has saved known values, fills each box from
''' the stored settings, lists the four connection types in that order and starts with no unsaved
''' changes.
''' </summary>
Public Class LoadTests

    <Fact>
    Public Sub OpeningTheWindowShowsTheStoredSettings()

        StoreSettings()
        Dim window As EmailSettingsForm = OpenWindow()
        Try
            Assert.Equal("alerts@example.com", window.ToAddressBox.Text)
            Assert.Equal("Monitor", window.FromNameBox.Text)
            Assert.Equal("monitor@example.com", window.FromAddressBox.Text)
            Assert.Equal("127.0.0.1", window.ServerBox.Text)
            Assert.Equal("2525", window.PortBox.Text)
            Assert.Equal("monitor", window.UsernameBox.Text)
            Assert.Equal("SSL", window.ConnectionTypeBox.Text)
            Assert.Equal({"TLS", "SSL", "Direct", "StartTLS"}, window.ConnectionTypeBox.Items.Cast(Of String)())
            Assert.Matches("^z+$", window.PasswordDisplay.Text)
            ' The mask may be up to four characters longer than the password, so the 11-character
            ' stored password allows 11 to 15 z's.
            Assert.InRange(window.PasswordDisplay.Text.Length, StoredPassword.Length, StoredPassword.Length + 4)
            Assert.False(window.HasUnsavedChanges)
        Finally
            CloseQuietly(window)
        End Try

    End Sub

End Class
