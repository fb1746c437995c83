' Lets the user assemble a LiveJournal-style poll in a grid and then turns it into lj-poll markup.
' Each grid row holds a question's text, its type label and a small XML fragment of settings; the
' add and edit handlers fill these three cells through a helper dialog chosen by the type label.
' The up, down and delete handlers only reorder or drop rows. On OK, Valid gates the build, and
' then every row's XML is parsed to emit one lj-pq block, in grid order, inside a single lj-poll
' element. The finished markup is left in txtPollCode.
Imports System.Text
Public Class frmPoll

    ''' <summary>
    ''' A type picked in frmPollType that matches no Case adds nothing, as does cancelling either
    ''' dialog. The three choice types share frmPollOptions and differ only in the title set from
    ''' the type label. Text Entry and Scale have their own dialogs.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Using frm As New frmPollType
            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The match is made on the trimmed text, but the stored colType value below is the
                ' untrimmed text, and btnEdit and btnOk later match on that stored value.
                Select Case frm.cboPollType.Text.Trim
                    Case "Radio Buttons"
                        Using optfrm As New frmPollOptions
                            optfrm.Text = frm.cboPollType.Text
                            If optfrm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                                ' Rows.Add returns the new row's index, so the three cells below
                                ' are written to the row just appended at the bottom of the grid.
                                Dim i As Integer = grdQuestions.Rows.Add()
                                grdQuestions.Rows.Item(i).Cells("colQuestion").Value = optfrm.txtQuestion.Text
                                grdQuestions.Rows.Item(i).Cells("colType").Value = frm.cboPollType.Text
                                grdQuestions.Rows.Item(i).Cells("colXML").Value = optfrm.txtXML.Text
                            End If
                        End Using
                    Case "Check Boxes"
                        Using optfrm As New frmPollOptions
                            optfrm.Text = frm.cboPollType.Text
                            If optfrm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                                Dim i As Integer = grdQuestions.Rows.Add()
                                grdQuestions.Rows.Item(i).Cells("colQuestion").Value = optfrm.txtQuestion.Text
                                grdQuestions.Rows.Item(i).Cells("colType").Value = frm.cboPollType.Text
                                grdQuestions.Rows.Item(i).Cells("colXML").Value = optfrm.txtXML.Text
                            End If
                        End Using
                    Case "Dropdown Box"
                        Using optfrm As New frmPollOptions
                            optfrm.Text = frm.cboPollType.Text
                            If optfrm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                                Dim i As Integer = grdQuestions.Rows.Add()
                                grdQuestions.Rows.Item(i).Cells("colQuestion").Value = optfrm.txtQuestion.Text
                                grdQuestions.Rows.Item(i).Cells("colType").Value = frm.cboPollType.Text
                                grdQuestions.Rows.Item(i).Cells("colXML").Value = optfrm.txtXML.Text
                            End If
                        End Using
                    Case "Text Entry"
                        Using txtfrm As New frmPollText
                            If txtfrm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                                Dim i As Integer = grdQuestions.Rows.Add()
                                grdQuestions.Rows.Item(i).Cells("colQuestion").Value = txtfrm.txtQuestion.Text
                                grdQuestions.Rows.Item(i).Cells("colType").Value = frm.cboPollType.Text
                                grdQuestions.Rows.Item(i).Cells("colXML").Value = txtfrm.txtXML.Text
                            End If
                        End Using
                    Case "Scale"
                        Using scalefrm As New frmPollScale
                            If scalefrm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                                Dim i As Integer = grdQuestions.Rows.Add()
                                grdQuestions.Rows.Item(i).Cells("colQuestion").Value = scalefrm.txtQuestion.Text
                                grdQuestions.Rows.Item(i).Cells("colType").Value = frm.cboPollType.Text
                                grdQuestions.Rows.Item(i).Cells("colXML").Value = scalefrm.txtXML.Text
                            End If
                        End Using
                End Select
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Edits only the first selected row. The row's type is never changed here, so only the
    ''' question text and XML are written back, and only when the dialog returns OK.
    ''' </summary>
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        If grdQuestions.RowCount > 0 Then
            Select Case grdQuestions.SelectedRows(0).Cells("colType").Value
                Case "Radio Buttons"
                    Using frm As New frmPollOptions
                        frm.txtQuestion.Text = grdQuestions.SelectedRows(0).Cells("colQuestion").Value
                        frm.txtXML.Text = grdQuestions.SelectedRows(0).Cells("colXML").Value
                        ' XMLIn is called after txtQuestion and txtXML hold the stored values and
                        ' before ShowDialog, so whatever it does runs against this row's data.
                        frm.XMLIn()
                        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                            grdQuestions.SelectedRows(0).Cells("colQuestion").Value = frm.txtQuestion.Text
                            grdQuestions.SelectedRows(0).Cells("colXML").Value = frm.txtXML.Text
                        End If
                    End Using
                Case "Check Boxes"
                    Using frm As New frmPollOptions
                        frm.txtQuestion.Text = grdQuestions.SelectedRows(0).Cells("colQuestion").Value
                        frm.txtXML.Text = grdQuestions.SelectedRows(0).Cells("colXML").Value
                        frm.XMLIn()
                        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                            grdQuestions.SelectedRows(0).Cells("colQuestion").Value = frm.txtQuestion.Text
                            grdQuestions.SelectedRows(0).Cells("colXML").Value = frm.txtXML.Text
                        End If
                    End Using
                Case "Dropdown Box"
                    Using frm As New frmPollOptions
                        frm.txtQuestion.Text = grdQuestions.SelectedRows(0).Cells("colQuestion").Value
                        frm.txtXML.Text = grdQuestions.SelectedRows(0).Cells("colXML").Value
                        frm.XMLIn()
                        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                            grdQuestions.SelectedRows(0).Cells("colQuestion").Value = frm.txtQuestion.Text
                            grdQuestions.SelectedRows(0).Cells("colXML").Value = frm.txtXML.Text
                        End If
                    End Using
                Case "Text Entry"
                    Using frm As New frmPollText
                        frm.txtQuestion.Text = grdQuestions.SelectedRows(0).Cells("colQuestion").Value
                        frm.txtXML.Text = grdQuestions.SelectedRows(0).Cells("colXML").Value
                        frm.XMLIn()
                        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                            grdQuestions.SelectedRows(0).Cells("colQuestion").Value = frm.txtQuestion.Text
                            grdQuestions.SelectedRows(0).Cells("colXML").Value = frm.txtXML.Text
                        End If
                    End Using
                Case "Scale"
                    Using frm As New frmPollScale
                        frm.txtQuestion.Text = grdQuestions.SelectedRows(0).Cells("colQuestion").Value
                        frm.txtXML.Text = grdQuestions.SelectedRows(0).Cells("colXML").Value
                        frm.XMLIn()
                        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                            grdQuestions.SelectedRows(0).Cells("colQuestion").Value = frm.txtQuestion.Text
                            grdQuestions.SelectedRows(0).Cells("colXML").Value = frm.txtXML.Text
                        End If
                    End Using
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Moves the selected row up one place by removing it and reinserting it one index earlier. For
    ''' example, with rows A, B, C and C selected at index 2, the result is A, C, B. The index check
    ''' leaves the top row where it is.
    ''' </summary>
    Private Sub btnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUp.Click
        If grdQuestions.RowCount > 1 Then
            If grdQuestions.SelectedRows(0).Index <> 0 Then
                Dim i As Integer = grdQuestions.SelectedRows(0).Index
                Dim row As System.Windows.Forms.DataGridViewRow = grdQuestions.Rows(i)
                grdQuestions.Rows.Remove(row)
                ' The index i was read before the removal, so i - 1 still names the slot just
                ' above the row's old position.
                grdQuestions.Rows.Insert(i - 1, row)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Removing the row shifts every later row up by one, so reinserting at i + 1 places it after
    ''' its former neighbour. For example, with A, B, C and B at index 1, removal gives A, C, and
    ''' inserting at 2 gives A, C, B. The guard stops the last row from moving.
    ''' </summary>
    Private Sub btnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDown.Click
        If grdQuestions.RowCount > 1 Then
            If grdQuestions.SelectedRows(0).Index < (grdQuestions.RowCount - 1) Then
                Dim i As Integer = grdQuestions.SelectedRows(0).Index
                Dim row As System.Windows.Forms.DataGridViewRow = grdQuestions.Rows(i)
                grdQuestions.Rows.Remove(row)
                grdQuestions.Rows.Insert(i + 1, row)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Removes only the first selected row, even if several are selected.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If grdQuestions.RowCount > 0 Then
            grdQuestions.Rows.Remove(grdQuestions.SelectedRows(0))
        End If
    End Sub
    ''' <summary>
    ''' Builds the poll markup only when Valid passes. Otherwise the form stays open with the user's
    ''' data intact.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        If Valid() Then
            Dim strBuild As New StringBuilder()
            ' Only the poll name is attribute-encoded. The question texts and option values
            ' further down are appended as they are.
            strBuild.Append(String.Format("<lj-poll {0}", String.Format("name='{0}'", System.Web.HttpUtility.HtmlAttributeEncode(txtName.Text))))
            ' Maps the combo text to the attribute value: "All" becomes all, "Friends" becomes
            ' friends, and any other text gives whovote=''.
            strBuild.Append(String.Format(" whovote='{0}'", IIf(cboVote.Text = "All", "all", IIf(cboVote.Text = "Friends", "friends", ""))))
            ' Same mapping as whovote, plus "Just Me", which becomes none. Any other text yields
            ' an empty whoview.
            strBuild.Append(String.Format(" whoview='{0}'>", IIf(cboView.Text = "All", "all", IIf(cboView.Text = "Friends", "friends", IIf(cboView.Text = "Just Me", "none", "")))))
            For i = 0 To grdQuestions.RowCount - 1
                ' Each row's XML is parsed fresh here. Malformed colXML makes XElement.Parse
                ' throw, and the markup is left unbuilt.
                Dim doc As XElement = XElement.Parse(grdQuestions.Rows(i).Cells("colXML").Value)
                Select Case grdQuestions.Rows(i).Cells("colType").Value
                    Case "Radio Buttons"
                        ' doc.<Option> selects only the direct children named Option, in document
                        ' order. Each one becomes one lj-pi whose content is that element's text
                        ' value.
                        Dim results = From opt In doc.<Option> Select opt
                        ' Only the type attribute differs among the three choice cases: radio,
                        ' check or drop. The loop body is the same.
                        strBuild.Append("<lj-pq type='radio'>")
                        strBuild.Append(grdQuestions.Rows(i).Cells("colQuestion").Value)
                        For Each pollItem As XElement In results
                            strBuild.Append(String.Format("<lj-pi>{0}</lj-pi>", pollItem.Value))
                        Next
                        strBuild.Append("</lj-pq>")
                    Case "Check Boxes"
                        Dim results = From opt In doc.<Option> Select opt
                        strBuild.Append("<lj-pq type='check'>")
                        strBuild.Append(grdQuestions.Rows(i).Cells("colQuestion").Value)
                        For Each pollItem As XElement In results
                            strBuild.Append(String.Format("<lj-pi>{0}</lj-pi>", pollItem.Value))
                        Next
                        strBuild.Append("</lj-pq>")
                    Case "Dropdown Box"
                        Dim results = From opt In doc.<Option> Select opt
                        strBuild.Append("<lj-pq type='drop'>")
                        strBuild.Append(grdQuestions.Rows(i).Cells("colQuestion").Value)
                        For Each pollItem As XElement In results
                            strBuild.Append(String.Format("<lj-pi>{0}</lj-pi>", pollItem.Value))
                        Next
                        strBuild.Append("</lj-pq>")
                    ' Reads the Size and MaxLength child elements into attributes. If either
                    ' element is absent, Element returns Nothing and reading .Value raises an
                    ' exception.
                    Case "Text Entry"
                        strBuild.Append("<lj-pq type='text' ")
                        strBuild.Append(String.Format("size='{0}' ", doc.Element("Size").Value))
                        strBuild.Append(String.Format("maxlength='{0}'>", doc.Element("MaxLength").Value))
                        strBuild.Append(grdQuestions.Rows(i).Cells("colQuestion").Value & "</lj-pq>")
                    ' Start, End and Interval become from, to and by. For example, Start 1, End 10
                    ' and Interval 1 with the question "Rate it" give <lj-pq type='scale' from='1'
                    ' to='10' by='1'>Rate it</lj-pq>.
                    Case "Scale"
                        strBuild.Append("<lj-pq type='scale' ")
                        strBuild.Append(String.Format("from='{0}' ", doc.Element("Start").Value))
                        strBuild.Append(String.Format("to='{0}' ", doc.Element("End").Value))
                        strBuild.Append(String.Format("by='{0}'>", doc.Element("Interval").Value))
                        strBuild.Append(grdQuestions.Rows(i).Cells("colQuestion").Value & "</lj-pq>")
                End Select
            Next
            strBuild.Append("</lj-poll>")
            ' txtPollCode holds the complete markup by the time the form reports OK.
            txtPollCode.Text = strBuild.ToString
            Me.DialogResult = Windows.Forms.DialogResult.OK
            ' Setting DialogResult before hiding lets a ShowDialog caller see OK.
            Me.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Reports Cancel and closes the form without building or changing txtPollCode.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Checks run in order and stop at the first failure, so the user sees one message at a time.
    ''' Only emptiness is tested, so typed text in either combo passes and is mapped later in btnOk.
    ''' </summary>
    Private Function Valid() As Boolean
        If cboVote.Text = "" Then
            MsgBox("Please select either ""All"" or ""Friends"" for who may vote in this poll.")
            Return False
        End If
        If cboView.Text = "" Then
            MsgBox("Please select ""All"", ""Friends"", or ""Just Me"" for who may view text results and voters in this poll.")
            Return False
        End If
        If grdQuestions.RowCount < 1 Then
            MsgBox("Please create at least one question for this poll.")
            Return False
        End If
        Return True
    End Function

End Class
