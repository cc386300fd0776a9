Public Class PasswordForm

#Region "Subs"

    ''' <summary>
    ''' Hand the typed password back and close
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub OkButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkButton.Click

        NewPassword = Me.PasswordBox.Text
        Me.Close()

    End Sub

    ''' <summary>
    ''' Close without a new password, so the current one is kept
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CancelPasswordButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelPasswordButton.Click

        Me.Close()

    End Sub

#End Region

End Class
