Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Opens the settings window as the program does and answers its message boxes and dialogs
''' </summary>
Friend Module FormDriver

    Friend Const StoredPassword As String = "s3cret pass"

    ''' <summary>
    ''' Store a value for each of the eight settings, the password encrypted
    ''' </summary>
    Friend Sub StoreSettings()

        With SettingsModule.Settings
            .ToEmailAddress = "alerts@example.com"
            .FromName = "Monitor"
            .FromAddress = "monitor@example.com"
            .ServerAddress = "127.0.0.1"
            .Port = "2525"
            .Username = "monitor"
            .Password = AppState.StringCipher.EncryptString(SettingsModule.PasswordEncryptionProvider, SettingsModule.PasswordEncryptionKey, StoredPassword)
            .ConnectionType = "SSL"
            .Save()
        End With

    End Sub

    ''' <summary>
    ''' Show a new window and let its delay timer tick
    ''' </summary>
    Friend Function OpenWindow() As EmailSettingsForm

        Dim window As New EmailSettingsForm
        window.Show()
        Wait(800)
        Return window

    End Function

    Friend Sub Wait(ByVal milliseconds As Integer)

        Dim finish As Date = Now.AddMilliseconds(milliseconds)
        Do While Now < finish
            Application.DoEvents()
            Thread.Sleep(10)
        Loop

    End Sub

    ''' <summary>
    ''' Run an action while each message box that opens is answered with the next answer (OK once
    ''' they run out) and every other modal dialog is handed to onDialog
    ''' </summary>
    ''' <returns>The texts of the message boxes, in order</returns>
    Friend Function Answering(ByVal action As Action, ByVal answers As DialogResult(), Optional ByVal onDialog As Action(Of Form) = Nothing) As List(Of String)

        Dim texts As New List(Of String)
        Dim pending As New Queue(Of DialogResult)(answers)
        Using timer As New System.Windows.Forms.Timer With {.Interval = 50}
            AddHandler timer.Tick,
                Sub()
                    For Each dialog As Form In Application.OpenForms.Cast(Of Form)().ToList()
                        If dialog.GetType().Name = "MessageBoxForm" AndAlso dialog.Visible Then
                            texts.Add(CStr(dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog)))
                            dialog.DialogResult = If(pending.Count > 0, pending.Dequeue(), DialogResult.OK)
                            dialog.Close()
                        ElseIf dialog.Modal AndAlso dialog.Visible AndAlso onDialog IsNot Nothing Then
                            onDialog(dialog)
                        End If
                    Next
                End Sub
            timer.Start()
            action()
        End Using
        Return texts

    End Function

    ''' <summary>
    ''' Close a window without its unsaved changes prompt
    ''' </summary>
    Friend Sub CloseQuietly(ByVal window As EmailSettingsForm)

        window.HasUnsavedChanges = False
        window.Close()
        window.Dispose()

    End Sub

End Module
