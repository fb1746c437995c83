' Lets the user manage named friend groups and each friend's membership in them, keeping two local
' caches in step with a server reached through MessagesClass. Groups maps a group name to an array
' of its ID and a member mask of 2^ID + 1, and Friends maps a user name to that user's group mask.
' Load fills Friends once, then UpdateFriendsGroups rebuilds Groups and the group list from the
' server. Add, rename and delete edit the cache, call EditFriendGroups, and then reload or roll
' back depending on the reply. UpdateFriendsList shows the friends of the selected group, and
' checking a friend flips that group's bit in the friend's mask.
Imports DevExpress.XtraEditors

Public Class frmFriendsGroups
    ''' <summary>
    ''' Keyed by group name; each value is Object() {ID as UInt32, 2^ID + 1 as UInt32}.
    ''' UpdateFriendsGroups clears and refills it, so entries made by the buttons last only until
    ''' the next reload.
    ''' </summary>
    Private _groups As New Collections.Specialized.ListDictionary
    Public Property Groups() As Collections.Specialized.ListDictionary
        Get
            Return _groups
        End Get
        Set(ByVal value As Collections.Specialized.ListDictionary)
            _groups = value
        End Set
    End Property
    ''' <summary>
    ''' Keyed by user name; each value starts as 1UI and is then replaced by the server's mask, and
    ''' a successful membership change stores the new mask as a string. Readers convert the value
    ''' with CType to String and parse it as UInt32.
    ''' </summary>
    Private _friends As New Collections.Specialized.ListDictionary
    Public Property Friends() As Collections.Specialized.ListDictionary
        Get
            Return _friends
        End Get
        Set(ByVal value As Collections.Specialized.ListDictionary)
            _friends = value
        End Set
    End Property

    ''' <summary>
    ''' Copies the friend_N_user and friend_N_groupmask fields, with N running from 1 to
    ''' friend_count. The group refresh at the end runs even when the friend request failed, and in
    ''' that case Friends stays empty.
    ''' </summary>
    Private Sub frmFriendsGroups_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Maps each 1-based index to its user name so the second loop can find the same key again.
        Dim userByIndex As New Collections.Specialized.ListDictionary

        Dim result As Collections.Specialized.ListDictionary = MessagesClass.GetFriendsForGroups

        If result.Item("success") <> "OK" Then
            If result.Item("errmsg") <> "" Then
                MsgBox(result.Item("errmsg"))
            Else
                MsgBox("Server Error: try again later." & vbCrLf & _
                    "(tried getting Friends List for Groups...)")
            End If

        Else
            Dim i As Integer
            For i = 1 To CInt(result.Item("friend_count"))
                userByIndex.Add(i, result.Item(String.Format("friend_{0}_user", i)))
                ' Each user first gets a mask of 1. ListDictionary.Add throws ArgumentException if
                ' the server lists the same user twice.
                Friends.Add(result.Item(String.Format("friend_{0}_user", i)), 1UI)
            Next

            For i = 1 To CInt(result.Item("friend_count"))
                ' Overwrites the placeholder with the server's mask for the same index.
                Friends.Item(userByIndex.Item(i)) = result.Item(String.Format("friend_{0}_groupmask", i))
            Next
        End If

        'Update the form with the Friends Groups from the server
        UpdateFriendsGroups()
    End Sub

    ''' <summary>
    ''' Creates a group under the highest free ID up to 30 and then asks the server to add it. If
    ''' the server refuses, the local entry is dropped.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim gIDNum As UInt32
        Dim AddedToServer As Boolean = False

        Using groupnameform As New frmUsername
            ' The limit check runs before the dialog opens, so at 30 groups no name is asked for.
            If Groups.Count = 30 Then
                MsgBox("You have thirty friends groups, which is the limit. You need to delete one if you really want " & _
                       "to add a new one.")
                Exit Sub    'user is at max (30) number now - can't add any more groups.
            End If
            groupnameform.Text = "New Friend Group"
            If groupnameform.ShowDialog = Windows.Forms.DialogResult.OK Then
                'Figure out group ID
                'First, make a single-dimension array with the group number of each group
                Dim allgroupnums As Array
                allgroupnums = Array.CreateInstance(GetType(UInt32), Groups.Count)
                Dim groupValues As Collections.ICollection = Groups.Values
                Dim i As Integer
                ' Collects the ID, which is element 0 of each group's array.
                For i = 0 To allgroupnums.Length - 1
                    allgroupnums.SetValue(groupValues(i)(0), i)
                Next
                'Sort these numbers and find the highest number up to 30 that is not in the list
                Array.Sort(allgroupnums)
                ' Walks the sorted IDs from the top, starting with 30 and stepping down while the
                ' candidate equals the current ID. Example: IDs {1, 2, 30} give 30 = 30, so the
                ' candidate drops to 29, then 29 > 2 ends the loop and 29 is used. With no groups
                ' the loop does not run and 30 is used.
                gIDNum = 30
                Dim j As Integer
                For j = allgroupnums.Length - 1 To 0 Step -1
                    If gIDNum > allgroupnums(j) Then
                        Exit For    'we found our gIDNum
                    ElseIf gIDNum < allgroupnums(j) Then
                        gIDNum = allgroupnums(j)
                        Exit For
                    End If
                    gIDNum = gIDNum - 1
                Next

                'Add the group to the Groups Listdictionary:
                Try
                    ' The mask element is 2^ID + 1, for example 536870913 for ID 29. Add throws
                    ' ArgumentException for a name already in Groups, which leaves AddedToServer
                    ' False so nothing is sent to the server.
                    Groups.Add(groupnameform.txtUsername.Text, New Object() {gIDNum, CUInt(Math.Pow(2, gIDNum) + 1)})
                    AddedToServer = True
                Catch argEx As ArgumentException
                    MsgBox(String.Format("{0} already exists as a group name. Try another name.", groupnameform.txtUsername.Text))
                End Try

                'OK, we've added the group to our Groups Listdictionary, now let's add it to the server with an EditFriendGroups
                'with an action of add:
                If AddedToServer Then
                    ' The local add comes first, so a duplicate name is caught before any server
                    ' call.
                    Dim ret As Collections.Specialized.ListDictionary = MessagesClass.EditFriendGroups("add", gIDNum, groupnameform.txtUsername.Text, _
                                                                                                       "", 0UI, CheckState.Unchecked)
                    If ret.Item("success") <> "OK" Then
                        ' Undoes the local add so the cache again matches the server.
                        Groups.Remove(groupnameform.txtUsername.Text)
                        If ret.Item("errmsg") <> "" Then
                            MsgBox(ret.Item("errmsg"))
                        Else
                            MsgBox("Server Error: try again later." & vbCrLf & _
                                "(tried adding a Friends Groups...)")
                        End If
                    Else
                        'Update form
                        UpdateFriendsGroups()
                    End If
                End If
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Renames the selected group but keeps its ID and mask array. The cache is updated first, and
    ''' the old name is restored if the server rejects the change.
    ''' </summary>
    Private Sub btnRename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRename.Click
        If lstGroups.SelectedIndex < 0 Then Exit Sub
        Using groupnameform As New frmUsername
            'Getting old group info:
            Dim gName As String
            gName = CType(lstGroups.Items.Item(lstGroups.SelectedIndex).Value, String)
            ' The ID is read before the dialog opens, so it can still be sent after the name
            ' changes.
            Dim gID As UInt32 = CType(Groups.Item(gName)(0), UInt32)

            'Start the form creation of a new group name, but then we have to:
            'Remove the old group name:
            'Add the new group name, using the old group number, in _groups property
            'Run EditFriendGroups command with a RENAME option.
            Dim renamed As Boolean = False
            groupnameform.Text = "Rename Friend Group"
            groupnameform.txtUsername.Text = gName
            If groupnameform.ShowDialog = Windows.Forms.DialogResult.OK Then
                'Remove the old group name... and add the new group name, under the old ID.
                Try
                    ' Add comes before Remove, so a failed Add leaves the old entry in place.
                    ' Submitting the unchanged name also fails here, because that key already
                    ' exists.
                    Groups.Add(groupnameform.txtUsername.Text, Groups.Item(gName))
                    Groups.Remove(gName)
                    renamed = True
                Catch argEx As ArgumentException
                    MsgBox(String.Format("{0} already exists as a group name. Try another name.", groupnameform.txtUsername.Text))
                End Try

                If renamed Then
                    Dim ret As Collections.Specialized.ListDictionary = MessagesClass.EditFriendGroups("rename", gID, groupnameform.txtUsername.Text, _
                                                                                                       "", 0UI, CheckState.Unchecked)
                    If ret.Item("success") <> "OK" Then
                        ' The server kept the old name, so the cache takes it back.
                        Groups.Add(gName, Groups.Item(groupnameform.txtUsername.Text))
                        Groups.Remove(groupnameform.txtUsername.Text)
                        If ret.Item("errmsg") <> "" Then
                            MsgBox(ret.Item("errmsg"))
                        Else
                            MsgBox("Server Error: try again later." & vbCrLf & _
                                "(tried renaming a Friends Groups...)")
                        End If
                    Else
                        'Update form
                        UpdateFriendsGroups()
                    End If
                End If
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Deletes the selected group on the server after a yes/no prompt. Groups is not edited
    ''' directly; on success UpdateFriendsGroups rebuilds it.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If lstGroups.SelectedIndex < 0 Then Exit Sub
        Dim gName As String
        gName = CType(lstGroups.Items.Item(lstGroups.SelectedIndex).Value, String)
        If MsgBox(String.Format("Are you sure you want to delete the {0} friend group?", gName), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' Sends only the group ID from element 0; the name, friend and mask arguments are left
            ' empty.
            Dim ret As Collections.Specialized.ListDictionary = MessagesClass.EditFriendGroups("delete", Groups.Item(gName)(0), "", _
                                                                                               "", 0UI, CheckState.Unchecked)
            If ret.Item("success") <> "OK" Then
                If ret.Item("errmsg") <> "" Then
                    MsgBox(ret.Item("errmsg"))
                Else
                    MsgBox("Server Error: try again later." & vbCrLf & _
                        "(tried deleting a Friends Groups...)")
                End If
            Else
                'Update form
                UpdateFriendsGroups()
                'if there's at least one group still there, update the friends (always redraw friends list when deleting group)
                If lstGroups.Items.Count > 0 Then UpdateFriendsList()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Redraws the friends list, which leaves out non-members while this button is checked.
    ''' </summary>
    Private Sub btnShowFriends_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowFriends.CheckedChanged
        UpdateFriendsList()
    End Sub

    ''' <summary>
    ''' Redraws friends for the new selection. It is skipped when the list is empty, because
    ''' UpdateFriendsList reads the selected item.
    ''' </summary>
    Private Sub lstGroups_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstGroups.SelectedValueChanged
        If lstGroups.Items.Count > 0 Then UpdateFriendsList()
    End Sub

    ''' <summary>
    ''' Sends the group's public flag, using the check state the item holds when this handler runs.
    ''' Nothing local is changed or reverted, so after a failure the box keeps its state until the
    ''' next reload.
    ''' </summary>
    Private Sub lstGroups_ItemCheck(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ItemCheckEventArgs) Handles lstGroups.ItemCheck
        Dim c As CheckState = lstGroups.Items.Item(e.Index).CheckState
        Dim gName As String = CType(lstGroups.Items.Item(e.Index).Value, String)
        Dim ret As Collections.Specialized.ListDictionary = MessagesClass.EditFriendGroups("public", Groups.Item(gName)(0), gName, "", _
                                                                                           0UI, c)
        If ret.Item("success") <> "OK" Then
            If ret.Item("errmsg") <> "" Then
                MsgBox(ret.Item("errmsg"))
            Else
                MsgBox("Server Error: try again later.")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Changes the selected group's bit in one friend's mask. The new mask is cached only after the
    ''' server accepts it.
    ''' </summary>
    Private Sub lstFriends_ItemCheck(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ItemCheckEventArgs) Handles lstFriends.ItemCheck
        Dim c As CheckState = lstFriends.Items.Item(e.Index).CheckState

        Dim friendName As String = CType(lstFriends.Items.Item(e.Index).Value, String)
        Dim friendGroupMask As String = CType(Friends.Item(friendName), String)
        Dim currentMask As UInt32
        ' An empty mask is treated as 1, the base bit that every member mask includes.
        If friendGroupMask <> "" Then
            currentMask = CType(friendGroupMask, UInt32)
        Else
            currentMask = 1UI
        End If

        ' Subtracting the extra 1 from 2^ID + 1 leaves the group's single bit, for example 8 for
        ' group 3.
        Dim groupMask As UInt32 = CUInt(Groups.Item(lstGroups.Items.Item(lstGroups.SelectedIndex).Value)(1) - 1)

        Dim newMask As UInt32
        ' Example: for group 3, a mask of 1 becomes 9 when checked and goes back to 1 when
        ' unchecked.
        If c = CheckState.Checked Then
            newMask = currentMask + groupMask
        Else
            newMask = currentMask - groupMask
        End If

        Dim ret As Collections.Specialized.ListDictionary
        ' Group ID and name are unused for this action; the friend name and the full new mask
        ' carry the change.
        ret = MessagesClass.EditFriendGroups("friend", 0UI, "", friendName, newMask, CheckState.Unchecked)

        If ret.Item("success") <> "OK" Then
            If ret.Item("errmsg") <> "" Then
                MsgBox(ret.Item("errmsg"))
            Else
                MsgBox("Server Error: try again later." & vbCrLf & _
                    "(tried a Friends Group membership...)")
            End If
        Else
            ' Stored as a string, the same form UpdateFriendsList converts from.
            Friends.Item(friendName) = newMask.ToString()
        End If
    End Sub

    ''' <summary>
    ''' Refetches all groups from the server. On failure it shows a message and returns with the old
    ''' lists and cache kept. On success it clears both lists and Groups before refilling them.
    ''' </summary>
    Private Sub UpdateFriendsGroups()
        Dim ret As Collections.Specialized.ListDictionary = MessagesClass.GetFriendGroups()
        If ret.Item("success") <> "OK" Then
            If ret.Item("errmsg") <> "" Then
                MsgBox(ret.Item("errmsg"))
                Exit Sub
            Else
                MsgBox("Server Error: try again later." & vbCrLf & _
                    "(tried getting Friends Groups...)")
                Exit Sub
            End If
        Else
            'Friends Groups were correctly gotten!
            ' Cleared before the count is read, so deleting the last group empties the form.
            lstGroups.Items.Clear()
            lstFriends.Items.Clear()
            Groups.Clear()
            ' frgrp_maxnum is the highest slot number. Slots with an empty name are skipped, so
            ' each group's ID stays equal to its slot number even when there are gaps.
            If ret.Item("frgrp_maxnum") <> "0" Then
                'Fill the form!
                Dim cs As CheckState
                Dim i As UInt32
                For i = 1 To CUInt(ret.Item("frgrp_maxnum"))
                    If ret.Item(String.Format("frgrp_{0}_name", i)) <> "" Then
                        ' Only the string "1" marks a group as public, which shows as a checked
                        ' box.
                        If ret.Item(String.Format("frgrp_{0}_public", i)) = "1" Then
                            cs = CheckState.Checked
                        Else
                            cs = CheckState.Unchecked
                        End If
                        lstGroups.Items.Add(ret.Item(String.Format("frgrp_{0}_name", i)), cs)
                        ' Uses the same {ID, 2^ID + 1} layout as btnAdd, so slot 3 gives {3, 9}.
                        Groups.Add(ret.Item(String.Format("frgrp_{0}_name", i)), New Object() {i, CUInt(Math.Pow(2, i) + 1)})
                    End If
                Next
                ' Selects the first group, because the friends list and membership handlers read
                ' SelectedIndex.
                lstGroups.SelectedIndex = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Refills lstFriends from Friends for the selected group, so a group must be selected before
    ''' it is called.
    ''' </summary>
    Private Sub UpdateFriendsList()
        Dim s As String
        ' The selected item's value is the group name, which is the key into Groups. The
        ' membership test needs both bit 0 and the group's bit.
        Dim memberMask As UInt32 = CType(Groups.Item(lstGroups.Items.Item(lstGroups.SelectedIndex).Value)(1), UInt32)

        lstFriends.Items.Clear()

        For Each u As Object In Friends.Keys
            s = CType(Friends.Item(u), String)
            If s <> "" Then
                Dim m As UInt32
                m = CType(s, UInt32)
                ' For group 3 (member mask 9), mask 9 matches and is shown checked. Mask 8 lacks
                ' bit 0 and does not match.
                If (m And memberMask) = memberMask Then
                    lstFriends.Items.Add(u, CheckState.Checked)
                Else
                    ' Non-members are listed, unchecked, only while btnShowFriends is off.
                    If Not btnShowFriends.Checked Then
                        lstFriends.Items.Add(u, CheckState.Unchecked)
                    End If
                End If
            Else
                ' A friend with an empty mask is treated as a non-member.
                If Not btnShowFriends.Checked Then
                    lstFriends.Items.Add(u, CheckState.Unchecked)
                End If
            End If
        Next

    End Sub

End Class
