Public Class frmLogin

    ''' <summary>
    ''' The typed name and password go to frmParent, which every message to the server reads them
    ''' from. MessagesClass.Login shows its own messages; the dialog closes only on success.
    ''' </summary>
    Private Sub btnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogin.Click
        frmParent.Username = txtUsername.Text
        frmParent.Password = txtPassword.Text
        If MessagesClass.Login(Me) Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
