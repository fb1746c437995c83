' A dialog that checks a scale's start, end and question, writes the start, end and interval as
' XML into txtXML, and reloads those spinner values from txtXML when XMLIn is called.
Imports System.Xml
Imports System.Xml.Linq

Public Class frmPollScale

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        'validate the data entered.
        If Valid() Then
            'build XML
            'fill XML txtbox
            txtXML.Text = XMLOut()
            'set the dialog result for the form.
            Me.DialogResult = Windows.Forms.DialogResult.OK

            ' Setting DialogResult ends a modal ShowDialog, and txtXML keeps the generated XML for
            ' the caller.
            Me.Hide()

        Else

            'Dont do anything

        End If

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel

        Me.Close()

    End Sub

    Private Function Valid() As Boolean


        ' Equal values pass, so start 5 and end 5 gives a one-point scale.
        If spnStart.Value > spnEnd.Value Then

            MsgBox("End value must be greater than the start value.")

            Return False

        ElseIf txtQuestion.Text = "" Then

            MsgBox("Question has not been filled in.")

            Return False

        Else

            Return True


        End If


    End Function

    Private Function XMLOut() As String

        Dim Schema As XNamespace = XNamespace.Get("")

        Dim XMLDoc As XElement

        ' Start 1, end 5, interval 1 gives a Question element holding Start 1, End 5 and Interval
        ' 1; the question text is not written.
        XMLDoc = New XElement(Schema.GetName("Question"), _
            New XElement("Start", spnStart.Value.ToString), _
            New XElement("End", spnEnd.Value.ToString), _
            New XElement("Interval", spnInterval.Value.ToString))

        Return XMLDoc.ToString


    End Function

    Public Sub XMLIn()


        ' Malformed XML, a missing child element or a value outside a spinner's range throws here.
        Dim XML As XElement = XElement.Parse(txtXML.Text)


        spnStart.Value = CInt(XML.Element("Start").Value)
        spnEnd.Value = CInt(XML.Element("End").Value)
        spnInterval.Value = CInt(XML.Element("Interval").Value)

    End Sub

End Class
