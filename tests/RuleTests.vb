Imports System.Collections.Specialized
Imports System.Drawing
Imports System.Reflection
Imports MultiLJ

''' <summary>Reply parsing, encoding, colours and the dialogs' checks.</summary>
Public Class RuleTests

    ''' <summary>
    ''' Tests private helpers of MessagesClass through reflection, its public colour formatter, and
    ''' the poll dialogs' input checks. Call_ finds a non-public shared method by name and invokes
    ''' it with a single string argument. Check shows a dialog through Ui, runs the test's button
    ''' presses on the UI thread, then cancels the dialog. Each message box shown meanwhile is
    ''' appended to Ui.Messages in order, so the poll test clears that list first and compares the
    ''' whole sequence at the end.
    ''' </summary>
    Private Shared Function Call_(ByVal name As String, ByVal arg As String) As Object
        Return GetType(MessagesClass).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, New Object() {arg})
    End Function

    <Fact>
    Public Sub MakeDictionaryPairsNonEmptyLinesAndDropsTrailingKey()
        ' As the asserts show, the blank line is skipped and lines pair as key then value, so the
        ' trailing "orphan", with no value line after it, adds no entry.
        Dim reply As ListDictionary = Call_("MakeDictionary", "success" & vbLf & "OK" & vbLf & vbLf & "name" & vbLf & "Alice" & vbLf & "orphan" & vbLf)
        Assert.Equal({"success", "name"}, reply.Keys.Cast(Of String)())
        Assert.Equal({"OK", "Alice"}, reply.Values.Cast(Of String)())
        Assert.Empty(DirectCast(Call_("MakeDictionary", ""), ListDictionary))
    End Sub

    <Fact>
    Public Sub ConvertStringKeepsLettersAndDigitsAndEncodesTheRest()
        ' Worked example: the space becomes "+", "/" becomes "%2f", "é" becomes its two UTF-8
        ' bytes "%c3%a9" and "&" becomes "%26", while letters and digits pass through unchanged.
        Assert.Equal("a+Z9%2f%c3%a9%26", Call_("ConvertString", "a Z9/é&"))
    End Sub

    <Fact>
    Public Sub ColorValueInHexDropsAlpha()
        ' Alpha 128 is dropped; 1, 2 and 171 become "01", "02" and "AB".
        Assert.Equal("#0102AB", MessagesClass.ColorValueInHex(Color.FromArgb(128, 1, 2, 171)))
    End Sub

    ''' <summary>Shows the dialog; the handler presses its buttons, then the dialog is cancelled.</summary>
    Private Shared Sub Check(Of T As {Form, New})(ByVal press As Action(Of T))
        Ui.Run(Sub()
                   Using dialog As New T
                       Ui.Answer(Of T)(Sub(f)
                                           press(f)
                                           ' Setting DialogResult closes the modal dialog, so
                                           ' ShowDialog returns Cancel only after press has run.
                                           f.DialogResult = DialogResult.Cancel
                                       End Sub)
                       Assert.Equal(DialogResult.Cancel, dialog.ShowDialog())
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub PollDialogsRefuseEmptyFields()
        Dim typeOk As New List(Of Boolean)
        Ui.Messages.Clear()
        ' Every refused press adds one message: frmPollOptions gives two (no options, then an
        ' empty question), and frmPollScale gives two (end below start, then an empty question),
        ' matching the six expected texts in order.
        Check(Of frmPollOption)(Sub(f) f.btnOk.PerformClick())
        Check(Of frmPollOptions)(Sub(f)
                                     f.txtQuestion.Text = "Q"
                                     f.btnOk.PerformClick()
                                     f.txtQuestion.Text = ""
                                     f.grdOptions.Rows.Add("x")
                                     f.btnOk.PerformClick()
                                 End Sub)
        Check(Of frmPollText)(Sub(f) f.btnOk.PerformClick())
        Check(Of frmPollScale)(Sub(f)
                                   f.txtQuestion.Text = "Q"
                                   f.spnStart.Value = 5
                                   f.spnEnd.Value = 1
                                   f.btnOK.PerformClick()
                                   f.spnEnd.Value = 5
                                   f.txtQuestion.Text = ""
                                   f.btnOK.PerformClick()
                               End Sub)
        Check(Of frmPollType)(Sub(f)
                                  ' The asserts expect OK to be disabled at first and enabled once
                                  ' a poll type has been chosen.
                                  typeOk.Add(f.btnOK.Enabled)
                                  f.cboPollType.Text = "Scale"
                                  typeOk.Add(f.btnOK.Enabled)
                              End Sub)
        Assert.Equal({"Question has not been filled in.", "No options have been listed for this question.", "Question has not been filled in.",
                      "Question has not been filled in.", "End value must be greater than the start value.", "Question has not been filled in."}, Ui.Messages)
        Assert.Equal({False, True}, typeOk)
    End Sub
End Class
