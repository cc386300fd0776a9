Namespace Dialogs

    ''' <summary>
    ''' Makes the dialogs that the settings window opens
    ''' </summary>
    Public NotInheritable Class SettingsDialogFactory

        ''' <summary>
        ''' A new dialog that asks for the SMTP password and hands it back in NewPassword
        ''' </summary>
        Public Shared Function PasswordDialog() As Form

            Return New PasswordForm

        End Function

    End Class

End Namespace
