''' <summary>
''' Logs in to LiveJournal in an invisible WebBrowser by chaining DocumentCompleted handlers, one
''' per page load. When frmParent.ljsession is True it first submits the logout page's form;
''' otherwise it goes straight to the login step. The login step loads login.bml, fills in
''' frmParent.Username and frmParent.Password, and submits. Each handler detaches itself before
''' attaching the next, so one page load advances exactly one step.
''' </summary>
Public Class WebClass
    Private webBrowser As New System.Windows.Forms.WebBrowser()

    Public Sub WebAuthenticate()
        webBrowser.ScriptErrorsSuppressed = True
        If frmParent.ljsession = True Then
            webBrowser.Navigate("http://www.livejournal.com")
            ' The handler is attached before the logout navigation so that the completed logout
            ' page triggers the submit.
            AddHandler webBrowser.DocumentCompleted, AddressOf Me.ContinueWebAuthenticate1
            webBrowser.Navigate("http://www.livejournal.com/logout.bml")
        Else
            ' Runs the login step directly, skipping logout; both arguments are Nothing because
            ' the handler never reads them.
            ContinueWebAuthenticate2(Nothing, Nothing)
        End If
    End Sub

    Private Sub ContinueWebAuthenticate1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs)
        ' DocumentCompleted fires on every load, so without this removal each later page would
        ' submit its first form again.
        RemoveHandler webBrowser.DocumentCompleted, AddressOf Me.ContinueWebAuthenticate1
        ' Login starts once the page that the logout post returns has loaded.
        AddHandler webBrowser.DocumentCompleted, AddressOf Me.ContinueWebAuthenticate2
        webBrowser.Document.Forms(0).InvokeMember("submit")
    End Sub

    Private Sub ContinueWebAuthenticate2(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs)
        RemoveHandler webBrowser.DocumentCompleted, AddressOf Me.ContinueWebAuthenticate2
        webBrowser.Navigate("https://www.livejournal.com")
        AddHandler webBrowser.DocumentCompleted, AddressOf Me.ContinueWebAuthenticate3
        webBrowser.Navigate("https://www.livejournal.com/login.bml")
    End Sub

    Private Sub ContinueWebAuthenticate3(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs)
        ' Relies on the login page having elements with ids user and password and on its first
        ' form being the login form.
        webBrowser.Document.GetElementById("user").InnerText = frmParent.Username
        webBrowser.Document.GetElementById("password").InnerText = frmParent.Password
        RemoveHandler webBrowser.DocumentCompleted, AddressOf Me.ContinueWebAuthenticate3
        webBrowser.Document.Forms(0).InvokeMember("submit")
    End Sub

End Class
