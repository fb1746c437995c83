Imports System.Collections.Specialized
Imports MultiLJ

''' <summary>Friend groups, their numbers, public flags and members.</summary>
Public Class GroupsTests
    Inherits ServerTest

    Private Shared Function OpenGroups() As frmFriendsGroups
        Ui.Parent.mnuFriendsGroups.PerformClick()
        Return Ui.Child(Of frmFriendsGroups)()
    End Function

    ''' <summary>
    ''' Reads each item's Value as text in display order. The expected orders put lower-case "close"
    ''' before "Family", so the group list sorts without regard to case.
    ''' </summary>
    Private Shared Function Names(ByVal list As DevExpress.XtraEditors.CheckedListBoxControl) As String()
        Return list.Items.Select(Function(i) CStr(i.Value)).ToArray()
    End Function

    ''' <summary>
    ''' Registers the reply for the next username prompt, which types the name and presses OK, so it
    ''' is called before the click that brings the prompt up.
    ''' </summary>
    Private Shared Sub NameDialog(ByVal name As String)
        Ui.Answer(Of frmUsername)(Sub(f)
                                      f.txtUsername.Text = name
                                      f.btnOk.PerformClick()
                                  End Sub)
    End Sub

    ''' <summary>The friend's group mask as the server holds it.</summary>
    Private Shared Function Mask(ByVal user As String) As String
        ' Walks friend_1 to friend_N of the server's friends list and returns the matching user's
        ' groupmask as text, or Nothing when the user is not listed; a missing friend_count
        ' becomes 0 through CInt, so the loop then does not run.
        Dim friends As ListDictionary = MessagesClass.GetFriendsForGroups()
        For i As Integer = 1 To CInt(friends("friend_count"))
            If friends(String.Format("friend_{0}_user", i)) = user Then Return friends(String.Format("friend_{0}_groupmask", i))
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' At the start Family is unchecked and Work checked, and a group item's check box is its
    ''' public flag.
    ''' </summary>
    <Fact>
    Public Sub AddRenamePublishFillAndDeleteGroup()
        Ui.Run(Sub()
                   Ui.Login("alice", "secret")
                   Dim groups As frmFriendsGroups = OpenGroups()
                   Assert.Equal({"Family", "Work"}, Names(groups.lstGroups))
                   Assert.Equal({"Unchecked", "Checked"}, groups.lstGroups.Items.Select(Function(i) i.CheckState.ToString()))
                   ' Family's members: bob checked.
                   Assert.Equal({"bob"}, groups.lstFriends.CheckedItems.Cast(Of String)())

                   ' With Family as group 1 and Work as group 2, the added group takes 30, the
                   ' highest free number, so the server keys below read frgrp_30.
                   NameDialog("close")
                   groups.btnAdd.PerformClick()
                   Assert.Equal({"close", "Family", "Work"}, Names(groups.lstGroups))
                   Assert.Equal("close", MessagesClass.GetFriendGroups()("frgrp_30_name"))

                   ' Index 0 is "close" in the sorted list; the rename keeps group number 30 while
                   ' the new name "near" sorts between the other two.
                   groups.lstGroups.SelectedIndex = 0
                   NameDialog("near")
                   groups.btnRename.PerformClick()
                   Assert.Equal({"Family", "near", "Work"}, Names(groups.lstGroups))

                   ' The user ticks near's public box and carol's membership.
                   groups.lstGroups.SelectedIndex = 1
                   ' Each tick reaches the server at once: the reads that follow find both changes
                   ' with no save step in between.
                   groups.lstGroups.SetItemCheckState(1, CheckState.Checked)
                   Dim carol As Integer = Array.IndexOf(Names(groups.lstFriends), "carol")
                   groups.lstFriends.SetItemCheckState(carol, CheckState.Checked)
                   Dim server As ListDictionary = MessagesClass.GetFriendGroups()
                   Assert.Equal({"near", "1"}, {server("frgrp_30_name"), server("frgrp_30_public")})
                   ' Carol's mask keeps bit 0 and gains bit 30 for the new group: 1 + 1073741824 =
                   ' 1073741825.
                   Assert.Equal((1UI + (1UI << 30)).ToString(), Mask("carol"))

                   ' Show-friends limits the list to the selected group's members, so only carol
                   ' remains; switching it off brings every friend back, so carol's index is
                   ' looked up again.
                   groups.btnShowFriends.Checked = True
                   Assert.Equal({"carol"}, Names(groups.lstFriends))
                   groups.btnShowFriends.Checked = False
                   groups.lstFriends.SetItemCheckState(Array.IndexOf(Names(groups.lstFriends), "carol"), CheckState.Unchecked)
                   ' Unticking carol clears bit 30, leaving only bit 0.
                   Assert.Equal("1", Mask("carol"))

                   ' Deletes the selected group, near, once the confirmation is answered; the
                   ' removed name then reads as Nothing from the ListDictionary.
                   groups.btnDelete.PerformClick()
                   Assert.Equal({"Family", "Work"}, Names(groups.lstGroups))
                   Assert.Null(MessagesClass.GetFriendGroups()("frgrp_30_name"))
               End Sub)
        Assert.Equal("Are you sure you want to delete the near friend group?", Ui.Messages.Last())
    End Sub

    <Fact>
    Public Sub NewGroupTakesHighestFreeNumber()
        Ui.Run(Sub()
                   Ui.Login("alice", "secret")
                   ' Groups 5, 29 and 30 are added on the server before the form opens, so with 1
                   ' and 2 also taken, the highest free number is 28.
                   For Each n As UInteger In {5UI, 29UI, 30UI}
                       MessagesClass.EditFriendGroups("add", n, "g" & n, "", 0UI, CheckState.Unchecked)
                   Next
                   Dim groups As frmFriendsGroups = OpenGroups()
                   NameDialog("fresh")
                   groups.btnAdd.PerformClick()
                   ' The second add reuses the name "fresh" and is refused with the message
                   ' checked last.
                   NameDialog("fresh")
                   groups.btnAdd.PerformClick()
               End Sub)
        Dim server As ListDictionary = Nothing
        Ui.Run(Sub() server = MessagesClass.GetFriendGroups())
        Assert.Equal("fresh", server("frgrp_28_name"))
        Assert.Equal("fresh already exists as a group name. Try another name.", Ui.Messages.Last())
    End Sub

    <Fact>
    Public Sub OneGroupFailedRenameAndLastGroupDeleted()
        Ui.Run(Sub()
                   Ui.Login("alice", "secret")
                   ' Deleting group 2 on the server first leaves Family as the only group.
                   MessagesClass.EditFriendGroups("delete", 2UI, "", "", 0UI, CheckState.Unchecked)
                   Dim groups As frmFriendsGroups = OpenGroups()
                   ' The only group's members are listed at once.
                   Assert.Equal({"bob"}, groups.lstFriends.CheckedItems.Cast(Of String)())

                   ' A rename the server never gets leaves the group as it was.
                   Dim url As String = MultiLJ.My.MySettings.Default.FlatInterfaceUrl
                   ' The URL is changed only around the rename click and put back at once, so the
                   ' later steps reach the server again.
                   MultiLJ.My.MySettings.Default("FlatInterfaceUrl") = "http://127.0.0.1:1/"
                   NameDialog("Kin")
                   groups.btnRename.PerformClick()
                   MultiLJ.My.MySettings.Default("FlatInterfaceUrl") = url
                   Assert.Equal({"Family"}, Names(groups.lstGroups))
                   groups.btnShowFriends.Checked = True
                   Assert.Equal({"bob"}, Names(groups.lstFriends))

                   groups.btnDelete.PerformClick()
                   Assert.Empty(groups.lstGroups.Items)
                   Assert.Empty(groups.lstFriends.Items)
                   ' With no group left to select, rename and delete show no prompt or message, so
                   ' the count of shown messages stays the same.
                   Dim shown As Integer = Ui.Messages.Count
                   groups.btnRename.PerformClick()
                   groups.btnDelete.PerformClick()
                   Assert.Equal(shown, Ui.Messages.Count)
               End Sub)
    End Sub
End Class
