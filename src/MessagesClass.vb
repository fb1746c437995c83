' Builds the form-encoded requests for the journal server's flat protocol, sends them and turns
' the line-pair replies into dictionaries. Nearly every request begins with GetLoginString, which
' first makes its own getchallenge round trip and then adds a challenge-response login.
' SubmitMessage passes the text to CommClass.ConnectToLJ and hands the reply to MakeDictionary,
' and callers read keys such as "success" and "errmsg" from the result. Login runs the startup
' sequence: it logs in, then fetches moods, userpics and the friends data, and finally
' authenticates to the web site. The Extract methods copy reply fields into lists and the friends
' grid held on frmParent.
Imports System.Text.RegularExpressions
Imports System.Collections.Specialized
Imports System.Security.Cryptography
Imports System.Reflection
Imports System.Net
Imports System.Web

Public Class MessagesClass
    ''' <summary>
    ''' Returns True only when the protocol login succeeds and the web authentication at the end
    ''' does not throw. A failed mood or userpic fetch shows a message but does not stop the
    ''' sequence. Each later request gets its own new challenge through GetLoginString, so each
    ''' costs two round trips.
    ''' </summary>
    Public Shared Function Login(ByVal LoginForm As frmLogin) As Boolean
        Dim bSuccess As Boolean = False
        Dim sVersion As String

        Dim entryAssem As Assembly = Assembly.GetEntryAssembly()
        Dim assemName As AssemblyName = entryAssem.GetName()
        Dim verNum As Version = assemName.Version

        Dim message As New System.Text.StringBuilder()
        message.Append(GetLoginString("login"))
        message.Append(String.Format("&clientversion=Win32-MultiLJ/{0}", verNum.ToString))

        Dim oReturned As ListDictionary = MessagesClass.SubmitMessage(message)
        ' A key missing from the reply reads as Nothing. Nothing never equals "OK" but does equal
        ' "", so an empty or unreadable reply falls through to the "Server Error" branch below.
        If oReturned("success") = "OK" Then
            LoginForm.sspStatusLabel.Text = "Logged into LJ server..."
            LoginForm.sspStatus.Refresh()
            frmParent.SetTitle(oReturned("name"))
            ' A non-empty "message" value from the login reply is shown to the user as it is.
            sVersion = oReturned("message")
            If sVersion <> "" Then
                MsgBox(sVersion, , "LiveJournal says...")
            End If

            LoginForm.sspStatusLabel.Text = "Getting moods..."
            LoginForm.sspStatus.Refresh()
            Dim moodmessage As New System.Text.StringBuilder()
            moodmessage.Append(GetLoginString("login"))
            ' Asking for moods newer than id 0 requests the full mood list, which ExtractMoods
            ' then copies into frmParent.Moods.
            moodmessage.Append("&getmoods=0")
            Dim oMoodReturned As ListDictionary = MessagesClass.SubmitMessage(moodmessage)
            If oMoodReturned("success") = "OK" Then
                ExtractMoods(oMoodReturned)
            Else
                MsgBox("Moods not obtained...")
            End If

            LoginForm.sspStatusLabel.Text = "Getting userpics..."
            LoginForm.sspStatus.Refresh()
            Dim picmessage As New System.Text.StringBuilder()
            picmessage.Append(GetLoginString("login"))
            ' Both flags are needed: ExtractPictures reads the keyword list (pickw_n) and the
            ' matching URL list (pickwurl_n) by the same index.
            picmessage.Append("&getpickws=1")
            picmessage.Append("&getpickwurls=1")
            Dim oPicReturned As ListDictionary = MessagesClass.SubmitMessage(picmessage)
            If oPicReturned("success") = "OK" Then
                ExtractPictures(oPicReturned)
            Else
                MsgBox("Userpics not obtained...")
            End If

            LoginForm.sspStatusLabel.Text = "Getting Friends List..."
            LoginForm.sspStatus.Refresh()
            GetFriends()

            LoginForm.sspStatusLabel.Text = ""
            LoginForm.sspStatus.Refresh()

            ' The fastserver flag comes from the first login reply, not from any of the later
            ' requests.
            frmParent.FastServer = (oReturned("fastserver") = "1")

            Dim oWebClass As New WebClass
            Try
                oWebClass.WebAuthenticate()
                ' The login only counts as successful once the web session exists as well. If
                ' WebAuthenticate throws, ljsession is cleared and False is returned, even though
                ' the protocol login worked.
                bSuccess = True
                frmParent.ljsession = True
            Catch ex As Exception
                frmParent.ljsession = False
                MsgBox("Attempt to log into LiveJournal web site unsucessful - try logging in again.")
                bSuccess = False
            End Try
        ElseIf oReturned("errmsg") = "" Then
            MsgBox("Logon attempt not successful:" & vbCrLf & "Server Error: Try again...")
            ' With no errmsg to show, every key and value of the reply is displayed, one message
            ' box per key.
            For Each itm As Object In oReturned.Keys
                MsgBox(itm & vbCrLf & oReturned(itm))
            Next
        Else
            MsgBox("Logon attempt not successful:" & vbCrLf & oReturned("errmsg"))
        End If

        Return bSuccess
    End Function
    ''' <summary>
    ''' Returns the server's challenge string, or "" when the reply lacks success=OK. An empty
    ''' challenge is still used by GetLoginString, and the request that follows is then expected to
    ''' fail.
    ''' </summary>
    Public Shared Function GetChallenge() As String
        'requests a challenge from the server for the challenge-response scenario
        Dim message As New System.Text.StringBuilder()
        message.Append("mode=getchallenge")
        Dim ReturnedDictionary As ListDictionary = MessagesClass.SubmitMessage(message)
        If ReturnedDictionary("success") = "OK" Then
            Return ReturnedDictionary("challenge")
        End If
        Return ""

    End Function
    ''' <summary>
    ''' Runs three requests in order: friends, friend-of, then the access list. Any failure shows a
    ''' message and returns before anything is loaded, so the form keeps its old data.
    ''' </summary>
    Public Shared Sub GetFriends()

        Dim mesgfriends As New System.Text.StringBuilder()
        Dim mesgfriendof As New System.Text.StringBuilder()
        Dim mesgaccess As New System.Text.StringBuilder()
        Dim oFriendsReturned As New ListDictionary
        Dim oFriendsOfReturned As New ListDictionary
        Dim oAccessReturned As New ListDictionary

        'get Friends
        mesgfriends.Append(GetLoginString("getfriends"))
        ' Asks for friends' birthdays as part of the friends list reply.
        mesgfriends.Append("&includebdays=1")
        oFriendsReturned = MessagesClass.SubmitMessage(mesgfriends)
        If oFriendsReturned("success") <> "OK" Then
            If oFriendsReturned("errmsg") <> "" Then
                MsgBox(oFriendsReturned("errmsg"))
            Else
                MsgBox("Server Error: Friends List not fetched." & vbCrLf & "Try clicking Refresh button.")
            End If
            Exit Sub
        End If

        'get FriendOf
        mesgfriendof.Append(GetLoginString("friendof"))
        oFriendsOfReturned = MessagesClass.SubmitMessage(mesgfriendof)
        If oFriendsOfReturned("success") <> "OK" Then
            If oFriendsOfReturned("errmsg") <> "" Then
                MsgBox(oFriendsOfReturned("errmsg"))
            Else
                MsgBox("Server Error: FriendsOf List not fetched." & vbCrLf & "Try clicking Refresh button.")
            End If
            Exit Sub
        End If

        'get Access lists
        mesgaccess.Append(GetLoginString("login"))
        ' The access list comes from a plain login call, whose reply holds the access_count and
        ' access_n fields that ExtractAccess reads.
        oAccessReturned = MessagesClass.SubmitMessage(mesgaccess)
        If oAccessReturned("success") <> "OK" Then
            If oAccessReturned("errmsg") <> "" Then
                MsgBox(oAccessReturned("errmsg"))
            Else
                MsgBox("Server Error: Access List not fetched." & vbCrLf & "Try clicking Refresh button.")
            End If
            Exit Sub
        End If

        ' ExtractAccess runs last and marks whatever rows grdFriends holds at that point.
        frmParent.LoadFriends(oFriendsReturned, oFriendsOfReturned)
        ExtractAccess(oAccessReturned)
    End Sub
    ''' <summary>
    ''' action must be "add", "edit" or "delete". Any other value sends no request and returns
    ''' False. On failure the server's errmsg is shown when present, otherwise a generic message.
    ''' </summary>
    Public Shared Function EditFriends(ByVal friend_username As String, ByVal action As String, ByVal bgColor As String, ByVal fgColor As String) As Boolean
        Dim bSuccess As Boolean = False
        Dim message As New System.Text.StringBuilder()
        message.Append(GetLoginString("editfriends"))

        If action = "add" Then
            ' The fixed slot number 100 names the single friend entry in this request. Only the
            ' username is encoded; the colour strings are sent as passed.
            message.Append(String.Format("&editfriend_add_100_user={0}", ConvertString(friend_username)))
            message.Append(String.Format("&editfriend_add_100_bg={0}", bgColor))
            message.Append(String.Format("&editfriend_add_100_fg={0}", fgColor))
            Dim oReturned As ListDictionary = MessagesClass.SubmitMessage(message)
            ' An add counts only if the server reports a non-zero friends_added. A reply of "0"
            ' shows the error path even though success is OK.
            If oReturned("success") = "OK" And oReturned("friends_added") <> "0" Then
                bSuccess = True
            Else
                If oReturned("errmsg") <> "" Then
                    MsgBox(oReturned("errmsg"))
                Else
                    MsgBox("Server Error: try again later." & vbCrLf & "(tried adding a Friend...)")
                End If
            End If
        ElseIf action = "edit" Then
            'LJ message for edit is identical to one for add - we go here if an add fails rather than an update.
            message.Append(String.Format("&editfriend_add_100_user={0}", ConvertString(friend_username)))
            message.Append(String.Format("&editfriend_add_100_bg={0}", bgColor))
            message.Append(String.Format("&editfriend_add_100_fg={0}", fgColor))
            Dim oReturned As ListDictionary = MessagesClass.SubmitMessage(message)
            If oReturned("success") = "OK" Then
                bSuccess = True
            Else
                If oReturned("errmsg") <> "" Then
                    MsgBox(oReturned("errmsg"))
                Else
                    MsgBox("Server Error: try again later." & vbCrLf & "(tried editing a Friend...)")
                End If
            End If

        ElseIf action = "delete" Then
            ' Deleting puts the encoded username into the field name itself, e.g. user "jo_b"
            ' gives "&editfriend_delete_jo%5fb=1".
            message.Append(String.Format("&editfriend_delete_{0}=1", ConvertString(friend_username)))
            Dim oReturned As ListDictionary = MessagesClass.SubmitMessage(message)
            If oReturned("success") = "OK" Then
                bSuccess = True
            Else
                If oReturned("errmsg") <> "" Then
                    MsgBox(oReturned("errmsg"))
                Else
                    MsgBox("Server Error: try again later." & vbCrLf & "(tried deleting a Friend...)")
                End If
            End If
        End If
        Return bSuccess
    End Function
    ''' <summary>
    ''' Builds a new-entry request from the editor's settings and returns True when the server
    ''' replies success=OK. Boolean options are sent only when True, so unset options take the
    ''' server's defaults.
    ''' </summary>
    Public Shared Function PostEvent(ByVal post As String, ByVal subject As String, ByVal mood As String, ByVal moodid As String, ByVal userpic As String, _
                                     ByVal security As String, ByVal securitymask As String, ByVal screening As String, ByVal adult As String, _
                                     ByVal commentScreen As Boolean, ByVal commentDisable As Boolean, ByVal emailDisable As Boolean, ByVal autoformatDisable As Boolean, _
                                     ByVal tags As String, ByVal journal As String, ByVal backDate As Boolean, ByVal postDate As DateTime) As Boolean
        Dim bSuccess As Boolean = False
        Dim message As New System.Text.StringBuilder()
        Dim sDay As String, sHour As String, sMin As String, sMonth As String, sYear As String

        ' Date parts are sent without zero-padding. Month 3 and minute 7 go out as "mon=3" and
        ' "min=7".
        sYear = postDate.Year.ToString
        sMonth = postDate.Month.ToString
        sDay = postDate.Day.ToString
        sHour = postDate.Hour.ToString
        sMin = postDate.Minute.ToString

        message.Append(GetLoginString("postevent"))
        ' "pc" tells the server the text uses CR LF line endings.
        message.Append("&lineendings=pc")
        message.Append(String.Format("&year={0}", sYear))
        message.Append(String.Format("&mon={0}", sMonth))
        message.Append(String.Format("&day={0}", sDay))
        message.Append(String.Format("&hour={0}", sHour))
        message.Append(String.Format("&min={0}", sMin))

        ' When backDate is set the backdated flag is added. The date fields are sent the same way
        ' in either case.
        If backDate Then message.Append("&prop_opt_backdated=1")

        If subject <> "" Then message.Append(String.Format("&subject={0}", ConvertString(subject)))
        message.Append(String.Format("&security={0}", security))
        ' allowmask is sent only with the "usemask" security level. With any other level the
        ' securitymask argument is ignored.
        If security = "usemask" Then
            message.Append(String.Format("&allowmask={0}", securitymask))
        End If
        ' Maps the screening menu text to the server's one-letter codes. Any other text adds no
        ' screening property.
        Select Case screening
            Case "No Screening"
                message.Append("&prop_opt_screening=N")
            Case "Screen Anonymous"
                message.Append("&prop_opt_screening=R")
            Case "Screen Non-Friends"
                message.Append("&prop_opt_screening=F")
            Case "Screen All"
                message.Append("&prop_opt_screening=A")
        End Select
        ' The literal "<default>" means the adult-content property is left out. Any other value is
        ' sent unencoded.
        If adult <> "<default>" Then
            message.Append(String.Format("&prop_adult_content={0}", adult))
        End If
        If mood <> "" Then
            message.Append(String.Format("&prop_current_mood={0}", ConvertString(mood)))
        End If
        If moodid <> "" Then
            message.Append(String.Format("&prop_current_moodid={0}", moodid))
        End If
        If userpic.Length > 0 Then
            ' An empty userpic sends nothing. "<default>" sends an empty keyword. Any other
            ' keyword is sent encoded.
            If userpic = "<default>" Then
                message.Append("&prop_picture_keyword=")
            Else
                message.Append(String.Format("&prop_picture_keyword={0}", ConvertString(userpic)))
            End If
        End If
        If commentScreen = True Then
            message.Append("&prop_hasscreened=1")
        End If
        If commentDisable = True Then
            message.Append("&prop_opt_nocomments=1")
        End If
        If emailDisable = True Then
            message.Append("&prop_opt_noemail=1")
        End If
        If autoformatDisable = True Then
            message.Append("&prop_opt_preformatted=1")
        End If
        If tags.Length > 0 Then
            message.Append(String.Format("&prop_taglist={0}", ConvertString(tags)))
        End If
        ' usejournal is always sent and is not encoded.
        message.Append(String.Format("&usejournal={0}", journal))

        ' The entry body is appended last. It is encoded like every other free-text field.
        message.Append(String.Format("&event={0}", ConvertString(post)))
        Dim oReturned As ListDictionary = MessagesClass.SubmitMessage(message)
        If oReturned("success") = "OK" Then
            bSuccess = True
        Else
            If oReturned("errmsg") <> "" Then
                MsgBox(oReturned("errmsg"))
            Else
                MsgBox("Server Error: try again later." & vbCrLf & "(tried sending a post...)")
            End If
        End If

        Return bSuccess
    End Function
    ''' <summary>
    ''' Same field mapping as PostEvent, but for an existing itemid. Every boolean option, the
    ''' subject and the tag list are always sent, so turning an option off or emptying a field
    ''' clears it on the server.
    ''' </summary>
    Public Shared Function EditEvent(ByVal itemid As String, ByVal post As String, ByVal subject As String, ByVal mood As String, ByVal moodid As String, ByVal userpic As String, _
                                     ByVal security As String, ByVal securitymask As String, ByVal screening As String, ByVal adult As String, _
                                     ByVal commentScreen As Boolean, ByVal commentDisable As Boolean, ByVal emailDisable As Boolean, ByVal autoformatDisable As Boolean, _
                                     ByVal tags As String) As Boolean
        Dim bSuccess As Boolean = False
        Dim message As New System.Text.StringBuilder()

        message.Append(GetLoginString("editevent"))
        message.Append(String.Format("&itemid={0}", itemid))
        message.Append("&lineendings=pc")
        ' The subject is sent even when empty, which replaces the stored subject.
        message.Append(String.Format("&subject={0}", ConvertString(subject)))

        message.Append(String.Format("&security={0}", security))
        If security = "usemask" Then
            message.Append(String.Format("&allowmask={0}", securitymask))
        End If
        Select Case screening
            Case "No Screening"
                message.Append("&prop_opt_screening=N")
            Case "Screen Anonymous"
                message.Append("&prop_opt_screening=R")
            Case "Screen Non-Friends"
                message.Append("&prop_opt_screening=F")
            Case "Screen All"
                message.Append("&prop_opt_screening=A")
        End Select
        If adult <> "<default>" Then message.Append(String.Format("&prop_adult_content={0}", adult))
        If mood <> "" Then
            message.Append(String.Format("&prop_current_mood={0}", ConvertString(mood)))
        End If
        If moodid <> "" Then
            message.Append(String.Format("&prop_current_moodid={0}", moodid))
        End If
        If userpic.Length > 0 Then
            If userpic = "<default>" Then
                message.Append("&prop_picture_keyword=")
            Else
                message.Append(String.Format("&prop_picture_keyword={0}", ConvertString(userpic)))
            End If
        End If
        If commentScreen = True Then
            message.Append("&prop_hasscreened=1")
        Else
            ' Explicit zeros are needed here: leaving a property out would keep the value stored
            ' on the entry.
            message.Append("&prop_hasscreened=0")
        End If
        If commentDisable = True Then
            message.Append("&prop_opt_nocomments=1")
        Else
            message.Append("&prop_opt_nocomments=0")
        End If
        If emailDisable = True Then
            message.Append("&prop_opt_noemail=1")
        Else
            message.Append("&prop_opt_noemail=0")
        End If
        If autoformatDisable = True Then
            message.Append("&prop_opt_preformatted=1")
        Else
            message.Append("&prop_opt_preformatted=0")
        End If
        If tags.Length > 0 Then
            message.Append(String.Format("&prop_taglist={0}", ConvertString(tags)))
        Else
            ' An empty taglist removes all tags from the entry.
            message.Append("&prop_taglist=")
        End If

        message.Append(String.Format("&event={0}", ConvertString(post)))
        Dim oReturned As ListDictionary = MessagesClass.SubmitMessage(message)
        If oReturned("success") = "OK" Then
            bSuccess = True
            ' After a successful edit the history list is rebuilt so it shows the changed entry.
            frmHistory.GenerateList()
        Else
            If oReturned("errmsg") <> "" Then
                MsgBox(oReturned("errmsg"))
            Else
                MsgBox("Server Error: try again later." & vbCrLf & "(tried sending an edited post...)")
            End If
        End If

        Return bSuccess
    End Function
    ''' <summary>
    ''' Returns the raw reply dictionary for the last lastn entries; the caller checks "success".
    ''' prefersubject and noprops make the server send subjects and leave out properties.
    ''' </summary>
    Public Shared Function GetEventsList(ByVal lastn As String, ByVal bBeforeDate As Boolean, ByVal dBeforeDate As DateTime) As ListDictionary
        Dim message As New System.Text.StringBuilder()
        message.Append(GetLoginString("getevents"))
        message.Append("&prefersubject=1")
        message.Append("&noprops=1")
        message.Append("&selecttype=lastn")
        message.Append(String.Format("&howmany={0}", lastn))
        If bBeforeDate Then
            ' beforedate is built as "year-MM-dd 00:00:00" with month and day padded to two
            ' digits. Month 1, day 7 gives "-01-07 00:00:00". The time is always midnight.
            message.Append(String.Format("&beforedate={0}-{1}-{2} 00:00:00", dBeforeDate.Year, dBeforeDate.Month.ToString.PadLeft(2, "0"), dBeforeDate.Day.ToString.PadLeft(2, "0")))
        End If
        Dim oReturned As ListDictionary = MessagesClass.SubmitMessage(message)
        Return oReturned
    End Function
    ''' <summary>
    ''' Fetches one entry by itemid with CR LF line endings, so the text fits the editor. The reply
    ''' is returned unchecked.
    ''' </summary>
    Public Shared Function GetEventsSingle(ByVal itemid As String) As ListDictionary
        Dim message As New System.Text.StringBuilder()
        message.Append(GetLoginString("getevents"))
        message.Append("&selecttype=one")
        message.Append(String.Format("&itemid={0}", itemid))
        message.Append("&lineendings=pc")
        Dim oReturned As ListDictionary = MessagesClass.SubmitMessage(message)
        Return oReturned
    End Function
    ''' <summary>
    ''' Unlike GetFriends, this sends the bare getfriends call without birthdays and returns the raw
    ''' reply for group editing.
    ''' </summary>
    Public Shared Function GetFriendsForGroups() As ListDictionary
        Dim message As New System.Text.StringBuilder()
        message.Append(GetLoginString("getfriends"))
        Dim oReturned As ListDictionary = MessagesClass.SubmitMessage(message)
        Return oReturned
    End Function
    Public Shared Function GetFriendGroups() As ListDictionary
        Dim message As New System.Text.StringBuilder()
        message.Append(GetLoginString("getfriendgroups"))
        Dim oReturned As ListDictionary = MessagesClass.SubmitMessage(message)
        Return oReturned
    End Function
    ''' <summary>
    ''' Builds one editfriendgroups change and returns the raw reply. An unknown action still sends
    ''' the call with only login fields.
    ''' </summary>
    Public Shared Function EditFriendGroups(ByVal action As String, ByVal groupnum As UInt32, ByVal groupname As String, _
                                            ByVal username As String, ByVal usermask As UInt32, ByVal isPublic As CheckState) As ListDictionary

        Dim message As New System.Text.StringBuilder()
        message.Append(GetLoginString("editfriendgroups"))
        Select Case action
            ' Adding and renaming are the same request: setting a name on group number groupnum.
            Case "add", "rename"
                message.Append(String.Format("&efg_set_{0}_name={1}", groupnum, ConvertString(groupname)))
            Case "delete"
                message.Append(String.Format("&efg_delete_{0}=1", CStr(groupnum)))
            Case "public"
                ' The name is sent again along with the public flag. An Indeterminate check state
                ' sends the name only.
                message.Append(String.Format("&efg_set_{0}_name={1}", CStr(groupnum), ConvertString(groupname)))
                If isPublic = CheckState.Checked Then
                    message.Append(String.Format("&efg_set_{0}_public=1", CStr(groupnum)))
                ElseIf isPublic = CheckState.Unchecked Then
                    message.Append(String.Format("&efg_set_{0}_public=0", CStr(groupnum)))
                End If
            Case "friend"
                ' Sets a friend's group membership bitmask; usermask goes out as a decimal number.
                ' The username here is not encoded.
                message.Append(String.Format("&editfriend_groupmask_{0}={1}", username, usermask))
        End Select
        Dim oReturned As ListDictionary = MessagesClass.SubmitMessage(message)
        Return oReturned

    End Function
    Public Shared Function CheckFriends() As ListDictionary
        Dim oMesg As New System.Text.StringBuilder()
        oMesg.Append(GetLoginString("checkfriends"))
        ' LastUpdate is read from frmParent and sent as it is, so the server can report changes
        ' since then.
        oMesg.Append(String.Format("&lastupdate={0}", frmParent.LastUpdate))
        Dim oReturned As ListDictionary = MessagesClass.SubmitMessage(oMesg)
        Return oReturned
    End Function
    ''' <summary>
    ''' Returns the start of every authenticated request: the mode name ljcall, the trimmed and
    ''' encoded username, and a challenge response instead of the password. The password itself is
    ''' never put in the message.
    ''' </summary>
    Public Shared Function GetLoginString(ByVal ljcall As String) As String
        Dim message As New System.Text.StringBuilder()

        Dim sUserName As String = frmParent.Username
        Dim sPassword As String = frmParent.Password

        Dim sChallenge As String = MessagesClass.GetChallenge()
        ' The response is MD5(challenge + MD5(password)), with both hashes as lowercase hex text.
        Dim sResponse As String = MessagesClass.ComputeMD5(sChallenge & MessagesClass.ComputeMD5(sPassword))


        message.Append(String.Format("mode={0}", ljcall))
        message.Append(String.Format("&user={0}", ConvertString(sUserName.Trim)))
        message.Append("&auth_method=challenge")
        message.Append(String.Format("&auth_challenge={0}", sChallenge))
        message.Append(String.Format("&auth_response={0}", sResponse))
        ' ver=1 comes last, so callers append their own "&name=value" pairs after it.
        message.Append("&ver=1")

        Return message.ToString
    End Function
    ''' <summary>
    ''' Hashes the UTF-8 bytes of plainText and returns 32 lowercase hex characters. Each byte is
    ''' padded to two digits, so byte 10 becomes "0a", not "a".
    ''' </summary>
    Private Shared Function ComputeMD5(ByVal plainText As String) As String
        'returns MD5 hash of string
        Using MD5serviceProvider As New MD5CryptoServiceProvider
            Dim hashedBytes As Byte() = MD5serviceProvider.ComputeHash(System.Text.Encoding.UTF8.GetBytes(plainText))
            Dim sBuilder As New System.Text.StringBuilder
            For Each oByte As Byte In hashedBytes
                sBuilder.Append(Convert.ToString(oByte, 16).PadLeft(2, "0"))
            Next
            Return (sBuilder.ToString)
        End Using
    End Function
    ''' <summary>
    ''' Encodes text one character at a time. ASCII letters and digits pass through, and every other
    ''' character goes through HttpUtility.UrlEncode. For example "a b&amp;c" becomes "a+b%26c", and
    ''' a non-ASCII letter becomes its UTF-8 percent escapes.
    ''' </summary>
    Private Shared Function ConvertString(ByVal SendString As String) As String

        Dim sBuilder As New System.Text.StringBuilder
        Dim oChar As Char
        ' \d matches any Unicode decimal digit, not only 0-9.
        Dim oRegEx As New System.Text.RegularExpressions.Regex("\d|[a-zA-Z]")

        For i As Integer = 0 To SendString.Length - 1
            oChar = SendString.ElementAt(i)
            If oRegEx.IsMatch(oChar) Then
                sBuilder.Append(oChar)
            Else
                sBuilder.Append(System.Web.HttpUtility.UrlEncode(CStr(oChar)))
            End If
        Next
        Return sBuilder.ToString
    End Function
    Public Shared Function SubmitMessage(ByVal message As System.Text.StringBuilder) As ListDictionary
        ' posts the message over HTTP

        Dim returnString As String = CommClass.ConnectToLJ(message.ToString)
        ' The reply is parsed whether or not the connection worked. An empty reply string becomes
        ' an empty dictionary.
        Dim ReturnDictionary As ListDictionary = MakeDictionary(returnString)

        Return ReturnDictionary

    End Function
    ''' <summary>
    ''' Reads the reply as alternating lines: a key line followed by its value line.
    ''' </summary>
    Private Shared Function MakeDictionary(ByVal returnString As String) As ListDictionary
        'converts a returned string into a dictionary
        Dim oListDictionary As New ListDictionary
        ' ".+" never matches a newline, so each match is one non-empty line. Blank lines are
        ' skipped, and a trailing carriage return stays part of the line.
        Dim oRegEx As New System.Text.RegularExpressions.Regex(".+")
        Dim itemKey As String = ""
        Dim itemValue As String = ""

        If returnString <> "" Then
            Dim oMatches As MatchCollection = oRegEx.Matches(returnString)
            Dim i As Integer
            ' Walks the lines in pairs. "success\nOK\nname\nJo\n" gives four matches and the
            ' entries success=OK and name=Jo. An odd last line has no value and is dropped.
            For i = 0 To oMatches.Count - 2 Step +2
                If i = oMatches.Count Then
                    Exit For
                Else
                    itemKey = oMatches.Item(i).ToString
                    itemValue = oMatches.Item(i + 1).ToString
                    ' ListDictionary.Add throws if a key repeats in the reply.
                    oListDictionary.Add(itemKey, itemValue)
                End If
            Next
        End If

        Return oListDictionary

    End Function
    Private Shared Sub ExtractMoods(ByVal returnDictionary As ListDictionary)
        ' The count arrives as text and is converted to Integer. A missing mood_count reads as
        ' Nothing, which converts to 0, so the loop is skipped.
        Dim nMoods As Integer = returnDictionary("mood_count")
        Dim sMoodName As String = ""
        Dim sMoodID As String = ""

        ' The list is cleared first, so it holds only the moods from this reply.
        frmParent.Moods.Clear()
        ' Reply fields are numbered from 1: mood_1_name and mood_1_id through mood_{count}_name
        ' and mood_{count}_id.
        For i As Integer = 1 To nMoods
            sMoodName = returnDictionary(String.Format("mood_{0}_name", i))
            sMoodID = returnDictionary(String.Format("mood_{0}_id", i))
            frmParent.Moods.Add(sMoodName, sMoodID)
        Next

    End Sub
    ''' <summary>
    ''' Downloads every userpic by URL into frmParent.UserPics under its keyword, then the default
    ''' picture. Each download is synchronous and runs in turn.
    ''' </summary>
    Public Shared Sub ExtractPictures(ByVal returnDictionary As ListDictionary)
        Dim nPictures As Integer = returnDictionary("pickw_count")
        Dim sUserPicName As String = ""
        Dim sUserPicURL As String = ""

        Try
            ' The list is cleared before downloading. If a download throws, the loop stops and the
            ' pictures already added stay in the list.
            frmParent.UserPics.Clear()
            For i As Integer = 1 To nPictures
                sUserPicName = returnDictionary(String.Format("pickw_{0}", i))
                sUserPicURL = returnDictionary(String.Format("pickwurl_{0}", i))
                Dim webreq As WebRequest = WebRequest.Create(sUserPicURL)
                Dim webresp As HttpWebResponse = DirectCast(webreq.GetResponse, HttpWebResponse)
                ' The picture is copied to memory, which the image keeps, so the response can close.
                Dim stream As New System.IO.MemoryStream()
                webresp.GetResponseStream().CopyTo(stream)
                webresp.Close()
                Dim img As System.Drawing.Image = System.Drawing.Image.FromStream(stream)
                frmParent.UserPics.Add(sUserPicName, img)
            Next

            ' A missing defaultpicurl reads as Nothing, which equals "", so no default picture is
            ' fetched and defaultUserPic keeps its old value.
            If returnDictionary("defaultpicurl") <> "" Then
                Dim webreq As WebRequest = WebRequest.Create(returnDictionary("defaultpicurl"))
                Dim webresp As HttpWebResponse = DirectCast(webreq.GetResponse, HttpWebResponse)
                Dim stream As New System.IO.MemoryStream()
                webresp.GetResponseStream().CopyTo(stream)
                webresp.Close()
                frmParent.defaultUserPic = System.Drawing.Image.FromStream(stream)
            End If

        Catch ex As Exception
            ' Any failure to download or decode an image ends up here, including a failure on the
            ' default picture.
            MsgBox("Userpic download from LiveJournal server failed - please log in again.")
        End Try
    End Sub
    ''' <summary>
    ''' Marks with "*" the friends-grid rows whose username is in the reply's access list. The whole
    ''' column is blanked first, so rows from an earlier run lose their marks.
    ''' </summary>
    Public Shared Sub ExtractAccess(ByVal returnDictionary As ListDictionary)
        Dim nCount As Integer = returnDictionary("access_count")
        Dim sAccessItem As String = ""

        'clear access column
        For rowctr As Integer = 0 To frmParent.grdFriends.RowCount - 1
            frmParent.grdFriends.Item("colAccess", rowctr).Value = ""
        Next

        ' Each access name is checked against every row, so the work grows with access_count times
        ' the number of rows. Names with no matching row are ignored.
        For i As Integer = 1 To nCount
            sAccessItem = returnDictionary(String.Format("access_{0}", i))
            For nRowCtr As Integer = 0 To frmParent.grdFriends.RowCount - 1
                ' Access names are matched against the username column. Only the first matching
                ' row is marked.
                If sAccessItem = frmParent.grdFriends.Item("colUsername", nRowCtr).Value Then
                    frmParent.grdFriends.Item("colAccess", nRowCtr).Value = "*"
                    Exit For
                End If
            Next
        Next

    End Sub
    ''' <summary>
    ''' Drops the alpha byte by masking to the low 24 bits and formats the rest as six uppercase hex
    ''' digits. Color.Red (ARGB FFFF0000) gives "#FF0000".
    ''' </summary>
    Public Shared Function ColorValueInHex(ByVal InputColor As System.Drawing.Color) As String
        Return "#" & (InputColor.ToArgb() And 16777215).ToString("X6")
    End Function
End Class
