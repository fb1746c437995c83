' Stand-in blog server for MultiLJ: serves the flat interface (POST /interface/flat) and the
' userpic images (GET /userpic/...) on 127.0.0.1, with challenge-response login, from state held
' in memory and seeded from seed.txt beside the program.
' Usage: BlogServer.exe [port] [check interval in seconds]; with no port, a free one is taken.
Imports System.Collections.Specialized
Imports System.Net
Imports System.Security.Cryptography
Imports System.Text
Imports System.Web

Module Server
    Class FriendLink
        Public User As String
        Public Bg As String
        Public Fg As String
        Public Mask As UInteger = 1
    End Class

    Class Account
        Public User, Password, Name, Type, Birthday, Message As String
        Public Friends As New List(Of FriendLink)
        Public Groups As New SortedDictionary(Of Integer, String())   ' number -> {name, public}
        Public Access As New List(Of String)
        Public Pickws As New List(Of String)
    End Class

    Class Entry
        Public ItemId As Integer
        Public Journal As String
        Public Time As Date
        Public Subject, Text, Security As String
        Public AllowMask As String = "0"
        Public Props As New SortedDictionary(Of String, String)
    End Class

    Const TimeFormat As String = "yyyy-MM-dd HH:mm:ss"
    ReadOnly Accounts As New Dictionary(Of String, Account)
    ReadOnly Entries As New List(Of Entry)
    ReadOnly Moods As New List(Of String())   ' {id, name}
    ReadOnly Challenges As New HashSet(Of String)
    ReadOnly Rng As New Random
    Dim NextItemId As Integer = 1
    Dim BaseUrl As String
    Dim CheckInterval As Integer = 60

    Function Main(ByVal args As String()) As Integer
        Dim port As Integer = If(args.Length > 0, CInt(args(0)), 0)
        If args.Length > 1 Then CheckInterval = CInt(args(1))
        If port = 0 Then
            Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
            probe.Start()
            port = DirectCast(probe.LocalEndpoint, IPEndPoint).Port
            probe.Stop()
        End If
        Seed(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "seed.txt"))
        BaseUrl = String.Format("http://127.0.0.1:{0}/", port)
        Dim listener As New HttpListener
        listener.Prefixes.Add(BaseUrl)
        listener.Start()
        Console.WriteLine("listening on {0}", BaseUrl)
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Try
                Handle(context)
            Catch ex As Exception
                Console.WriteLine("error: {0}", ex.Message)
                context.Response.StatusCode = 500
            End Try
            context.Response.Close()
        Loop
    End Function

    Sub Seed(ByVal path As String)
        For Each line As String In IO.File.ReadAllLines(path)
            If line.Trim = "" OrElse line.StartsWith("#") Then Continue For
            Dim f As String() = line.Split("|"c)
            Select Case f(0)
                Case "account"
                    Accounts(f(1)) = New Account With {.User = f(1), .Password = f(2), .Name = f(3), .Type = f(4), .Birthday = f(5), .Message = f(6)}
                Case "friend"
                    Accounts(f(1)).Friends.Add(New FriendLink With {.User = f(2), .Bg = f(3), .Fg = f(4), .Mask = CUInt(f(5))})
                Case "group"
                    Accounts(f(1)).Groups(CInt(f(2))) = {f(3), f(4)}
                Case "access"
                    Accounts(f(1)).Access.Add(f(2))
                Case "mood"
                    Moods.Add({f(1), f(2)})
                Case "userpic"
                    Accounts(f(1)).Pickws.Add(f(2))
                Case "entry"
                    AddEntry(f(1), Date.ParseExact(f(2), TimeFormat, Nothing), f(3), f(4), f(5), f(6))
            End Select
        Next
    End Sub

    Function AddEntry(ByVal journal As String, ByVal time As Date, ByVal subject As String, ByVal text As String, ByVal security As String, ByVal mask As String) As Entry
        Dim e As New Entry With {.ItemId = NextItemId, .Journal = journal, .Time = time, .Subject = subject, .Text = text, .Security = security, .AllowMask = mask}
        NextItemId += 1
        Entries.Add(e)
        Return e
    End Function

    Sub Handle(ByVal context As HttpListenerContext)
        Dim request As HttpListenerRequest = context.Request
        If request.HttpMethod = "GET" AndAlso request.Url.AbsolutePath.StartsWith("/userpic/") Then
            ' Every userpic is the same blank placeholder picture.
            Using pic As New Drawing.Bitmap(100, 100), ms As New IO.MemoryStream
                Drawing.Graphics.FromImage(pic).Clear(Drawing.Color.White)
                pic.Save(ms, Drawing.Imaging.ImageFormat.Png)
                context.Response.ContentType = "image/png"
                Send(context.Response, ms.ToArray())
            End Using
            Console.WriteLine("userpic {0}", request.Url.AbsolutePath)
            Return
        End If
        Dim body As String
        Using reader As New IO.StreamReader(request.InputStream, Encoding.UTF8)
            body = reader.ReadToEnd()
        End Using
        Dim form As NameValueCollection = HttpUtility.ParseQueryString(body)
        Dim reply As New List(Of KeyValuePair(Of String, String))
        Dim errmsg As String = Answer(form, reply)
        If errmsg Is Nothing Then
            reply.Insert(0, New KeyValuePair(Of String, String)("success", "OK"))
        Else
            reply.Clear()
            reply.Add(New KeyValuePair(Of String, String)("success", "FAIL"))
            reply.Add(New KeyValuePair(Of String, String)("errmsg", errmsg))
        End If
        Console.WriteLine("{0} {1} {2}", form("mode"), form("user"), If(errmsg, "OK"))
        Dim sb As New StringBuilder
        ' A key with an empty value is left out: the client reads the reply as pairs of non-empty lines.
        For Each kv In reply
            If kv.Value <> "" Then sb.Append(kv.Key).Append(vbLf).Append(kv.Value).Append(vbLf)
        Next
        Dim bytes As Byte() = Encoding.UTF8.GetBytes(sb.ToString())
        context.Response.ContentType = "text/plain; charset=utf-8"
        Send(context.Response, bytes)
    End Sub

    ''' <summary>Sends the body with its length and closes the connection, as the client asks for HTTP/1.0.</summary>
    Sub Send(ByVal response As HttpListenerResponse, ByVal bytes As Byte())
        response.KeepAlive = False
        response.ContentLength64 = bytes.Length
        response.OutputStream.Write(bytes, 0, bytes.Length)
    End Sub

    Function MD5Hex(ByVal text As String) As String
        Using md5 As MD5 = MD5.Create()
            Return String.Concat(md5.ComputeHash(Encoding.UTF8.GetBytes(text)).Select(Function(b) b.ToString("x2")))
        End Using
    End Function

    ''' <summary>Fills the reply for one request; returns the errmsg of a failure, or Nothing.</summary>
    Function Answer(ByVal form As NameValueCollection, ByVal reply As List(Of KeyValuePair(Of String, String))) As String
        Dim put = Sub(key As String, value As Object) reply.Add(New KeyValuePair(Of String, String)(key, If(value Is Nothing, "", value.ToString())))
        Dim mode As String = form("mode")
        If mode = "getchallenge" Then
            Dim challenge As String = String.Format("c0:{0}:{1}", Date.UtcNow.Ticks, Rng.Next())
            Challenges.Add(challenge)
            put("auth_scheme", "c0")
            put("challenge", challenge)
            ' expire_time says 60 seconds, yet this stub never drops a stored challenge for age,
            ' so it stays valid until its one use, unlike LiveJournal, which refuses a challenge
            ' once it has expired.
            put("expire_time", 60)
            Return Nothing
        End If

        ' Every other mode needs a valid, unused challenge and its response.
        Dim acct As Account = Nothing
        If Not Accounts.TryGetValue(form("user") & "", acct) OrElse acct.Password = "" Then Return "Invalid username"
        ' Only challenge-response is accepted here; the LiveJournal flat interface also accepts a
        ' clear password or an MD5-hashed one sent with the request, which this stub turns away
        ' with this error.
        If form("auth_method") <> "challenge" Then Return "Unknown authentication method"
        If Not Challenges.Remove(form("auth_challenge") & "") Then Return "Invalid or already used challenge"
        If form("auth_response") <> MD5Hex(form("auth_challenge") & MD5Hex(acct.Password)) Then Return "Invalid password"

        Select Case mode
            Case "login"
                put("name", acct.Name)
                put("message", acct.Message)
                ' fastserver is 1 for every account in this stub, so the client always sends its
                ' fast-server cookie; LiveJournal sends this only to accounts allowed on its fast
                ' servers.
                put("fastserver", 1)
                put("access_count", acct.Access.Count)
                For i As Integer = 1 To acct.Access.Count
                    put("access_" & i, acct.Access(i - 1))
                Next
                If form("getmoods") IsNot Nothing Then
                    Dim since As Integer = CInt(Val(form("getmoods")))
                    Dim newer = Moods.Where(Function(m) CInt(m(0)) > since).ToList()
                    put("mood_count", newer.Count)
                    For i As Integer = 1 To newer.Count
                        put(String.Format("mood_{0}_id", i), newer(i - 1)(0))
                        put(String.Format("mood_{0}_name", i), newer(i - 1)(1))
                    Next
                End If
                If form("getpickws") = "1" Then
                    put("pickw_count", acct.Pickws.Count)
                    For i As Integer = 1 To acct.Pickws.Count
                        put("pickw_" & i, acct.Pickws(i - 1))
                        If form("getpickwurls") = "1" Then put("pickwurl_" & i, String.Format("{0}userpic/{1}/{2}.png", BaseUrl, acct.User, i))
                    Next
                    If form("getpickwurls") = "1" AndAlso acct.Pickws.Count > 0 Then put("defaultpicurl", String.Format("{0}userpic/{1}/1.png", BaseUrl, acct.User))
                End If

            Case "getfriends"
                put("friend_count", acct.Friends.Count)
                For i As Integer = 1 To acct.Friends.Count
                    Dim link As FriendLink = acct.Friends(i - 1)
                    Dim other As Account = Accounts(link.User)
                    Dim p As String = String.Format("friend_{0}_", i)
                    put(p & "user", link.User)
                    put(p & "name", other.Name)
                    put(p & "bg", link.Bg)
                    put(p & "fg", link.Fg)
                    If other.Type = "community" Then put(p & "type", "community")
                    If form("includebdays") = "1" Then put(p & "birthday", other.Birthday)
                    put(p & "groupmask", link.Mask)
                Next

            Case "friendof"
                Dim fans = Accounts.Values.Where(Function(a) a.Friends.Any(Function(l) l.User = acct.User)).ToList()
                put("friendof_count", fans.Count)
                For i As Integer = 1 To fans.Count
                    Dim link As FriendLink = fans(i - 1).Friends.First(Function(l) l.User = acct.User)
                    Dim p As String = String.Format("friendof_{0}_", i)
                    put(p & "user", fans(i - 1).User)
                    put(p & "name", fans(i - 1).Name)
                    put(p & "bg", link.Bg)
                    put(p & "fg", link.Fg)
                    If fans(i - 1).Type = "community" Then put(p & "type", "community")
                Next

            Case "editfriends"
                For Each key As String In form.AllKeys.Where(Function(k) k IsNot Nothing)
                    Dim who As String = Nothing
                    If key.StartsWith("editfriend_delete_") Then who = key.Substring(18)
                    If key.StartsWith("editfriend_add_") AndAlso key.EndsWith("_user") Then who = form(key)
                    If who IsNot Nothing AndAlso Not Accounts.ContainsKey(who) Then Return String.Format("Invalid user: {0}", who)
                Next
                Dim added As Integer = 0
                For Each key As String In form.AllKeys.Where(Function(k) k IsNot Nothing)
                    If key.StartsWith("editfriend_delete_") Then
                        acct.Friends.RemoveAll(Function(l) l.User = key.Substring(18))
                    ElseIf key.StartsWith("editfriend_groupmask_") Then
                        Dim fail As String = SetMask(acct, key.Substring(21), form(key))
                        If fail IsNot Nothing Then Return fail
                    ElseIf key.StartsWith("editfriend_add_") AndAlso key.EndsWith("_user") Then
                        Dim slot As String = key.Substring(0, key.Length - 4)
                        Dim link As FriendLink = FindFriend(acct, form(key), added)
                        If form(slot & "bg") <> "" Then link.Bg = form(slot & "bg")
                        If form(slot & "fg") <> "" Then link.Fg = form(slot & "fg")
                    End If
                Next
                ' This stub sends back only the count; LiveJournal's editfriends reply also lists
                ' each added friend as friend_N_user and friend_N_name.
                put("friends_added", added)

            Case "postevent"
                Dim journal As String = If(form("usejournal") <> "", form("usejournal"), acct.User)
                If journal <> acct.User AndAlso Not acct.Access.Contains(journal) Then Return String.Format("You do not have access to post to {0}", journal)
                Dim time As New Date(CInt(form("year")), CInt(form("mon")), CInt(form("day")), CInt(form("hour")), CInt(form("min")), 0)
                Dim e As Entry = AddEntry(journal, time, form("subject") & "", form("event") & "", If(form("security"), "public"), If(form("allowmask"), "0"))
                SetProps(e, form)
                ' This stub sends back only itemid; LiveJournal's postevent reply also gives the
                ' entry's anum and url.
                put("itemid", e.ItemId)

            Case "editevent"
                Dim e As Entry = Entries.FirstOrDefault(Function(x) x.ItemId = CInt(Val(form("itemid"))) AndAlso x.Journal = acct.User)
                If e Is Nothing Then Return "Can't edit post: no such item"
                If form("event") = "" Then
                    Entries.Remove(e)
                Else
                    e.Text = form("event")
                    e.Subject = form("subject") & ""
                    e.Security = If(form("security"), "public")
                    e.AllowMask = If(form("allowmask"), "0")
                    SetProps(e, form)
                End If
                put("itemid", e.ItemId)

            Case "getevents"
                Dim own = Entries.Where(Function(x) x.Journal = acct.User).OrderByDescending(Function(x) x.Time).ThenByDescending(Function(x) x.ItemId)
                Dim found As List(Of Entry)
                ' Only the one and lastn select types are served here; LiveJournal's getevents
                ' also takes day, syncitems and multiple, which this stub answers with Invalid
                ' selecttype.
                If form("selecttype") = "one" Then
                    found = own.Where(Function(x) x.ItemId = CInt(Val(form("itemid")))).ToList()
                ElseIf form("selecttype") = "lastn" Then
                    Dim before As Date = Date.MaxValue
                    If form("beforedate") <> "" AndAlso Not Date.TryParseExact(form("beforedate"), TimeFormat, Nothing, System.Globalization.DateTimeStyles.None, before) Then
                        Return "Invalid beforedate"
                    End If
                    found = own.Where(Function(x) x.Time < before).Take(Math.Min(50, CInt(Val(If(form("howmany"), "20"))))).ToList()
                Else
                    Return "Invalid selecttype"
                End If
                put("events_count", found.Count)
                Dim nprop As Integer = 0
                For i As Integer = 1 To found.Count
                    Dim e As Entry = found(i - 1)
                    Dim p As String = String.Format("events_{0}_", i)
                    put(p & "itemid", e.ItemId)
                    put(p & "eventtime", e.Time.ToString(TimeFormat))
                    put(p & "event", HttpUtility.UrlEncode(If(form("prefersubject") = "1" AndAlso e.Subject <> "", e.Subject, e.Text)))
                    put(p & "subject", HttpUtility.UrlEncode(e.Subject))
                    If e.Security <> "public" Then put(p & "security", e.Security)
                    If e.Security = "usemask" Then put(p & "allowmask", e.AllowMask)
                    If form("noprops") <> "1" Then
                        For Each prop In e.Props
                            nprop += 1
                            put(String.Format("prop_{0}_itemid", nprop), e.ItemId)
                            put(String.Format("prop_{0}_name", nprop), prop.Key)
                            put(String.Format("prop_{0}_value", nprop), prop.Value)
                        Next
                    End If
                Next
                If form("noprops") <> "1" Then put("prop_count", nprop)

            Case "getfriendgroups"
                put("frgrp_maxnum", If(acct.Groups.Count = 0, 0, acct.Groups.Keys.Max()))
                For Each g In acct.Groups
                    put(String.Format("frgrp_{0}_name", g.Key), g.Value(0))
                    put(String.Format("frgrp_{0}_public", g.Key), g.Value(1))
                Next

            Case "editfriendgroups"
                For Each key As String In form.AllKeys.Where(Function(k) k IsNot Nothing)
                    Dim parts As String() = key.Split("_"c)
                    If key.StartsWith("efg_set_") AndAlso parts.Length = 4 Then
                        Dim n As Integer = CInt(parts(2))
                        If n < 1 OrElse n > 30 Then Return String.Format("Invalid group number: {0}", n)
                        If Not acct.Groups.ContainsKey(n) Then acct.Groups(n) = {"", "0"}
                        If parts(3) = "name" Then acct.Groups(n)(0) = form(key)
                        If parts(3) = "public" Then acct.Groups(n)(1) = If(form(key) = "1", "1", "0")
                    ElseIf key.StartsWith("efg_delete_") Then
                        Dim n As Integer = CInt(parts(2))
                        acct.Groups.Remove(n)
                        For Each link As FriendLink In acct.Friends
                            link.Mask = link.Mask And Not (1UI << n)
                        Next
                    ElseIf key.StartsWith("editfriend_groupmask_") Then
                        Dim fail As String = SetMask(acct, key.Substring(21), form(key))
                        If fail IsNot Nothing Then Return fail
                    End If
                Next

            Case "checkfriends"
                Dim friendJournals = acct.Friends.Select(Function(l) l.User).ToList()
                Dim newest = Entries.Where(Function(x) friendJournals.Contains(x.Journal)).Select(Function(x) x.Time).DefaultIfEmpty(Date.MinValue).Max()
                Dim last As String = newest.ToString(TimeFormat)
                Dim sent As Date
                put("lastupdate", last)
                put("new", If(Date.TryParseExact(form("lastupdate") & "", TimeFormat, Nothing, System.Globalization.DateTimeStyles.None, sent) AndAlso newest > sent, 1, 0))
                ' In this stub the interval is the fixed value from the command line (60 by
                ' default), whereas LiveJournal's server sets it itself.
                put("interval", CheckInterval)

            Case Else
                Return String.Format("Unknown method: {0}", mode)
        End Select
        Return Nothing
    End Function

    ''' <summary>The owner's link to a friend, made (and counted as added) when there is none.</summary>
    Function FindFriend(ByVal acct As Account, ByVal user As String, ByRef added As Integer) As FriendLink
        Dim link As FriendLink = acct.Friends.FirstOrDefault(Function(l) l.User = user)
        If link Is Nothing Then
            link = New FriendLink With {.User = user, .Bg = "#FFFFFF", .Fg = "#000000"}
            acct.Friends.Add(link)
            added += 1
        End If
        Return link
    End Function

    ''' <summary>Sets a friend's group mask; bit 0 stays set for every friend.</summary>
    Function SetMask(ByVal acct As Account, ByVal user As String, ByVal mask As String) As String
        Dim link As FriendLink = acct.Friends.FirstOrDefault(Function(l) l.User = user)
        If link Is Nothing Then Return String.Format("Not a friend: {0}", user)
        link.Mask = CUInt(mask) Or 1UI
        Return Nothing
    End Function

    ''' <summary>Stores the prop_* values; an empty or 0 value clears the property.</summary>
    Sub SetProps(ByVal e As Entry, ByVal form As NameValueCollection)
        For Each key As String In form.AllKeys
            If key Is Nothing OrElse Not key.StartsWith("prop_") Then Continue For
            If form(key) = "" OrElse form(key) = "0" Then
                e.Props.Remove(key.Substring(5))
            Else
                e.Props(key.Substring(5)) = form(key)
            End If
        Next
    End Sub
End Module
