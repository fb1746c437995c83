Imports MultiLJ

''' <summary>The journal web window.</summary>
Public Class WebTests
    Inherits ServerTest

    <Fact>
    Public Sub ViewJournalOpensOwnJournalOrSelectedFriends()
        Dim urls As New List(Of String)
        Ui.Run(Sub()
                   Ui.Login("alice", "secret")
                   Ui.Row("bob").Selected = True
                   Ui.Parent.mnuViewJournal.PerformClick()
                   Dim web As frmWeb = Ui.Child(Of frmWeb)()
                   urls.Add(web.txtUrl.Text)
                   ' The cache calls reach the wininet stand-in; the browser renders nothing under Mono.
                   web.btnRefresh.PerformClick()
                   web.btnBack.PerformClick()
                   web.btnForward.PerformClick()
                   web.btnStop.PerformClick()
                   Ui.Parent.mnuViewFriendJournal.PerformClick()
                   urls.Add(Ui.Child(Of frmWeb)().txtUrl.Text)
                   ' With no row selected the friend's item opens nothing.
                   Ui.Parent.grdFriends.ClearSelection()
                   Ui.Parent.mnuViewFriendJournal.PerformClick()
                   Assert.Equal(2, Ui.Parent.MdiChildren.OfType(Of frmWeb)().Count())
               End Sub)
        Assert.Equal({"http://alice.livejournal.com/", "http://bob.livejournal.com/"}, urls)
    End Sub
End Class
