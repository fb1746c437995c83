' Dialog for editing a question's Size and MaxLength, carried as XML in txtXML. The owner fills
' txtXML and calls XMLIn to load the two spinners. Pressing OK checks that the question box is not
' empty, rebuilds the XML from the spinners into txtXML, and hides the form with an OK result so
' the owner can read it. Cancel closes the form with a Cancel result.
#Region "Imports"
Imports System.Web
Imports System.Xml.Linq
#End Region

Public Class frmPollText

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click

        If Valid() Then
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

        If (txtQuestion.Text = "") Then
            MsgBox("Question has not been filled in.")
            Return False
        End If

        Return True

    End Function

    Private Function XMLOut() As String

        Dim xQuestion As XElement
        ' The empty namespace keeps the Question element free of any xmlns attribute.
        Dim ns As XNamespace = XNamespace.Get("")

        ' For example, Size 5 and MaxLength 20 give a Question element with child elements Size
        ' holding 5 and MaxLength holding 20.
        xQuestion = New XElement(ns.GetName("Question"), _
                New XElement("Size", spnSize.Value.ToString), _
                New XElement("MaxLength", spnMaxLength.Value.ToString) _
                    )

        Return xQuestion.ToString
    End Function

    Public Sub XMLIn()

        Dim xdoc As XElement
        xdoc = XElement.Parse(txtXML.Text)

        ' If either child element is missing, this fails with a null reference. If its text is not
        ' numeric, CInt throws.
        spnSize.Value = CInt(xdoc.Element("Size").Value)
        spnMaxLength.Value = CInt(xdoc.Element("MaxLength").Value)

    End Sub

End Class
