''' <summary>
''' Adds the typed username as a friend through MessagesClass.EditFriends, passing both picked
''' colors as hex, and reloads the friend list if it succeeds. A message reports the outcome and the
''' form closes either way, while Cancel just closes it.
''' </summary>
Public Class frmAddUser

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click

        Dim bg As String = MessagesClass.ColorValueInHex(txtBgColor.EditValue)
        Dim fg As String = MessagesClass.ColorValueInHex(txtFgColor.EditValue)
        If MessagesClass.EditFriends(txtUsername.Text, "add", bg, fg) Then
            MsgBox(txtUsername.Text.Trim & " was added successfully.")
            MessagesClass.GetFriends()
        Else
            MsgBox(txtUsername.Text.Trim & " was not added.")
        End If

        Me.Close()

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
