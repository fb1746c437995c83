Public Class frmLinks

    Private Sub frmLinks_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtAddress.Focus()

        txtAddress.SelectedText = "http://"
        txtAddress.DeselectAll()
        txtAddress.SelectionStart += 7
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' check to see if there are blank fields
        If txtAddress.Text.Length = 0 And txtText.Text.Length = 0 Then
            MsgBox("Neither the Address nor the Link Text have anything filled in - try again...")
            txtAddress.Focus()
            Exit Sub
        End If

        If txtAddress.Text.Length = 0 Then
            MsgBox("The Address is not filled in - try again...")
            txtAddress.Focus()
            Exit Sub
        End If

        If txtText.Text.Length = 0 Then
            MsgBox("The Link Text is not filled in - try again...")
            txtText.Focus()
            Exit Sub
        End If


        ' close window
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    ''' <summary>
    ''' Assigning Cancel closes a modal dialog without any validation.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

End Class
