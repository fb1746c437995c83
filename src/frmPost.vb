' Composes a new journal entry or edits an existing one. On load it fills its pickers from
' frmParent's friends grid, moods and userpics, and fetches friend groups through MessagesClass.
' Submitting calls MessagesClass.PostEvent or EditEvent with the editor contents, a security level
' and a group bitmask. The caller must set EditMode, Itemid, AllowMask and the editor fields
' before the form loads, because Load reads them to pick the mode and to check the groups that
' AllowMask encodes. Toolbar buttons and shortcut keys insert or wrap markup at the caret, and
' Posted records a successful submit so closing skips the discard prompt.
Imports System.Text

Public Class frmPost
#Region "Declarations"
#Region "Properties"
    ''' <summary>
    ''' Decimal text of the entry's group bitmask, read only by GetSecurityMask. In edit mode it
    ''' must hold a number that fits in UInteger, or the conversion there throws.
    ''' </summary>
    Private _allowmask As String
    Public Property AllowMask() As String
        Get
            Return Me._allowmask
        End Get
        Set(ByVal value As String)
            Me._allowmask = value
        End Set
    End Property

    ''' <summary>
    ''' Selects EditEvent over PostEvent, locks the journal and backdate controls, and changes the
    ''' title wording; it must be set before the form loads.
    ''' </summary>
    Private _editMode As Boolean
    Public Property EditMode() As Boolean
        Get
            Return Me._editMode
        End Get
        Set(ByVal value As Boolean)
            Me._editMode = value
        End Set
    End Property

    ''' <summary>
    ''' Identifies the entry being edited; it is passed only to EditEvent.
    ''' </summary>
    Private _itemid As String
    Public Property Itemid() As String
        Get
            Return Me._itemid
        End Get
        Set(ByVal Value As String)
            Me._itemid = Value
        End Set
    End Property

    ''' <summary>
    ''' Becomes True only after the server accepts the post. FormClosing skips its prompt when it is
    ''' True, and Load resets it to False.
    ''' </summary>
    Private _posted As Boolean
    Public Property Posted() As Boolean
        Get
            Return Me._posted
        End Get
        Set(ByVal value As Boolean)
            Me._posted = value
        End Set
    End Property

    ''' <summary>
    ''' Maps each friend group name to its bit value (2 raised to the group number), filled by
    ''' GetFriendsGroups and read by both mask methods. Add throws on a duplicate name, so two
    ''' groups with the same name cannot both be listed.
    ''' </summary>
    Private _groups As New Collections.Specialized.ListDictionary
    Public Property Groups() As Collections.Specialized.ListDictionary
        Get
            Return Me._groups
        End Get
        Set(ByVal value As Collections.Specialized.ListDictionary)
            Me._groups = value
        End Set
    End Property


#End Region

#End Region

