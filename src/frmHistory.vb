' Lists the user's past posts from the server and lets one be reopened for editing or deleted.
' GenerateList asks MessagesClass.GetEventsList for events, fills lstEvents with display strings
' and records each string's item ID in ljEvents; the edit and delete handlers use the selected
' string to find that ID. Editing fetches the single event and copies its text, security and
' properties into a new frmPost in edit mode. Deleting sends an editevent request with an empty
' event body, then rebuilds the list. A shared flag reports whether the form is open.
Imports System.Web
Public Class frmHistory
    ''' <summary>
    ''' Set in the constructor and cleared on FormClosed; it is shared, so closing any one instance
    ''' clears it even if another is still open.
    ''' </summary>
    Private Shared FormExists As Boolean = False
    Public Shared ReadOnly Property InstanceExists() As Boolean
        Get
            Return FormExists
        End Get
    End Property
    Private Sub frmHistory_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Defaults the cutoff to the current time; GenerateList also passes chkBeforeDate.Checked
        ' along with this date.
        dtpBeforeDate.EditValue = Now
    End Sub
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        FormExists = True
    End Sub
    ''' <summary>
    ''' Maps each display string in lstEvents to its server item ID. Keys are the display text, so
    ''' two events with the same time and text share one entry, and the later ID wins on the
    ''' assignment in GenerateList.
    ''' </summary>
    Dim ljEvents As New Collections.Specialized.ListDictionary

    Private Sub frmHistory_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        FormExists = False
    End Sub

    Private Sub chkBeforeDate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBeforeDate.CheckedChanged
        dtpBeforeDate.Enabled = chkBeforeDate.Checked
    End Sub

    Private Sub btnGetList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetList.Click
        GenerateList()
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        ' With nothing selected there is no key to look up in ljEvents.
        If lstEvents.SelectedValue Is Nothing Then Exit Sub
        Dim strItemIDToEdit As String = CStr(ljEvents.Item(lstEvents.SelectedValue))
        Dim lsdEventToEdit As Collections.Specialized.ListDictionary
        ' Fetches the full event by ID; the list data holds only time and text.
        lsdEventToEdit = MessagesClass.GetEventsSingle(strItemIDToEdit)
        If lsdEventToEdit.Item("success") <> "OK" Then
            If lsdEventToEdit.Item("errmsg") <> "" Then
                MsgBox(lsdEventToEdit.Item("errmsg"))
            Else
                MsgBox("Server Error: try again later." & vbNewLine & "(tried getting past post...)")
            End If
        Else
            Dim strKey, strValue As String
            Dim wfPost As frmPost
            Dim lsdProperties As New Collections.Specialized.ListDictionary
            ' Properties arrive flattened as numbered pairs from 1; prop_count "2" reads
            ' prop_1_name/prop_1_value and prop_2_name/prop_2_value. A missing count gives
            ' CInt(Nothing) = 0, so no properties are read.
            Dim intPropertyCount As Integer = CInt(lsdEventToEdit.Item("prop_count"))
            For intCount As Integer = 1 To intPropertyCount
                strKey = CStr(lsdEventToEdit.Item("prop_" & intCount.ToString & "_name"))
                strValue = CStr(lsdEventToEdit.Item("prop_" & intCount.ToString & "_value"))
                ' ListDictionary.Add throws if the same property name appears twice.
                lsdProperties.Add(strKey, strValue)
            Next
            wfPost = New frmPost
            wfPost.MdiParent = frmParent
            ' Event text and subject arrive URL-encoded and are decoded before display.
            wfPost.txtPost.Text = HttpUtility.UrlDecode(CStr(lsdEventToEdit.Item("events_1_event")))
            wfPost.txtSubject.Text = HttpUtility.UrlDecode(CStr(lsdEventToEdit.Item("events_1_subject")))
            ' An empty or missing security value means Public. SelectedIndex 0 to 3 pairs Public,
            ' Private, Friends and Custom with the combo text.
            Select Case lsdEventToEdit.Item("events_1_security")
                Case ""
                    wfPost.cboSecurity.Text = "Public"
                    wfPost.radSecurity.SelectedIndex = 0
                Case "private"
                    wfPost.cboSecurity.Text = "Private"
                    wfPost.radSecurity.SelectedIndex = 1
                Case "usemask"
                    ' Under usemask, a mask of "1" is Friends, an empty mask leaves both controls
                    ' unchanged, and any other mask is passed to frmPost as AllowMask with Custom
                    ' selected.
                    Select Case CStr(lsdEventToEdit.Item("events_1_allowmask"))
                        Case ""
                        Case 1UI
                            wfPost.cboSecurity.Text = "Friends"
                            wfPost.radSecurity.SelectedIndex = 2
                        Case Else
                            wfPost.AllowMask = CStr(lsdEventToEdit.Item("events_1_allowmask"))
                            wfPost.cboSecurity.Text = "Custom"
                            wfPost.radSecurity.SelectedIndex = 3
                    End Select
            End Select
            ' Codes outside N, R, F and A leave the screening combo unchanged; a missing property
            ' reads as Nothing, which matches the empty case.
            Select Case lsdProperties.Item("opt_screening")
                Case "" : wfPost.cboScreenReplies.Text = "<default>"
                Case "N" : wfPost.cboScreenReplies.Text = "No Screening"
                Case "R" : wfPost.cboScreenReplies.Text = "Screen Anonymous"
                Case "F" : wfPost.cboScreenReplies.Text = "Screen Non-Friends"
                Case "A" : wfPost.cboScreenReplies.Text = "Screen All"
            End Select
            If lsdProperties.Item("adult_content") = "" Then
                wfPost.cboAdult.Text = "<default>"
            Else
                wfPost.cboAdult.Text = CStr(lsdProperties.Item("adult_content"))
            End If
            ' Any non-empty value ticks the matching option; absent properties stay unchecked.
            If lsdProperties.Item("hasscreened") <> "" Then
                wfPost.cboOptions.Properties.Items.Item("Screen comments").CheckState = CheckState.Checked
            End If
            If lsdProperties.Item("opt_nocomments") <> "" Then
                wfPost.cboOptions.Properties.Items.Item("Comments disabled").CheckState = CheckState.Checked
            End If
            If lsdProperties.Item("opt_noemail") <> "" Then
                wfPost.cboOptions.Properties.Items.Item("Don't e-mail comments").CheckState = CheckState.Checked
            End If
            If lsdProperties.Item("opt_preformatted") <> "" Then
                wfPost.cboOptions.Properties.Items.Item("Auto-format disabled").CheckState = CheckState.Checked
            End If
            If lsdProperties.Item("taglist") <> "" Then
                wfPost.cboTags.Text = CStr(lsdProperties.Item("taglist"))
            End If
            ' CStr turns a missing keyword or mood into an empty string.
            wfPost.cboUserPics.Text = CStr(lsdProperties.Item("picture_keyword"))
            wfPost.cboMood.Text = CStr(lsdProperties.Item("current_mood"))
            ' Carries the edited event's ID into the post form along with EditMode.
            wfPost.Itemid = strItemIDToEdit
            wfPost.EditMode = True
            wfPost.Show()
        End If
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If lstEvents.SelectedValue Is Nothing Then Exit Sub
        If MsgBox("Are you sure you want to delete this post?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Dim strItemIDToEdit As String = CStr(ljEvents.Item(lstEvents.SelectedValue))
            ' The event is looked up first, and the delete request is sent only if that lookup
            ' reports OK.
            Dim lsdEventToEdit As Collections.Specialized.ListDictionary = MessagesClass.GetEventsSingle(strItemIDToEdit)
            If lsdEventToEdit.Item("success") <> "OK" Then 'technically not the server's error, but this should never happen anyway...
                If lsdEventToEdit.Item("errmsg") <> "" Then
                    MsgBox(lsdEventToEdit.Item("errmsg"))
                Else
                    MsgBox("Server Error: try again later.")
                End If
            Else
                Dim sbPost As New Text.StringBuilder
                sbPost.Append(MessagesClass.GetLoginString("editevent"))
                sbPost.Append("&itemid=" & strItemIDToEdit)
                ' An editevent with an empty event body is the request used to delete the post; on
                ' success the list is regenerated so the entry disappears.
                sbPost.Append("&event=")
                Dim lsdParsedBody As Collections.Specialized.ListDictionary = MessagesClass.SubmitMessage(sbPost)
                If lsdParsedBody.Item("success") = "OK" Then
                    GenerateList()
                Else
                    If lsdParsedBody.Item("errmsg") <> "" Then
                        MsgBox(lsdParsedBody.Item("errmsg"))
                    Else
                        MsgBox("Server Error: try again later." & vbNewLine & "(tried deleting past post...)")
                    End If

                End If
            End If
        End If
    End Sub
    Sub GenerateList()
        ' Sends the txtLast text, the before-date flag and the date to the server query.
        Dim lsdParsedBody As Collections.Specialized.ListDictionary = MessagesClass.GetEventsList(txtLast.Text, chkBeforeDate.Checked, dtpBeforeDate.DateTime)
        Dim strEvent, strKey As String
        If lsdParsedBody.Item("success") <> "OK" Then
            If lsdParsedBody.Item("errmsg") <> "" Then
                MsgBox(lsdParsedBody.Item("errmsg"))
            Else
                MsgBox("Server Error: try again later." & vbNewLine & "(tried getting post list...)")
            End If
        Else
            ' Both collections are cleared only after a successful response, so a failed refresh
            ' keeps the previous list.
            ljEvents.Clear()
            lstEvents.Items.Clear()
            Dim intEventsCount As Integer = CInt(lsdParsedBody.Item("events_count"))
            Dim intCount As Integer
            For intCount = 1 To intEventsCount
                ' Builds the shown line as eventtime, a spaced bar, then the decoded text, e.g.
                ' "<time>  |  <text>"; this exact string is the ljEvents key.
                strEvent = lsdParsedBody.Item("events_" & intCount.ToString & "_eventtime") & "  |  " & HttpUtility.UrlDecode(CStr(lsdParsedBody.Item("events_" & intCount.ToString & "_event")))
                strKey = CStr(lsdParsedBody.Item("events_" & intCount.ToString & "_itemid"))
                lstEvents.Items.Add(strEvent)
                ljEvents.Item(strEvent) = strKey
            Next
        End If
    End Sub

End Class
