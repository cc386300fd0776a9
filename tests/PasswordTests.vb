Imports System.Reflection

Public Class PasswordTests

    ''' <summary>
    ''' Click the password box and type the text into the dialog that opens, then click OK
    ''' </summary>
    Private Shared Sub ChangePassword(ByVal window As EmailSettingsForm, ByVal typed As String)

        ' OnClick is protected, so reflection raises the display's Click as a mouse click would,
        ' which opens the password dialog modally.
        Dim clickPasswordBox As Action = Sub() GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(window.PasswordDisplay, {EventArgs.Empty})
        ' No message box is expected, and the timer in Answering hands the modal PasswordForm to
        ' the callback while the click waits on it.
        Answering(clickPasswordBox, {},
                  Sub(dialog)
                      CType(dialog, PasswordForm).PasswordBox.Text = typed
                      CType(dialog, PasswordForm).OkButton.PerformClick()
                  End Sub)

    End Sub

    <Fact>
    Public Sub ChangingThePasswordShowsItsMaskedLengthAndSaveStoresItEncrypted()

        StoreSettings()
        Dim window As EmailSettingsForm = OpenWindow()
        Dim display As String = window.PasswordDisplay.Text

        ' An empty entry is treated like a cancel, so the stored password, its mask and the clean
        ' state must all stay as they were.
        ChangePassword(window, "")
        Assert.Equal(StoredPassword, window.Password)
        Assert.Equal(display, window.PasswordDisplay.Text)
        Assert.False(window.HasUnsavedChanges)

        ChangePassword(window, "a much longer new password")
        Assert.True(window.Visible)
        Assert.Equal("a much longer new password", window.Password)
        Assert.Matches("^z+$", window.PasswordDisplay.Text)
        ' 26 characters were typed, so the mask must be 26 to 30 z's.
        Assert.InRange(window.PasswordDisplay.Text.Length, 26, 30)
        Assert.True(window.HasUnsavedChanges)

        ' After the close prompt is answered Yes, a fresh StoredSettings read back from disk must
        ' decrypt to the new password.
        Answering(Sub() window.Close(), {DialogResult.Yes})
        window.Dispose()
        Assert.Equal("a much longer new password", LoadPassword(New StoredSettings().Password))

    End Sub

End Class