#Region "Form"
    Private Sub frmPost_Load(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles MyBase.Load
        ' Both icons are loaded from the working directory, and FromFile throws if either file is
        ' missing.
        Dim userIcon As Image = Image.FromFile("userinfo.gif")
        Dim commIcon As Image = Image.FromFile("community.gif")

        'populate journal list
        cboJournal.Items.Add(frmParent.Username)
        ' Each friends row goes into either the community or the user dropdown according to
        ' colType. Rows whose colAccess is "*" are also offered as target journals, after the
        ' user's own journal. ToString is called on these cells directly, so every row needs
        ' values there.
        For i As Integer = 0 To frmParent.grdFriends.RowCount - 1
            If frmParent.grdFriends.Rows(i).Cells("colType").Value.ToString = "community" Then
                sbtCommunities.DropDownItems.Add(CStr(frmParent.grdFriends.Rows(i).Cells("colUsername").Value), commIcon)
            Else
                sbtUsers.DropDownItems.Add(CStr(frmParent.grdFriends.Rows(i).Cells("colUsername").Value), userIcon)
            End If
            If frmParent.grdFriends.Rows(i).Cells("colAccess").Value.ToString = "*" Then
                cboJournal.Items.Add(frmParent.grdFriends.Rows(i).Cells("colUsername").Value)
            End If
        Next
        cboJournal.Text = frmParent.Username

        'populate moods
        For Each item In frmParent.Moods.Keys
            Me.cboMood.Properties.Items.Add(item)
        Next

        'populate userpics
        Me.cboUserPics.Properties.Items.Add("<default>")
        ' "<default>" is listed first so it can stand for "no userpic" in both modes.
        For Each item In frmParent.UserPics.Keys
            Me.cboUserPics.Properties.Items.Add(item)
        Next

        'get groups
        GetFriendsGroups()

        'Editing?
        If EditMode = True Then
            If txtSubject.Text = "" Then
                Me.Text = "Editing Post"
            Else
                Me.Text = String.Format("Editing Post - {0}", txtSubject.Text)
            End If
            ' EditEvent takes neither a journal nor a date, so these controls are frozen in edit
            ' mode.
            chkBackdate.Enabled = False
            cboJournal.Enabled = False
            btnPost.Enabled = True
            ' An empty userpic name means the entry had none, so it is shown as "<default>" with
            ' the parent's default image.
            If cboUserPics.Text = "" Then
                cboUserPics.Text = "<default>"
                imgUserPics.Image = frmParent.defaultUserPic
            Else
                imgUserPics.Image = frmParent.UserPics(cboUserPics.Text)
            End If
            ' This must run after GetFriendsGroups, since it matches AllowMask bits against the
            ' Groups it just filled.
            GetSecurityMask()
        Else
            Me.Text = "New Post"
            ' The button stays disabled until txtPost_TextChanged sees a non-empty body.
            btnPost.Enabled = False
            cboUserPics.Text = "<default>"
            radSecurity.SelectedIndex = 0
        End If
        Posted = False
    End Sub

    Private Sub frmPost_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) _
    Handles MyBase.FormClosing
        ' The prompt appears only for an unposted, non-empty body; answering No cancels the close,
        ' which also covers btnCancel.
        If Posted = False Then
            If txtPost.Text <> "" Then
                If MsgBox("This entry has not been posted - are you sure you want to cancel?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    e.Cancel = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shortcuts are caught before the focused editor sees them, and returning True stops the
    ''' editor from also acting on them. keyData must match exactly, so Ctrl+U and Ctrl+Alt+U are
    ''' separate cases, while Ctrl+Shift+B falls through. The handlers are called with Nothing
    ''' arguments because none of them reads sender or e.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Select Case keyData
            Case Keys.B Or Keys.Control
                btnBold_Click(Nothing, Nothing)
                Return True
            Case Keys.I Or Keys.Control
                btnItalic_Click(Nothing, Nothing)
                Return True
            Case Keys.U Or Keys.Control
                btnUnderline_Click(Nothing, Nothing)
                Return True
            Case Keys.S Or Keys.Control
                btnStrikeout_Click(Nothing, Nothing)
                Return True
            Case Keys.M Or Keys.Control
                btnLinks_Click(Nothing, Nothing)
                Return True
            Case Keys.U Or Keys.Control Or Keys.Alt
                sbtUsers_ButtonClick(Nothing, Nothing)
                Return True
            Case Keys.C Or Keys.Control Or Keys.Alt
                sbtCommunities_ButtonClick(Nothing, Nothing)
                Return True
            Case Keys.K Or Keys.Control
                sbtLjCuts_ButtonClick(Nothing, Nothing)
                Return True
        End Select
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function
#End Region

#Region "Controls"
    Private Sub btnPost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnPost.Click
        Dim mask As String
        Dim security As String
        Dim result As Boolean = False

        'get upload security level
        security = CStr(radSecurity.Properties.Items.Item(radSecurity.SelectedIndex).Value)
        If security = "friends" Then security = "usemask"

        'get security mask
        mask = SetSecurityMask()

        'submit post
        If EditMode = True Then
            'edit existing message
            result = MessagesClass.EditEvent(Itemid, _
                                             txtPost.Text, _
                                             txtSubject.Text, _
                                             cboMood.Text, _
                                             CStr(frmParent.Moods(cboMood.Text)), _
                                             cboUserPics.Text, _
                                             security, _
                                             mask, _
                                             cboScreenReplies.Text, _
                                             cboAdult.Text, _
                                             CBool(cboOptions.Properties.Items("Screen comments").CheckState), _
                                             CBool(cboOptions.Properties.Items("Comments disabled").CheckState), _
                                             CBool(cboOptions.Properties.Items("Don't e-mail comments").CheckState), _
                                             CBool(cboOptions.Properties.Items("Auto-format disabled").CheckState), _
                                             cboTags.Text)
        Else
            'post new message
            Dim newdate As Date
            ' A backdated entry takes the picker's date and time; otherwise local Now is sent. The
            ' Checked flag is passed separately so the server knows which case applies.
            If chkBackdate.Checked = True Then
                newdate = dtpBackdate.DateTime
            Else
                newdate = Now()
            End If
            result = MessagesClass.PostEvent(txtPost.Text, _
                                             txtSubject.Text, _
                                             cboMood.Text, _
                                             CStr(frmParent.Moods(cboMood.Text)), _
                                             cboUserPics.Text, _
                                             security, mask, _
                                             cboScreenReplies.Text, _
                                             cboAdult.Text, _
                                             CBool(cboOptions.Properties.Items("Screen comments").CheckState), _
                                             CBool(cboOptions.Properties.Items("Comments disabled").CheckState), _
                                             CBool(cboOptions.Properties.Items("Don't e-mail comments").CheckState), _
                                             CBool(cboOptions.Properties.Items("Auto-format disabled").CheckState), _
                                             cboTags.Text, _
                                             cboJournal.Text, _
                                             chkBackdate.Checked, _
                                             newdate)
        End If

        ' On failure the form stays open with its text intact, and Posted stays False.
        If result = True Then
            Posted = True
            Me.Close()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnCancel.Click
        ' Closing goes through FormClosing, so an unposted, non-empty body still prompts.
        Me.Close()
    End Sub

    Private Sub cboUserPics_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles cboUserPics.SelectedValueChanged
        If cboUserPics.Text = "<default>" Then
            ' With no default image loaded, the previous picture is left in place.
            If frmParent.defaultUserPic Is Nothing Then Exit Sub
            imgUserPics.Image = frmParent.defaultUserPic
        Else
            ' Any other name is looked up in the parent's UserPics by the text shown in the combo.
            imgUserPics.Image = frmParent.UserPics(cboUserPics.Text)
        End If
    End Sub

    Private Sub chkBackdate_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles chkBackdate.CheckedChanged
        dtpBackdate.Enabled = chkBackdate.Checked
    End Sub

    Private Sub btnBold_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnBold.Click
        ' Formatting acts only when the body editor has focus, and a selection is replaced by
        ' itself wrapped in tags. With no selection an empty pair is inserted and the caret moved
        ' back by the closing tag's length. For example, with the caret at 10, "<b></b>" leaves it
        ' at 17; minus 4 gives 13, between the tags.
        If txtPost.EditorContainsFocus = True Then
            If txtPost.SelectedText.Length > 0 Then
                Dim strtext As String = txtPost.SelectedText
                txtPost.SelectedText = String.Format("<b>{0}</b>", strtext)
            Else
                txtPost.SelectedText = "<b></b>"
                txtPost.SelectionStart -= 4
            End If
        End If
    End Sub

    Private Sub btnItalic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnItalic.Click
        If txtPost.EditorContainsFocus = True Then
            If txtPost.SelectedText.Length > 0 Then
                Dim strtext As String = txtPost.SelectedText
                txtPost.SelectedText = String.Format("<i>{0}</i>", strtext)
            Else
                txtPost.SelectedText = "<i></i>"
                ' 4 is the length of "</i>", so the caret lands between the tags.
                txtPost.SelectionStart -= 4
            End If
        End If
    End Sub

    Private Sub btnUnderline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnUnderline.Click
        If txtPost.EditorContainsFocus = True Then
            If txtPost.SelectedText.Length > 0 Then
                Dim strtext As String = txtPost.SelectedText
                txtPost.SelectedText = String.Format("<u>{0}</u>", strtext)
            Else
                txtPost.SelectedText = "<u></u>"
                ' 4 is the length of "</u>".
                txtPost.SelectionStart -= 4
            End If
        End If
    End Sub

    Private Sub btnStrikeout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnStrikeout.Click
        If txtPost.EditorContainsFocus = True Then
            If txtPost.SelectedText.Length > 0 Then
                Dim strtext As String = txtPost.SelectedText
                txtPost.SelectedText = String.Format("<s>{0}</s>", strtext)
            Else
                txtPost.SelectedText = "<s></s>"
                ' 4 is the length of "</s>".
                txtPost.SelectionStart -= 4
            End If
        End If
    End Sub

    Private Sub sbtUsers_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) _
    Handles sbtUsers.DropDownItemClicked
        If txtPost.EditorContainsFocus = True Then
            ' The tag goes to whichever of body or subject has focus; with neither focused,
            ' nothing is inserted.
            txtPost.SelectedText = String.Format("<lj user=""{0}"">", e.ClickedItem.Text)
        ElseIf txtSubject.EditorContainsFocus = True Then
            txtSubject.SelectedText = String.Format("<lj user=""{0}"">", e.ClickedItem.Text)
        End If
    End Sub

    Private Sub sbtUsers_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles sbtUsers.ButtonClick
        ' Launch an input form to get a user name.
        Using frm As New frmUsername
            ' frmUsername serves for both users and communities, with only its title changed;
            ' Using disposes it after the dialog closes.
            frm.Text = "Username"
            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If txtPost.EditorContainsFocus = True Then
                    txtPost.SelectedText = String.Format("<lj user=""{0}"">", frm.txtUsername.Text)
                ElseIf txtSubject.EditorContainsFocus = True Then
                    txtSubject.SelectedText = String.Format("<lj user=""{0}"">", frm.txtUsername.Text)
                End If
            End If
        End Using
    End Sub

    Private Sub sbtCommunities_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) _
    Handles sbtCommunities.DropDownItemClicked
        If txtPost.EditorContainsFocus = True Then
            ' Same as the user dropdown but with the comm attribute.
            txtPost.SelectedText = String.Format("<lj comm=""{0}"">", e.ClickedItem.Text)
        ElseIf txtSubject.EditorContainsFocus = True Then
            txtSubject.SelectedText = String.Format("<lj comm=""{0}"">", e.ClickedItem.Text)
        End If
    End Sub

    Private Sub sbtCommunities_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles sbtCommunities.ButtonClick
        ' Launch an input form to get a community name.
        Using frm As New frmUsername
            ' Typed community names are inserted as entered.
            frm.Text = "Community"
            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If txtPost.EditorContainsFocus = True Then
                    txtPost.SelectedText = String.Format("<lj comm=""{0}"">", frm.txtUsername.Text)
                ElseIf txtSubject.EditorContainsFocus = True Then
                    txtSubject.SelectedText = String.Format("<lj comm=""{0}"">", frm.txtUsername.Text)
                End If
            End If
        End Using
    End Sub

    Private Sub sbtLjCuts_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles sbtLjCuts.ButtonClick
        ' Wraps the selection in a cut, or inserts an empty cut pair.
        If txtPost.EditorContainsFocus = True Then
            If txtPost.SelectedText.Length > 0 Then
                Dim strtext As String = txtPost.SelectedText
                txtPost.SelectedText = String.Format("<lj-cut>{0}</lj-cut>", strtext)
            Else
                txtPost.SelectedText = "<lj-cut></lj-cut>"
                ' 9 is the length of "</lj-cut>", leaving the caret inside the pair.
                txtPost.SelectionStart -= 9
            End If
        End If
    End Sub

    Private Sub mnuCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles mnuCut.Click
        If txtPost.EditorContainsFocus = True Then
            ' Inserts only the opening tag; mnuCutEnd supplies the closing one separately.
            txtPost.SelectedText = "<lj-cut>"
        End If
    End Sub

    Private Sub mnuCutText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles mnuCutText.Click
        If txtPost.EditorContainsFocus = True Then
            txtPost.SelectedText = "<lj-cut text="""">"
            ' Moving back 2 puts the caret between the empty quotes of text="", ready for the
            ' label.
            txtPost.SelectionStart -= 2
        End If
    End Sub

    Private Sub mnuCutEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles mnuCutEnd.Click
        If txtPost.EditorContainsFocus = True Then
            txtPost.SelectedText = "</lj-cut>"
        End If
    End Sub

    Private Sub btnLinks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnLinks.Click
        If txtPost.EditorContainsFocus = True Then
            Using frm As New frmLinks
                Dim sb As New StringBuilder
                If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' Builds an anchor. For example, address x, title t, new window checked and
                    ' text y give <a href="x" title="t" target="_blank">y</a>. The title attribute
                    ' is left out when the title is empty.
                    sb.Append(String.Format("<a href=""{0}""", frm.txtAddress.Text))
                    If frm.txtTitle.Text.Length > 0 Then
                        sb.Append(String.Format(" title=""{0}""", frm.txtTitle.Text))
                    End If
                    If frm.chkNewWindow.Checked = True Then
                        sb.Append(" target=""_blank""")
                    End If
                    sb.Append(String.Format(">{0}</a>", frm.txtText.Text))
                    txtPost.SelectedText = sb.ToString
                End If
            End Using
        End If
    End Sub

    Private Sub btnPoll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPoll.Click
        If txtPost.EditorContainsFocus = True Then
            Using frm As New frmPoll
                If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' Poll markup from frmPoll is inserted at the caret as it stands.
                    txtPost.SelectedText = frm.txtPollCode.Text
                End If
            End Using
        End If
    End Sub


    Private Sub txtPost_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles txtPost.TextChanged
        ' Keeps the post button disabled for an empty body, in both modes.
        If txtPost.Text = "" Then
            btnPost.Enabled = False
        Else
            btnPost.Enabled = True
        End If
    End Sub

    Private Sub txtSubject_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles txtSubject.TextChanged
        ' Keeps the title in step with the subject, using the same wording Load chose.
        If EditMode = True Then
            If txtSubject.Text = "" Then
                Me.Text = "Editing Post"
            Else
                Me.Text = String.Format("Editing Post - {0}", txtSubject.Text)
            End If
        Else
            If txtSubject.Text = "" Then
                Me.Text = "New Post"
            Else
                Me.Text = String.Format("New Post - {0}", txtSubject.Text)
            End If
        End If
    End Sub

    Private Sub radSecurity_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles radSecurity.EditValueChanged
        ' An index of -1 (nothing selected) is skipped. The group list is enabled only when the
        ' trimmed description is "Custom", and cboSecurity mirrors the description.
        If radSecurity.SelectedIndex >= 0 Then
            cboSecurity.Text = radSecurity.Properties.Items.Item(radSecurity.SelectedIndex).Description
            If radSecurity.Properties.Items.Item(radSecurity.SelectedIndex).Description.Trim = "Custom" Then
                lstGroups.Enabled = True
            Else
                lstGroups.Enabled = False
            End If
        End If
    End Sub
#End Region

#Region "Methods"
    Private Sub GetFriendsGroups()
        Dim server As Collections.Specialized.ListDictionary

        ' The reply is a flat name/value dictionary: success, errmsg, frgrp_maxnum and one
        ' frgrp_N_name per group number N.
        server = MessagesClass.GetFriendGroups()

        ' On failure the server's errmsg is shown if it has one, else a generic message; the group
        ' list is left as it was.
        If server("success") <> "OK" Then
            If server("errmsg") <> "" Then
                MsgBox(server("errmsg"))
            Else
                MsgBox(String.Format("Server Error: try again later.{0}(tried getting Friends Groups...)", vbCrLf))
            End If
            Exit Sub
        Else
            ' With zero groups the list and Groups are left untouched.
            If server("frgrp_maxnum") = "0" Then
                Exit Sub
            Else
                Me.lstGroups.Items.Clear()
                Me.Groups.Clear()
                ' Group numbers run from 1 to frgrp_maxnum, and numbers with no name are gaps that
                ' are skipped. Group N gets bit value 2^N, so group 3 is 8, and bit value 1 stays
                ' free for the "Friends" level. The ^ operator yields a Double, which is converted
                ' back when read.
                For i As UInteger = 1 To CUInt(server("frgrp_maxnum"))
                    If server(String.Format("frgrp_{0}_name", i)) <> "" Then
                        Me.lstGroups.Items.Add(server(String.Format("frgrp_{0}_name", i)), CheckState.Unchecked)
                        Groups.Add(server(String.Format("frgrp_{0}_name", i)), 2 ^ i)
                    End If
                Next
                ' Selects the first entry; this needs at least one named group to have been added.
                Me.lstGroups.SelectedIndex = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checks the groups whose bits appear in AllowMask by walking the group values from largest to
    ''' smallest and subtracting each one that still fits. For example, AllowMask "10" with groups 1
    ''' (2) and 3 (8): 10-8 checks group 3 and leaves 2, then 2-2 checks group 1 and leaves 0.
    ''' </summary>
    Private Sub GetSecurityMask()
        Dim secarray As Array
        Dim masklong As UInteger = CType(AllowMask, UInteger)
        Dim myKeys(0) As UInteger
        Dim j As Integer = 0

        'get dictionary list
        For Each item As UInteger In Groups.Values
            ' The array grows by one per group to collect the values, because ListDictionary
            ' values cannot be sorted in place.
            ReDim Preserve myKeys(0 To j)
            myKeys(j) = item
            j += 1
        Next

        'create array and sort
        secarray = Array.CreateInstance(GetType(UInteger), j)
        For i As Integer = 0 To j - 1
            secarray.SetValue(myKeys(i), i)
        Next
        ' The sort is ascending, which is why the next loop runs from the top index down.
        Array.Sort(secarray)

        'assign check marks to appropriate groups
        For i As Integer = secarray.GetLength(0) - 1 To 0 Step -1
            If masklong - secarray(i) >= 0 Then
                ' Finds the list entry whose name maps to this bit, then checks it and removes the
                ' bit from the remainder.
                For z As Integer = 0 To Me.lstGroups.Items.Count - 1
                    If Me.Groups(Me.lstGroups.Items(z).Value) = secarray(i) Then
                        Me.lstGroups.Items(z).CheckState = CheckState.Checked
                        masklong -= secarray(i)
                    End If
                Next
                ' Stops once every bit has been accounted for.
                If masklong < 1 Then Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds the mask sent with the post: the "Friends" level gives 1, and any other level gives
    ''' the sum of the checked groups' bits. For example, with groups 1 and 3 checked this is 2+8,
    ''' returned as "10". A security level must be selected, or Item throws.
    ''' </summary>
    Private Function SetSecurityMask() As String
        Dim mask As UInteger = 0

        If radSecurity.Properties.Items.Item(radSecurity.SelectedIndex).Description = "Friends" Then
            mask = 1
        Else
            For i As Integer = 0 To Me.lstGroups.CheckedItems.Count - 1
                mask += Groups(Me.lstGroups.CheckedItems.Item(i))
            Next
        End If
        Return mask.ToString
    End Function
#End Region


End Class
