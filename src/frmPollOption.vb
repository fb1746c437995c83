''' <summary>
''' Dialog that collects the text of one option: OK hides the form with an OK result only when the
''' text box is non-empty, so the caller can still read txtOption after ShowDialog returns, while
''' Cancel closes it.
''' </summary>
Public Class frmPollOption


    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click

        If Valid() Then

            Me.DialogResult = DialogResult.OK
            Me.Hide()

        End If

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Me.DialogResult = DialogResult.Cancel
        Me.Close()

    End Sub

    Private Function Valid() As Boolean

        If txtOption.Text = "" Then
            MsgBox("Question has not been filled in.")
            Return False
        End If

        Return True

    End Function

End Class
