Imports MultiLJ

''' <summary>Start, log in (challenge-response) and web sign-in.</summary>
Public Class LoginTests
    Inherits ServerTest

    <Fact>
    Public Sub StartShowsLoginDialogOverMdiMainWindow()
        Dim loginShown As Boolean
        Ui.Run(Sub()
                   ' Registered before the main window is shown, since showing it brings up the
                   ' login dialog; Cancel closes that dialog.
                   Ui.Answer(Of frmLogin)(Sub(f)
                                              loginShown = True
                                              f.btnCancel.PerformClick()
                                          End Sub)
                   Using main As New frmParent
                       main.Show()
                       Assert.True(main.IsMdiContainer)
                       ' Without a login, the friend-check timer stays off.
                       Assert.False(main.tmrCheckFriends.Enabled)
                   End Using
               End Sub)
        Assert.True(loginShown)
    End Sub

    <Fact>
    Public Sub LoginLoadsMoodsUserpicsFriendsAndTitle()
        Ui.Run(Sub()
                   Ui.Login("alice", "secret")
                   ' The title adds the account's full name after the program name; moods are
                   ' keyed by name, with their ids as text.
                   Assert.Equal("MultiLJ - Alice Example", Ui.Parent.Text)
                   Assert.Equal("2", Ui.Parent.Moods("tired"))
                   Assert.Equal(3, Ui.Parent.Moods.Count)
                   Assert.Equal(2, Ui.Parent.UserPics.Count)
                   Assert.NotNull(Ui.Parent.defaultUserPic)
                   Assert.NotNull(Ui.Row("bob"))
                   Assert.True(Ui.Parent.tmrCheckFriends.Enabled)
                   ' Web sign-in ran without failing; the next login logs the old session out first.
                   Assert.True(Ui.Parent.ljsession)
                   Ui.Login("alice", "secret")
                   Assert.True(Ui.Parent.ljsession)
               End Sub)
        ' The first message shown is the server's login message, and no message about attempting
        ' to log in appears.
        Assert.Equal("Welcome to the stand-in blog server.", Ui.Messages(0))
        Assert.DoesNotContain(Ui.Messages, Function(m) m.StartsWith("Attempt to log into"))
    End Sub

    <Fact>
    Public Sub WrongPasswordShowsServersErrmsg()
        Ui.Run(Sub()
                   Ui.Parent.Text = "MultiLJ"
                   ' A failed login leaves the title as it was and shows one message: the prefix
                   ' and the server's error text on separate lines.
                   Ui.Login("alice", "wrong")
                   Assert.Equal("MultiLJ", Ui.Parent.Text)
               End Sub)
        Assert.Equal("Logon attempt not successful:" & vbCrLf & "Invalid password", Ui.Messages.Single())
    End Sub
End Class
