''' <summary>
''' Dialog for choosing a poll type. OK is disabled whenever the combo box text becomes empty. OK
''' hides the form with an OK result so the owner can read the choice, while Cancel closes it.
''' </summary>
Public Class frmPollType

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Me.DialogResult = DialogResult.OK
        Me.Hide()

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Me.DialogResult = DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub cboPollType_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPollType.TextChanged

        btnOK.Enabled = Not cboPollType.Text = ""

    End Sub

End Class
