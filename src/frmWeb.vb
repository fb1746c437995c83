''' <summary>
''' Small browser window that opens BaseUrl, keeps txtUrl showing the current address and lblWebSite
''' showing the status text, and has back, forward, refresh and stop buttons. Before loading, going
''' back, going forward and refreshing, it deletes BaseUrl's WinINet cache entry so that page is
''' fetched again rather than served from the cache.
''' </summary>
Public Class frmWeb

    Private _baseUrl As String
    Public Property BaseUrl() As String
        Get
            Return _baseUrl
        End Get
        Set(ByVal Value As String)
            ' Underscores become hyphens, so "my_name" is stored as "my-name"; assigning Nothing
            ' throws because Replace is called on it.
            _baseUrl = Value.Replace("_"c, "-"c)
        End Set
    End Property

    ''' <summary>
    ''' Uses the ANSI export of the WinINet function, so the URL is passed as an ANSI string.
    ''' </summary>
    Private Declare Function DeleteUrlCacheEntry Lib "wininet.dll" Alias _
    "DeleteUrlCacheEntryA" (ByVal lpszUrlName As String) As Long

    Private Sub frmWebForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtUrl.Text = BaseUrl
        ' The cache entry is cleared before the first navigation so the first load comes from the
        ' network.
        DeleteUrlCacheEntry(BaseUrl)
        webBrowser.Navigate(txtUrl.Text)
    End Sub


    Private Sub webBrowser_Navigated(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatedEventArgs) Handles webBrowser.Navigated

        'Get address of link clicked
        Try
            ' Url can be Nothing, and any exception is shown in a message box instead of being
            ' raised.
            txtUrl.Text = webBrowser.Url.AbsoluteUri
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub webBrowser_StatusTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles webBrowser.StatusTextChanged
        lblWebSite.Text = webBrowser.StatusText
    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        ' Only BaseUrl's cache entry is deleted, not the entry for the page being returned to.
        DeleteUrlCacheEntry(BaseUrl)
        webBrowser.GoBack()
    End Sub

    Private Sub btnForward_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnForward.Click
        DeleteUrlCacheEntry(BaseUrl)
        webBrowser.GoForward()
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        DeleteUrlCacheEntry(BaseUrl)
        webBrowser.Refresh()
    End Sub

    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click
        webBrowser.Stop()
    End Sub

End Class
