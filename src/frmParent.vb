Imports System.Collections.Specialized

''' <summary>
''' The main window: an MDI container holding the friends grid. Its default instance keeps the
''' session that every message to the server is built from.
''' </summary>
Public Class frmParent
#Region "Declarations"
    ' Set from the login reply; CommClass then sends the fast-server cookie.
    Public FastServer As Boolean = False
    ' True once the web sign-in has run, so the next one logs the old session out first.
    Public ljsession As Boolean = False
    Public Username As String = ""
    Public Password As String = ""
    ' The friends page's time of the newest entry, as the last checkfriends reply gave it.
    Public LastUpdate As String = ""
    ' Mood name -> mood id.
    Public Moods As New ListDictionary
    ' Userpic keyword -> downloaded image.
    Public UserPics As New ListDictionary
    Public defaultUserPic As Image
#End Region

#Region "Form"
    Private Sub frmParent_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ShowLogin()
    End Sub

    Private Sub ShowLogin()
        ' Friends are checked only for a logged-in user.
        If frmLogin.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            tmrCheckFriends.Start()
        End If
    End Sub

    Public Sub SetTitle(ByVal name As String)
        Me.Text = String.Format("MultiLJ - {0}", name)
    End Sub

    ''' <summary>
    ''' Fills the grid from the getfriends and friendof replies. A user in both lists has one row,
    ''' with "*" in both columns; the access column is left for ExtractAccess.
    ''' </summary>
    Public Sub LoadFriends(ByVal friends As ListDictionary, ByVal friendof As ListDictionary)
        grdFriends.Rows.Clear()
        For i As Integer = 1 To CInt(friends("friend_count"))
            Dim row As DataGridViewRow = FindOrAddRow(friends(String.Format("friend_{0}_user", i)))
            row.Cells("colFriend").Value = "*"
            FillRow(row, friends, String.Format("friend_{0}_", i))
        Next
        For i As Integer = 1 To CInt(friendof("friendof_count"))
            Dim row As DataGridViewRow = FindOrAddRow(friendof(String.Format("friendof_{0}_user", i)))
            ' A friend's own row already holds the colours chosen for it.
            If row.Cells("colFriend").Value = "" Then FillRow(row, friendof, String.Format("friendof_{0}_", i))
            row.Cells("colFriendOf").Value = "*"
        Next
        grdFriends.ClearSelection()
    End Sub

    Private Function FindOrAddRow(ByVal user As String) As DataGridViewRow
        For Each row As DataGridViewRow In grdFriends.Rows
            If row.Cells("colUsername").Value = user Then Return row
        Next
        Return grdFriends.Rows(grdFriends.Rows.Add("", "", "", user, "", "", "", "", ""))
    End Function

    Private Sub FillRow(ByVal row As DataGridViewRow, ByVal reply As ListDictionary, ByVal prefix As String)
        row.Cells("colName").Value = reply(prefix & "name") & ""
        row.Cells("colType").Value = reply(prefix & "type") & ""
        row.Cells("colBirthday").Value = reply(prefix & "birthday") & ""
        row.Cells("colBgColor").Value = reply(prefix & "bg") & ""
        row.Cells("colFgColor").Value = reply(prefix & "fg") & ""
        If reply(prefix & "bg") <> "" Then row.Cells("colUsername").Style.BackColor = ColorTranslator.FromHtml(reply(prefix & "bg"))
        If reply(prefix & "fg") <> "" Then row.Cells("colUsername").Style.ForeColor = ColorTranslator.FromHtml(reply(prefix & "fg"))
    End Sub

    ''' <summary>The selected row's user, or Nothing when no row is selected.</summary>
    Private Function SelectedUser() As String
        If grdFriends.SelectedRows.Count = 0 Then Return Nothing
        Return CStr(grdFriends.SelectedRows(0).Cells("colUsername").Value)
    End Function
#End Region

#Region "Menu"
    Private Sub mnuLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLogin.Click
        ShowLogin()
    End Sub

    Private Sub mnuNewPost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNewPost.Click
        Dim frm As New frmPost
        frm.MdiParent = Me
        frm.Show()
    End Sub

    Private Sub mnuHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHistory.Click
        ' One history window at a time: MessagesClass.EditEvent refreshes the default instance.
        If Not frmHistory.InstanceExists Then frmHistory.MdiParent = Me
        frmHistory.Show()
        frmHistory.Activate()
    End Sub

    Private Sub mnuViewJournal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewJournal.Click
        ShowJournal(Username)
    End Sub

    Private Sub ShowJournal(ByVal user As String)
        Dim frm As New frmWeb
        frm.BaseUrl = String.Format("http://{0}.livejournal.com/", user)
        frm.MdiParent = Me
        frm.Show()
    End Sub

    Private Sub mnuRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRefresh.Click
        MessagesClass.GetFriends()
    End Sub

    Private Sub mnuAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdd.Click
        Using frm As New frmAddUser
            frm.ShowDialog(Me)
        End Using
    End Sub

    Private Sub mnuEditColors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditColors.Click
        Dim user As String = SelectedUser()
        If user Is Nothing Then Exit Sub
        Dim row As DataGridViewRow = grdFriends.SelectedRows(0)
        Using frm As New frmEditUser
            frm.txtUsername.Text = user
            frm.txtBgColor.EditValue = ColorTranslator.FromHtml(row.Cells("colBgColor").Value)
            frm.txtFgColor.EditValue = ColorTranslator.FromHtml(row.Cells("colFgColor").Value)
            frm.ShowDialog(Me)
        End Using
    End Sub

    Private Sub mnuViewFriendJournal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewFriendJournal.Click
        Dim user As String = SelectedUser()
        If user Is Nothing Then Exit Sub
        ShowJournal(user)
    End Sub

    Private Sub mnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
        Dim user As String = SelectedUser()
        If user Is Nothing Then Exit Sub
        If MsgBox(String.Format("Are you sure you want to delete {0} from your friends?", user), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            If MessagesClass.EditFriends(user, "delete", "", "") Then MessagesClass.GetFriends()
        End If
    End Sub

    Private Sub mnuFriendsGroups_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFriendsGroups.Click
        Dim frm As New frmFriendsGroups
        frm.MdiParent = Me
        frm.Show()
    End Sub
#End Region

#Region "Check friends"
    ''' <summary>
    ''' Asks the server whether the friends page has new entries since LastUpdate; the reply says
    ''' when to ask next.
    ''' </summary>
    Private Sub tmrCheckFriends_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrCheckFriends.Tick
        Dim oReturned As ListDictionary = MessagesClass.CheckFriends()
        If oReturned("success") = "OK" Then
            LastUpdate = oReturned("lastupdate")
            If CInt(oReturned("interval")) > 0 Then tmrCheckFriends.Interval = CInt(oReturned("interval")) * 1000
            If oReturned("new") = "1" Then
                sspNotice.Text = String.Format("Your friends page has new entries ({0}).", LastUpdate)
            End If
        End If
    End Sub
#End Region

End Class
