Imports System.Drawing
Imports MultiLJ

''' <summary>The friends grid, its dialogs and the friends-page check.</summary>
Public Class FriendsTests
    Inherits ServerTest

    ''' <summary>
    ''' Ui.Row gives Nothing for an unknown user, as the unknown-user test shows, so this throws
    ''' rather than returning an empty array and suits only rows that exist.
    ''' </summary>
    Private Shared Function Cells(ByVal user As String) As String()
        Return Ui.Row(user).Cells.Cast(Of DataGridViewCell)().Select(Function(c) CStr(c.Value)).ToArray()
    End Function

    <Fact>
    Public Sub GridHoldsFriendsAndFriendOfInColumnOrderAndRefreshReloadsIt()
        Ui.Run(Sub()
                   Ui.Login("alice", "secret")
                   ' Friend, FriendOf, Birthday, Username, Name, Type, Bg, Fg, Access
                   Assert.Equal({"*", "*", "1975-09-01", "bob", "Bob Builder", "", "#FFFFCC", "#000066", ""}, Cells("bob"))
                   Assert.Equal({"*", "", "", "techcomm", "Tech Community", "community", "#EEEEFF", "#330000", "*"}, Cells("techcomm"))
                   Assert.Equal({"", "*", "", "dave", "Dave Reader", "", "#FFFFFF", "#006600", ""}, Cells("dave"))
                   ' Clearing the rows first makes the count below prove that Refresh reloaded the
                   ' list rather than leaving the old rows in place.
                   Ui.Parent.grdFriends.Rows.Clear()
                   Ui.Parent.mnuRefresh.PerformClick()
                   ' Four rows: bob, techcomm and dave checked above, plus carol, whom the delete
                   ' test removes.
                   Assert.Equal(4, Ui.Parent.grdFriends.RowCount)
               End Sub)
    End Sub

    <Fact>
    Public Sub AddFriendWithColours()
        Ui.Run(Sub()
                   Ui.Login("alice", "secret")
                   Ui.Answer(Of frmAddUser)(Sub(f)
                                                f.txtUsername.Text = "dave"
                                                f.txtBgColor.EditValue = Color.Red
                                                f.btnAdd.PerformClick()
                                            End Sub)
                   Ui.Parent.mnuAdd.PerformClick()
                   ' The foreground was not set, so it keeps the ColorEdit default of black, shown
                   ' as #000000 beside the red background.
                   Assert.Equal({"*", "*", "", "dave", "Dave Reader", "", "#FF0000", "#000000", ""}, Cells("dave"))
               End Sub)
        Assert.Contains("dave was added successfully.", Ui.Messages)
    End Sub

    <Fact>
    Public Sub AddingUnknownUserShowsServersError()
        Ui.Run(Sub()
                   Ui.Login("alice", "secret")
                   Ui.Answer(Of frmAddUser)(Sub(f)
                                                f.txtUsername.Text = "nosuch"
                                                f.btnAdd.PerformClick()
                                            End Sub)
                   Ui.Parent.mnuAdd.PerformClick()
                   Assert.Null(Ui.Row("nosuch"))
               End Sub)
        ' Skip(1) leaves out the first message of the run, which this test does not check; the two
        ' left are the server's error and then the failure notice.
        Assert.Equal({"Invalid user: nosuch", "nosuch was not added."}, Ui.Messages.Skip(1))
    End Sub

    <Fact>
    Public Sub EditColoursStartsFromSelectedRow()
        Dim shownUser As String = Nothing
        Dim shownBg As Color
        Ui.Run(Sub()
                   Ui.Login("alice", "secret")
                   Ui.Row("bob").Selected = True
                   Ui.Answer(Of frmEditUser)(Sub(f)
                                                 shownUser = f.txtUsername.Text
                                                 shownBg = CType(f.txtBgColor.EditValue, Color)
                                                 f.txtFgColor.EditValue = Color.Blue
                                                 f.btnEdit.PerformClick()
                                             End Sub)
                   Ui.Parent.mnuEditColors.PerformClick()
                   ' Skip(6).Take(2) picks the Bg and Fg columns, indexes 6 and 7 in the column
                   ' order listed in the first test, so bob's background stays as it was and only
                   ' the foreground turns blue.
                   Assert.Equal({"#FFFFCC", "#0000FF"}, Cells("bob").Skip(6).Take(2))
               End Sub)
        Assert.Equal("bob", shownUser)
        ' Compared through ToArgb because Color.Equals also weighs a colour's name and
        ' known-colour state, not just its channels.
        Assert.Equal(Color.FromArgb(&HFF, &HFF, &HCC).ToArgb(), shownBg.ToArgb())
        Assert.Contains("bob's colors were changed successfully.", Ui.Messages)
    End Sub

    <Fact>
    Public Sub DeleteAsksThenRemovesSelectedFriend()
        Ui.Run(Sub()
                   Ui.Login("alice", "secret")
                   Ui.Row("carol").Selected = True
                   ' Reply answers the confirmation box: No must leave carol in the grid, and only
                   ' the second attempt, answered Yes, removes her.
                   Ui.Reply = DialogResult.No
                   Ui.Parent.mnuDelete.PerformClick()
                   Assert.NotNull(Ui.Row("carol"))
                   Ui.Reply = DialogResult.Yes
                   Ui.Parent.mnuDelete.PerformClick()
                   Assert.Null(Ui.Row("carol"))
                   Assert.Equal(3, Ui.Parent.grdFriends.RowCount)
               End Sub)
        Assert.Equal("Are you sure you want to delete carol from your friends?", Ui.Messages.Last())
    End Sub

    <Fact>
    Public Sub CheckFriendsKeepsLastUpdateAndNoticesNewFriendEntry()
        Ui.Run(Sub()
                   ' LastUpdate and the notice are emptied first so the waits below can tell when
                   ' the friends check has run.
                   Ui.Parent.LastUpdate = ""
                   Ui.Parent.sspNotice.Text = ""
                   Ui.Login("alice", "secret")
                   ' A short interval makes the check fire quickly, and the assertion after the
                   ' first check shows it is put back to 1000.
                   Ui.Parent.tmrCheckFriends.Interval = 50
                   Assert.True(Ui.WaitFor(Function() Ui.Parent.LastUpdate <> ""))
                   Assert.Equal("2026-12-02 10:00:00", Ui.Parent.LastUpdate)
                   Assert.Equal(1000, Ui.Parent.tmrCheckFriends.Interval)
                   Assert.Equal("", Ui.Parent.sspNotice.Text)
                   ' bob, a friend, posts.
                   Ui.Parent.Username = "bob"
                   Ui.Parent.Password = "bobpass"
                   ' The entry is posted as bob because the credentials were switched just above,
                   ' and they go back to alice before the wait so that the check runs as alice and
                   ' sees her friend's new entry.
                   Assert.True(MessagesClass.PostEvent("news", "", "", "", "", "public", "", "", "<default>", False, False, False, False, "", "bob", False, New Date(2026, 12, 14, 8, 0, 0)))
                   Ui.Parent.Username = "alice"
                   Ui.Parent.Password = "secret"
                   Assert.True(Ui.WaitFor(Function() Ui.Parent.sspNotice.Text <> ""))
                   Assert.Equal("2026-12-14 08:00:00", Ui.Parent.LastUpdate)
                   Assert.Contains("new entries", Ui.Parent.sspNotice.Text)
               End Sub)
    End Sub
End Class
