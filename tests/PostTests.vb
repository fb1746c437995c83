Imports System.Collections.Specialized
Imports System.Reflection
Imports MultiLJ

''' <summary>A new post, the formatting tools and the poll builder.</summary>
Public Class PostTests
    Inherits ServerTest

    ''' <summary>Opens a new post from the main window's menu.</summary>
    Private Shared Function NewPost() As frmPost
        ' Logs in first, so the form opens with the account's moods, pictures, groups and journals
        ' already loaded.
        Ui.Login("alice", "secret")
        Ui.Parent.mnuNewPost.PerformClick()
        Return Ui.Child(Of frmPost)()
    End Function

    ''' <summary>The last entry posted to the logged-in journal as the server holds it, with its props.</summary>
    Friend Shared Function Newest() As ListDictionary
        ' Takes the highest itemid among the listed entries, so the entry posted last is found
        ' whatever event time it carries, and then fetches that one entry. With no entries listed,
        ' Max over an empty range throws InvalidOperationException.
        Dim list As ListDictionary = MessagesClass.GetEventsList("50", False, Now)
        Dim last As Integer = Enumerable.Range(1, CInt(list("events_count"))).Max(Function(i) CInt(list(String.Format("events_{0}_itemid", i))))
        Dim one As ListDictionary = MessagesClass.GetEventsSingle(last.ToString())
        ' Copies the numbered props into named keys: if prop_1_name is taglist and prop_1_value is
        ' t1, the entry gains prop:taglist = t1. Props the entry lacks read as Nothing.
        For i As Integer = 1 To CInt(one("prop_count"))
            one("prop:" & one(String.Format("prop_{0}_name", i))) = one(String.Format("prop_{0}_value", i))
        Next
        Return one
    End Function

    <Fact>
    Public Sub NewPostSendsEveryField()
        Dim entry As ListDictionary = Nothing
        Dim shown As Date
        Ui.Run(Sub()
                   Dim post As frmPost = NewPost()
                   ' The journal box offers the user's own journal and the community.
                   Assert.Equal({"alice", "techcomm"}, post.cboJournal.Items.Cast(Of Object)())
                   post.txtSubject.Text = "Hello there"
                   post.txtPost.Text = "Body & more"
                   post.cboMood.Text = "tired"
                   post.cboUserPics.Text = "thinking"
                   ' Choosing a keyword shows the same image object that was loaded at login.
                   Assert.Same(Ui.Parent.UserPics("thinking"), post.imgUserPics.Image)
                   ' Index 3, custom security, is what enables the group list.
                   post.radSecurity.SelectedIndex = 3
                   Assert.True(post.lstGroups.Enabled)
                   post.lstGroups.Items("Work").CheckState = CheckState.Checked
                   post.cboScreenReplies.Text = "Screen All"
                   post.cboAdult.Text = "concepts"
                   post.cboOptions.Properties.Items("Comments disabled").CheckState = CheckState.Checked
                   post.cboTags.Text = "c++, r&d"
                   ' Backdated with the date the box shows, left as it is.
                   post.chkBackdate.Checked = True
                   ' The value shown in the backdate box is kept before posting, so the event time
                   ' can be compared to the minute.
                   shown = post.dtpBackdate.Value
                   post.btnPost.PerformClick()
                   ' A successful post closes and disposes the form.
                   Assert.True(post.IsDisposed)
                   entry = Newest()
               End Sub)
        ' Subject and body come back form-encoded, with a space as + and & as %26, while prop
        ' values such as the tag list are compared as typed.
        Assert.Equal("Hello+there", entry("events_1_subject"))
        Assert.Equal("Body+%26+more", entry("events_1_event"))
        ' Hours and minutes match the shown value, and the seconds come back as 00.
        Assert.Equal(shown.ToString("yyyy-MM-dd HH:mm:00"), entry("events_1_eventtime"))
        ' Custom security: the Work group is group 2, so bit 2.
        Assert.Equal("usemask", entry("events_1_security"))
        Assert.Equal("4", entry("events_1_allowmask"))
        ' Mood id 2 is the one loaded at login for tired; Screen All is sent as A, and disabled
        ' comments and backdating are each sent as 1.
        Assert.Equal({"tired", "2", "thinking", "A", "concepts", "1", "c++, r&d", "1"},
                     {entry("prop:current_mood"), entry("prop:current_moodid"), entry("prop:picture_keyword"), entry("prop:opt_screening"),
                      entry("prop:adult_content"), entry("prop:opt_nocomments"), entry("prop:taglist"), entry("prop:opt_backdated")})
        Assert.Null(entry("prop:hasscreened"))
    End Sub

    <Fact>
    Public Sub FriendsAndPrivateLevelsAndCommunityJournal()
        Ui.Run(Sub()
                   Dim post As frmPost = NewPost()
                   post.txtPost.Text = "for friends"
                   ' Index 2 is friends-only security, sent as usemask with mask 1, which is bit 0
                   ' alone.
                   post.radSecurity.SelectedIndex = 2
                   Assert.Equal("Friends", post.cboSecurity.Text)
                   post.btnPost.PerformClick()
                   Dim entry As ListDictionary = Newest()
                   Assert.Equal({"usemask", "1"}, {entry("events_1_security"), entry("events_1_allowmask")})

                   Ui.Parent.mnuNewPost.PerformClick()
                   post = Ui.Child(Of frmPost)()
                   post.txtPost.Text = "private"
                   post.radSecurity.SelectedIndex = 1
                   post.btnPost.PerformClick()
                   Assert.Equal("private", Newest()("events_1_security"))

                   Ui.Parent.mnuNewPost.PerformClick()
                   post = Ui.Child(Of frmPost)()
                   post.txtPost.Text = "to the community"
                   post.cboJournal.Text = "techcomm"
                   post.btnPost.PerformClick()
                   ' Posting to the community succeeds, as the disposed form shows.
                   Assert.True(post.IsDisposed)
                   ' A journal without access is refused with the server's message.
                   Assert.False(MessagesClass.PostEvent("x", "", "", "", "", "public", "", "", "<default>", False, False, False, False, "", "bob", False, Now))
               End Sub)
        Assert.Equal("You do not have access to post to bob", Ui.Messages.Last())
    End Sub

    Private Shared Sub Key(ByVal post As frmPost, ByVal keys As Keys)
        ' Calls the form's non-public ProcessCmdKey by reflection, with an empty message and the
        ' given keys, so shortcuts run without real keyboard input; its return value is ignored.
        Dim msg As New Message
        GetType(frmPost).GetMethod("ProcessCmdKey", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(post, New Object() {msg, keys})
    End Sub

    <Fact>
    Public Sub FormattingToolsAndShortcuts()
        Dim results As New List(Of String)
        Dim linkChecks As New List(Of String)
        Ui.Run(Sub()
                   Dim post As frmPost = NewPost()
                   Dim box As DevExpress.XtraEditors.MemoEdit = post.txtPost
                   box.Focus()
                   ' Every tool below runs only after the editor reports that it holds focus.
                   Assert.True(Ui.WaitFor(Function() box.EditorContainsFocus))
                   ' apply empties the box, runs one tool and records the text, so each entry of
                   ' results shows one tool on its own.
                   Dim apply = Sub(action As Action)
                                   box.Text = ""
                                   action()
                                   results.Add(box.Text)
                               End Sub
                   apply(Sub()
                             ' With the whole word selected, bold wraps it in tags.
                             box.Text = "word"
                             box.SelectAll()
                             post.btnBold.PerformClick()
                         End Sub)
                   apply(Sub()
                             Key(post, Keys.I Or Keys.Control)
                             Assert.Equal(3, box.SelectionStart)
                         End Sub)
                   apply(Sub() Key(post, Keys.U Or Keys.Control))
                   apply(Sub() Key(post, Keys.S Or Keys.Control))
                   ' The first entries of the user and community drop-downs insert bob and
                   ' techcomm.
                   apply(Sub() post.sbtUsers.DropDownItems(0).PerformClick())
                   apply(Sub() post.sbtCommunities.DropDownItems(0).PerformClick())
                   apply(Sub()
                             Ui.Answer(Of frmUsername)(Sub(f)
                                                           f.txtUsername.Text = "zed"
                                                           f.btnOk.PerformClick()
                                                       End Sub)
                             ' Ctrl+Alt+U and Ctrl+Alt+C ask for a name through frmUsername and
                             ' insert it as a user or community tag.
                             Key(post, Keys.U Or Keys.Control Or Keys.Alt)
                         End Sub)
                   apply(Sub()
                             Ui.Answer(Of frmUsername)(Sub(f)
                                                           f.txtUsername.Text = "club"
                                                           f.btnOk.PerformClick()
                                                       End Sub)
                             Key(post, Keys.C Or Keys.Control Or Keys.Alt)
                         End Sub)
                   ' Ctrl+K inserts an opening and a closing cut, while the Cut Text menu item
                   ' inserts a single cut tag with an empty text attribute.
                   apply(Sub() Key(post, Keys.K Or Keys.Control))
                   apply(Sub() post.mnuCutText.PerformClick())
                   apply(Sub()
                             ' The address field's starting text is recorded. OK is then pressed
                             ' three times: with address and text empty it warns, with only the
                             ' address it warns about the link text, and with text and title
                             ' filled it inserts the link.
                             Ui.Answer(Of frmLinks)(Sub(f)
                                                        linkChecks.Add(f.txtAddress.Text)
                                                        f.txtAddress.Text = ""
                                                        f.btnOk.PerformClick()
                                                        f.txtAddress.Text = "http://x.org/"
                                                        f.btnOk.PerformClick()
                                                        f.txtText.Text = "X"
                                                        f.txtTitle.Text = "t"
                                                        f.btnOk.PerformClick()
                                                    End Sub)
                             ' Ctrl+M opens the link dialog; the inserted link carries the title
                             ' and a target that opens a new window.
                             Key(post, Keys.M Or Keys.Control)
                         End Sub)
               End Sub)
        Assert.Equal({"<b>word</b>", "<i></i>", "<u></u>", "<s></s>", "<lj user=""bob"">", "<lj comm=""techcomm"">",
                      "<lj user=""zed"">", "<lj comm=""club"">", "<lj-cut></lj-cut>", "<lj-cut text="""">",
                      "<a href=""http://x.org/"" title=""t"" target=""_blank"">X</a>"}, results)
        Assert.Equal("http://", linkChecks.Single())
        ' Skip(1) passes over the message shown at login; the two link warnings follow in the
        ' order the incomplete OKs were pressed.
        Assert.Equal({"Neither the Address nor the Link Text have anything filled in - try again...",
                      "The Link Text is not filled in - try again..."}, Ui.Messages.Skip(1))
    End Sub

    ''' <summary>
    ''' Answers the type prompt with the given type, then fills the question form of type T, then
    ''' clicks Add; the replies are registered in the order the dialogs appear.
    ''' </summary>
    Private Shared Sub AddQuestion(Of T As Form)(ByVal poll As frmPoll, ByVal type As String, ByVal fill As Action(Of T))
        Ui.Answer(Of frmPollType)(Sub(f)
                                      f.cboPollType.Text = type
                                      f.btnOK.PerformClick()
                                  End Sub)
        Ui.Answer(fill)
        poll.btnAdd.PerformClick()
    End Sub

    ''' <summary>
    ''' Registers the option text for the next option prompt, then clicks Add on the options form.
    ''' </summary>
    Private Shared Sub AddOption(ByVal options As frmPollOptions, ByVal text As String)
        Ui.Answer(Of frmPollOption)(Sub(o)
                                        o.txtOption.Text = text
                                        o.btnOk.PerformClick()
                                    End Sub)
        options.btnAdd.PerformClick()
    End Sub

    <Fact>
    Public Sub PollBuilderMakesMarkupThatPostInserts()
        Dim questions As New List(Of String)
        Ui.Run(Sub()
                   Dim post As frmPost = NewPost()
                   post.txtPost.Focus()
                   Assert.True(Ui.WaitFor(Function() post.txtPost.EditorContainsFocus))
                   ' The whole build runs as the reply to the poll dialog, which post.btnPoll
                   ' opens below.
                   Ui.Answer(Of frmPoll)(
                       Sub(p)
                           ' OK is pressed while who may vote is missing, then who may view, then
                           ' any question; each press shows one of the three messages checked at
                           ' the end.
                           p.btnOk.PerformClick()
                           p.cboVote.Text = "Friends"
                           p.btnOk.PerformClick()
                           p.cboView.Text = "Just Me"
                           p.btnOk.PerformClick()
                           p.txtName.Text = "Bob's vote"
                           ' Each choice question is named by the first five letters of its type,
                           ' such as Radio from Radio Buttons, and gets the options Yes and No.
                           For Each type As String In {"Radio Buttons", "Check Boxes", "Dropdown Box"}
                               AddQuestion(Of frmPollOptions)(p, type, Sub(o)
                                                        o.txtQuestion.Text = type.Substring(0, 5)
                                                        AddOption(o, "Yes")
                                                        AddOption(o, "No")
                                                        o.btnOk.PerformClick()
                                                    End Sub)
                           Next
                           AddQuestion(Of frmPollText)(p, "Text Entry", Sub(t)
                                                            t.txtQuestion.Text = "Why"
                                                            t.btnOk.PerformClick()
                                                        End Sub)
                           AddQuestion(Of frmPollScale)(p, "Scale", Sub(s)
                                                       s.txtQuestion.Text = "Rate"
                                                       ' Only the end of the scale is set; the markup shows
                                                       ' a start of 1 and a step of 1.
                                                       s.spnEnd.Value = 5
                                                       s.btnOK.PerformClick()
                                                   End Sub)
                           ' Edit the first question: one more option.
                           p.grdQuestions.Rows(0).Selected = True
                           ' Editing the selected first question reopens its options form holding
                           ' Yes and No, and Maybe is appended.
                           Ui.Answer(Of frmPollOptions)(Sub(o)
                                                            AddOption(o, "Maybe")
                                                            o.btnOk.PerformClick()
                                                        End Sub)
                           p.btnEdit.PerformClick()
                           ' Move the scale up above the text entry, then the dropdown down below it, then delete the checks.
                           p.grdQuestions.Rows(4).Selected = True
                           p.btnUp.PerformClick()
                           p.grdQuestions.Rows(2).Selected = True
                           p.btnDown.PerformClick()
                           p.grdQuestions.Rows(1).Selected = True
                           p.btnDelete.PerformClick()
                           For Each r As DataGridViewRow In p.grdQuestions.Rows
                               questions.Add(CStr(r.Cells("colQuestion").Value))
                           Next
                           p.btnOk.PerformClick()
                       End Sub)
                   post.btnPoll.PerformClick()
                   ' Attributes are single-quoted, so the apostrophe in the name is written as
                   ' &#39;. Just Me becomes whoview none, and the text question gets size 30 and
                   ' maxlength 50.
                   Assert.Equal("<lj-poll name='Bob&#39;s vote' whovote='friends' whoview='none'>" &
                                "<lj-pq type='radio'>Radio<lj-pi>Yes</lj-pi><lj-pi>No</lj-pi><lj-pi>Maybe</lj-pi></lj-pq>" &
                                "<lj-pq type='scale' from='1' to='5' by='1'>Rate</lj-pq>" &
                                "<lj-pq type='drop'>Dropd<lj-pi>Yes</lj-pi><lj-pi>No</lj-pi></lj-pq>" &
                                "<lj-pq type='text' size='30' maxlength='50'>Why</lj-pq></lj-poll>", post.txtPost.Text)
               End Sub)
        Assert.Equal({"Radio", "Rate", "Dropd", "Why"}, questions)
        Assert.Equal({"Please select either ""All"" or ""Friends"" for who may vote in this poll.",
                      "Please select ""All"", ""Friends"", or ""Just Me"" for who may view text results and voters in this poll.",
                      "Please create at least one question for this poll."}, Ui.Messages.Skip(1))
    End Sub
End Class
