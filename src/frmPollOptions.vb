''' <summary>
''' Editor for one poll question's list of options, kept in a grid and exchanged with the caller as
''' XML in txtXML. The caller fills txtXML and calls XMLIn to load the grid, rows are added through
''' frmPollOption and reordered or deleted in place, and OK validates before writing the grid back
''' to txtXML as a Question element.
''' </summary>
Public Class frmPollOptions


    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click

        If Valid() Then

            ' txtXML is only replaced after validation passes, so Cancel leaves the caller's XML
            ' untouched.
            txtXML.Text = XMLOut()

            Me.DialogResult = DialogResult.OK
            Me.Hide()

        End If

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Me.DialogResult = DialogResult.Cancel
        Me.Close()

    End Sub

    Private Function Valid() As Boolean

        If grdOptions.RowCount = 0 Then
            MsgBox("No options have been listed for this question.")
            Return False
        End If

        If txtQuestion.Text = "" Then
            MsgBox("Question has not been filled in.")
            Return False
        End If

        Return True

    End Function

    Private Function XMLOut() As String

        Dim ns As XNamespace = ""

        Dim question = New XElement(ns + "Question")
        question.Add("")

        ' Each grid row becomes one Option child in display order; rows "Yes" and "No" give a
        ' Question holding two Option elements.
        For j = 0 To grdOptions.RowCount - 1
            question.Add(New XElement("Option", grdOptions.Rows(j).Cells("colOption").Value))
        Next

        Return question.ToString

    End Function

    Public Sub XMLIn()

        Dim ns As XNamespace = ""
        Dim doc As XElement

        ' Parsing empty or malformed text throws, and parsed options are appended after any rows
        ' already in the grid.
        doc = XElement.Parse(txtXML.Text)

        ' Only direct Option children in the empty namespace are read.
        Dim rows = From opt In doc.Elements(ns + "Option")
               Select opt


        For Each d In rows

            Dim newrow As Integer = grdOptions.Rows.Add()
            grdOptions.Rows(newrow).Cells("colOption").Value = d.Value

        Next

    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click

        ' The dialog is disposed when the block ends, so its text is copied into the grid inside
        ' the block.
        Using f As New frmPollOption

            If f.ShowDialog = DialogResult.OK Then

                Dim newrow As Integer = grdOptions.Rows.Add()
                grdOptions.Rows(newrow).Cells("colOption").Value = f.txtOption.Text

            End If

        End Using

    End Sub

    Private Sub btnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUp.Click

        Dim i As Integer
        Dim row As DataGridViewRow

        ' Uses the first selected row, so a row must be selected, and the top row cannot move up.
        If grdOptions.RowCount > 1 AndAlso grdOptions.SelectedRows(0).Index <> 0 Then

            i = grdOptions.SelectedRows(0).Index

            row = grdOptions.Rows(i)

            grdOptions.Rows.Remove(row)

            ' Removing then inserting at i - 1 moves the row one place up, so the row at index 2
            ' goes to index 1.
            grdOptions.Rows.Insert(i - 1, row)

        End If

    End Sub

    Private Sub btnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDown.Click

        Dim i As Integer
        Dim row As DataGridViewRow

        If grdOptions.RowCount > 1 AndAlso grdOptions.SelectedRows(0).Index < grdOptions.RowCount - 1 Then

            i = grdOptions.SelectedRows(0).Index

            row = grdOptions.Rows(i)

            grdOptions.Rows.Remove(row)

            ' After removal the grid is one shorter, so inserting at i + 1 puts the row just after
            ' its old lower neighbour.
            grdOptions.Rows.Insert(i + 1, row)

        End If

    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click

        If grdOptions.SelectedRows.Count > 0 Then
            ' Only the first selected row is deleted.
            grdOptions.Rows.Remove(grdOptions.SelectedRows(0))
        End If

    End Sub

End Class
