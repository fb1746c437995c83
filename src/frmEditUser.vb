' Converts the chosen background and foreground colors to hex strings, sends them through
' EditFriends as an "edit", reports the result, and closes either way.
Imports DevExpress.XtraEditors
Imports System.Windows.Forms
Public Class frmEditUser


    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Dim bgcolor As String = ColorValueInHex(CType(txtBgColor.EditValue, Color))
        Dim fgcolor As String = ColorValueInHex(CType(txtFgColor.EditValue, Color))
        If EditFriends(txtUsername.Text, "edit", bgcolor, fgcolor) Then
            MsgBox(txtUsername.Text.Trim & "'s colors were changed successfully.")
            ' Friends are reloaded only when EditFriends reports success.
            GetFriends()
        Else
            MsgBox(txtUsername.Text.Trim & "'s colors were not changed.")
        End If
        ' The form closes even after a failed edit.
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

End Class
