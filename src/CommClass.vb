' Sends a form-encoded body by HTTP POST to the address in My.Settings.FlatInterfaceUrl and
' returns the full response body as a string. When frmParent.FastServer is set, a cookie named
' ljfastserver goes with the request. Any exception is shown to the user in a message box rather
' than raised. Callers therefore get an empty string on failure and must treat it as no reply.
Imports System.IO
Imports System.Net

Public Class CommClass

    '''
    ''' Establishes connection between client and server.
    '''
    Public Shared Function ConnectToLJ(ByVal SendString As String) As String

        ' Stays empty unless the response is read to the end, so an empty string is what callers
        ' get after any error.
        Dim RetStr As String = ""

        Try
            Dim request As HttpWebRequest = WebRequest.Create(My.Settings.FlatInterfaceUrl)
            request.Method = "POST"
            request.ContentType = "application/x-www-form-urlencoded"
            request.ProtocolVersion = HttpVersion.Version10
            request.ContentLength = SendString.Length

            If frmParent.FastServer Then
                Dim FastCookie As Cookie = New System.Net.Cookie("ljfastserver", "1")
                FastCookie.Domain = "www.livejournal.com"
                Dim cookieJar As CookieContainer = New CookieContainer
                cookieJar.Add(FastCookie)
                request.CookieContainer = cookieJar
            End If

            ' The body must be written and the stream closed before GetResponse is called, because
            ' the request is only sent after that.
            Dim writer As StreamWriter = New StreamWriter(request.GetRequestStream())
            Using (writer)
                writer.Write(SendString)
                writer.Close()
            End Using

            'Do the request and get the response.
            Dim response As HttpWebResponse = request.GetResponse
            If response Is Nothing Then
                Throw New InvalidOperationException("There was an error receiving a response from the LJ server.")
            End If

            Dim rd As StreamReader = New StreamReader(response.GetResponseStream)
            Using (rd)
                RetStr = rd.ReadToEnd

                rd.Close()
            End Using
        Catch ex As Exception
            MsgBox(String.Format("Error in Internet communications - it's possible that you've lost{0}your connection to the Internet. If this happens with some frequency, report{0}the following to MultiLJ support:{0}{0}{1}", vbCrLf, ex))

        End Try

        Return RetStr

    End Function

End Class
