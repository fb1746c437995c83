Imports System.Collections.Specialized
Imports MultiLJ

''' <summary>The history list, editing and deleting entries; the edit's security and options.</summary>
Public Class HistoryTests
    Inherits ServerTest

    ''' <summary>
    ''' Logs in, opens history from the menu and fetches the list with default settings, so callers
    ''' start from a filled list.
    ''' </summary>
    Private Shared Function OpenHistory() As frmHistory
        Ui.Login("alice", "secret")
        Ui.Parent.mnuHistory.PerformClick()
        Dim history As frmHistory = Ui.Child(Of frmHistory)()
        history.btnGetList.PerformClick()
        Return history
    End Function

    ''' <summary>
    ''' Each line is the event time, two spaces, a bar, two spaces and the subject, as the
    ''' assertions expect.
    ''' </summary>
    Private Shared Function Lines(ByVal history As frmHistory) As String()
        Return history.lstEvents.Items.Cast(Of String)().ToArray()
    End Function

    ''' <summary>Opens the listed entry in frmPost through Edit.</summary>
    Private Shared Function Edit(ByVal history As frmHistory, ByVal index As Integer) As frmPost
        ' Edit acts on the selected line, so the index is set before the click.
        history.lstEvents.SelectedIndex = index
        history.btnEdit.PerformClick()
        Return Ui.Child(Of frmPost)()
    End Function

    <Fact>
    Public Sub ListBeforeDateEditAndDelete()
        Ui.Run(Sub()
                   Dim history As frmHistory = OpenHistory()
                   ' Entries are listed newest first.
                   Assert.Equal({"2026-12-01 18:00:00  |  Friends only", "2026-11-20 09:30:00  |  First post"}, Lines(history))
                   ' With the before-date box ticked, only entries earlier than the chosen date
                   ' are listed; unticking it and fetching again restores the full list for the
                   ' edit below.
                   history.chkBeforeDate.Checked = True
                   history.dtpBeforeDate.EditValue = New Date(2026, 11, 25)
                   history.btnGetList.PerformClick()
                   Assert.Equal({"2026-11-20 09:30:00  |  First post"}, Lines(history))
                   history.chkBeforeDate.Checked = False
                   history.btnGetList.PerformClick()

                   ' Index 0 is the friends-only entry, so the form opens in edit mode with that
                   ' entry's text and Friends security read back.
                   Dim post As frmPost = Edit(history, 0)
                   Assert.True(post.EditMode)
                   Assert.Equal("Only for friends.", post.txtPost.Text)
                   Assert.Equal("Friends", post.cboSecurity.Text)
                   post.txtSubject.Text = "Changed"
                   post.cboTags.Text = "r&d"
                   post.btnPost.PerformClick()
                   ' After saving, the line shows the new subject and the order of the list is
                   ' unchanged.
                   Assert.Equal({"2026-12-01 18:00:00  |  Changed", "2026-11-20 09:30:00  |  First post"}, Lines(history))
                   Dim entry As ListDictionary = PostTests.Newest()
                   ' The edit resends the security as usemask with mask 1, and the tag text comes
                   ' back with its ampersand unchanged.
                   Assert.Equal({"usemask", "1", "r&d"}, {entry("events_1_security"), entry("events_1_allowmask"), entry("prop:taglist")})

                   history.lstEvents.SelectedIndex = 1
                   ' Answering No leaves both entries; answering Yes then removes the selected
                   ' older one.
                   Ui.Reply = DialogResult.No
                   history.btnDelete.PerformClick()
                   Assert.Equal(2, history.lstEvents.Items.Count)
                   Ui.Reply = DialogResult.Yes
                   history.btnDelete.PerformClick()
                   Assert.Equal({"2026-12-01 18:00:00  |  Changed"}, Lines(history))
               End Sub)
        Assert.Equal("Are you sure you want to delete this post?", Ui.Messages.Last())
    End Sub

    <Fact>
    Public Sub CustomGroupMaskIsWrittenAndReadBack()
        Dim checkedOnEdit As New List(Of String())
        Ui.Run(Sub()
                   Ui.Login("alice", "secret")
                   ' Family is group 1 (mask 2), Work group 2 (mask 4).
                   For Each groups As String() In {New String() {"Family", "Work"}, New String() {"Family"}, New String() {"Work"}}
                       Ui.Parent.mnuNewPost.PerformClick()
                       Dim post As frmPost = Ui.Child(Of frmPost)()
                       post.txtPost.Text = String.Join("+", groups)
                       ' Index 3 is custom security, which enables the group list, so the three
                       ' posts carry masks 6, 2 and 4.
                       post.radSecurity.SelectedIndex = 3
                       For Each g As String In groups
                           post.lstGroups.Items(g).CheckState = CheckState.Checked
                       Next
                       post.btnPost.PerformClick()
                   Next
                   Ui.Parent.mnuHistory.PerformClick()
                   Dim history As frmHistory = Ui.Child(Of frmHistory)()
                   ' Fetching exactly the three newest entries puts the last post at index 0, so
                   ' walking from 2 down to 0 reads the posts back in the order they were written,
                   ' matching the expected list.
                   history.txtLast.EditValue = 3
                   history.btnGetList.PerformClick()
                   For i As Integer = 2 To 0 Step -1
                       Dim post As frmPost = Edit(history, i)
                       Assert.Equal("Custom", post.cboSecurity.Text)
                       checkedOnEdit.Add(post.lstGroups.CheckedItems.Cast(Of String)().ToArray())
                       ' Each edit form is closed without saving before the next one opens.
                       post.Close()
                   Next
               End Sub)
        Assert.Equal({New String() {"Family", "Work"}, New String() {"Family"}, New String() {"Work"}}, checkedOnEdit)
    End Sub

    <Fact>
    Public Sub EditSendsEveryOptionSoClearedOnesAreCleared()
        Dim entry As ListDictionary = Nothing
        Ui.Run(Sub()
                   Ui.Login("alice", "secret")
                   ' The entry is posted directly through MessagesClass with screening, adult
                   ' content, tags and all four options set, and the call has to report success.
                   Assert.True(MessagesClass.PostEvent("text", "s", "", "", "", "public", "", "No Screening", "explicit", True, True, True, True, "t1", "alice", False, Now))
                   Ui.Parent.mnuHistory.PerformClick()
                   Dim history As frmHistory = Ui.Child(Of frmHistory)()
                   history.btnGetList.PerformClick()
                   Dim post As frmPost = Edit(history, 0)
                   Assert.Equal({"No Screening", "explicit", "t1"}, {post.cboScreenReplies.Text, post.cboAdult.Text, post.cboTags.Text})
                   ' All four options read back checked, so the edit form loads them from the
                   ' entry.
                   Assert.True(post.cboOptions.Properties.Items.All(Function(o) o.CheckState = CheckState.Checked))
                   post.cboOptions.Properties.Items("Don't e-mail comments").CheckState = CheckState.Unchecked
                   post.cboOptions.Properties.Items("Screen comments").CheckState = CheckState.Unchecked
                   post.cboTags.Text = ""
                   post.btnPost.PerformClick()
                   entry = PostTests.Newest()
               End Sub)
        ' The two options left checked stay 1, while the two unchecked options and the cleared
        ' tags are gone from the props, and the screening reads N.
        Assert.Equal({"1", "1", Nothing, Nothing, Nothing, "N"},
                     {entry("prop:opt_nocomments"), entry("prop:opt_preformatted"), entry("prop:opt_noemail"), entry("prop:hasscreened"),
                      entry("prop:taglist"), entry("prop:opt_screening")})
    End Sub

    <Fact>
    Public Sub PostSentTwiceIsListedTwice()
        Ui.Run(Sub()
                   Dim history As frmHistory = OpenHistory()
                   For i As Integer = 1 To 2
                       ' Two posts with the same text and time give two identical list lines.
                       MessagesClass.PostEvent("Twice", "", "", "", "", "public", "", "", "<default>", False, False, False, False, "", "alice", False, New Date(2026, 12, 10, 8, 0, 0))
                   Next
                   history.btnGetList.PerformClick()
                   Assert.Equal({"2026-12-10 08:00:00  |  Twice", "2026-12-10 08:00:00  |  Twice"}, Lines(history).Take(2))
                   ' Deleting the second of the identical lines removes just one entry, so
                   ' identical lines still stand for separate entries.
                   history.lstEvents.SelectedIndex = 1
                   history.btnDelete.PerformClick()
                   Assert.Equal({"2026-12-10 08:00:00  |  Twice", "2026-12-01 18:00:00  |  Friends only"}, Lines(history).Take(2))
               End Sub)
    End Sub
End Class
