Imports System.Configuration

''' <summary>
''' The program's start and the members that its windows share
''' </summary>
Module SettingsModule

    'The stored settings, written to disk by Settings.Save()
    Friend ReadOnly Settings As New StoredSettings

    'What the last message box answered
    Friend intAnswer As Integer

    'The text the password dialog hands back, empty when it was cancelled
    Friend NewPassword As String = String.Empty

    'What the stored password is encrypted with
    Friend Const PasswordEncryptionProvider As String = "AES"
    Friend Const PasswordEncryptionKey As String = "E-Mail Settings SMTP password"

    ''' <summary>
    ''' Open the E-Mail Settings window as the program's window
    ''' </summary>
    <STAThread()>
    Sub Main()

        Application.Run(New EmailSettingsForm)

    End Sub

    ''' <summary>
    ''' Turn the stored (encrypted) password back into the plain password
    ''' </summary>
    ''' <param name="strStoredPassword">Settings.Password</param>
    ''' <returns>The plain password, empty when nothing is stored</returns>
    Friend Function LoadPassword(ByVal strStoredPassword As String) As String

        If strStoredPassword = String.Empty Then
            Return String.Empty
        End If

        Return AppState.StringCipher.DecryptString(PasswordEncryptionProvider, PasswordEncryptionKey, strStoredPassword)

    End Function

End Module

''' <summary>
''' User-scoped settings that persist between starts of the program
''' </summary>
Friend NotInheritable Class StoredSettings
    Inherits ApplicationSettingsBase

    <UserScopedSetting(), DefaultSettingValue("")>
    Public Property ToEmailAddress As String
        Get
            Return CStr(Me("ToEmailAddress"))
        End Get
        Set(ByVal value As String)
            Me("ToEmailAddress") = value
        End Set
    End Property

    <UserScopedSetting(), DefaultSettingValue("")>
    Public Property FromName As String
        Get
            Return CStr(Me("FromName"))
        End Get
        Set(ByVal value As String)
            Me("FromName") = value
        End Set
    End Property

    <UserScopedSetting(), DefaultSettingValue("")>
    Public Property FromAddress As String
        Get
            Return CStr(Me("FromAddress"))
        End Get
        Set(ByVal value As String)
            Me("FromAddress") = value
        End Set
    End Property

    <UserScopedSetting(), DefaultSettingValue("")>
    Public Property ServerAddress As String
        Get
            Return CStr(Me("ServerAddress"))
        End Get
        Set(ByVal value As String)
            Me("ServerAddress") = value
        End Set
    End Property

    <UserScopedSetting(), DefaultSettingValue("")>
    Public Property Port As String
        Get
            Return CStr(Me("Port"))
        End Get
        Set(ByVal value As String)
            Me("Port") = value
        End Set
    End Property

    <UserScopedSetting(), DefaultSettingValue("")>
    Public Property Username As String
        Get
            Return CStr(Me("Username"))
        End Get
        Set(ByVal value As String)
            Me("Username") = value
        End Set
    End Property

    'The encrypted password
    <UserScopedSetting(), DefaultSettingValue("")>
    Public Property Password As String
        Get
            Return CStr(Me("Password"))
        End Get
        Set(ByVal value As String)
            Me("Password") = value
        End Set
    End Property

    <UserScopedSetting(), DefaultSettingValue("TLS")>
    Public Property ConnectionType As String
        Get
            Return CStr(Me("ConnectionType"))
        End Get
        Set(ByVal value As String)
            Me("ConnectionType") = value
        End Set
    End Property

End Class
