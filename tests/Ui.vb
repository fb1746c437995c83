Imports System.Reflection
Imports System.Threading

''' <summary>
''' Runs the program's forms on one UI thread (My.Forms keeps a default instance per thread),
''' answers the dialogs that the tests ask for and every message box, keeping its text.
''' </summary>
Public NotInheritable Class Ui
    Private Shared _invoker As Control
    Private Shared ReadOnly Handlers As New List(Of Func(Of Form, Boolean))
    Private Shared ReadOnly Answered As New List(Of Form)
    ''' <summary>The texts of the message boxes shown, oldest first.</summary>
    Public Shared ReadOnly Messages As New List(Of String)
    ''' <summary>An exception thrown in a handler or an event while a test ran; Run throws it.</summary>
    Private Shared _failure As Exception
    ''' <summary>The answer every message box gets.</summary>
    Public Shared Reply As DialogResult = DialogResult.Yes

    ''' <summary>Starts the UI thread on first use; a type initializer would deadlock with it.</summary>
    Private Shared Sub Start()
        If _invoker IsNot Nothing Then Return
        Dim ready As New ManualResetEvent(False)
        Dim thread As New Thread(
            Sub()
                AddHandler Application.ThreadException, Sub(s, e) _failure = If(_failure, e.Exception)
                _invoker = New Control()
                Dim handle As IntPtr = _invoker.Handle
                Dim watcher As New System.Windows.Forms.Timer With {.Interval = 30}
                AddHandler watcher.Tick, AddressOf Watch
                watcher.Start()
                ready.Set()
                Application.Run()
            End Sub)
        thread.SetApartmentState(ApartmentState.STA)
        thread.IsBackground = True
        thread.Start()
        ready.WaitOne()
    End Sub

    Public Shared ReadOnly Property Parent As MultiLJ.frmParent
        Get
            Return MultiLJ.My.MyProject.Forms.frmParent
        End Get
    End Property

    ''' <summary>Runs the action on the UI thread and waits for it, at most a minute.</summary>
    Public Shared Sub Run(ByVal action As Action)
        Start()
        _failure = Nothing
        Dim done As IAsyncResult = _invoker.BeginInvoke(New MethodInvoker(
            Sub()
                Try
                    action()
                Catch ex As Exception
                    _failure = If(_failure, ex)
                End Try
            End Sub))
        If Not done.AsyncWaitHandle.WaitOne(TimeSpan.FromMinutes(1)) Then Throw New TimeoutException("The UI thread did not finish.")
        If _failure IsNot Nothing Then Throw New Exception(_failure.Message, _failure)
    End Sub

    ''' <summary>
    ''' The next visible form of type T gets this handler, run by a timer of its own, so that the
    ''' dialogs it opens in turn are answered too.
    ''' </summary>
    Public Shared Sub Answer(Of T As Form)(ByVal handler As Action(Of T))
        ' A default instance shown again is a new dialog to answer.
        Answered.RemoveAll(Function(f) TypeOf f Is T)
        Handlers.Add(Function(f As Form)
                         If Not TypeOf f Is T Then Return False
                         Dim once As New System.Windows.Forms.Timer With {.Interval = 1}
                         AddHandler once.Tick, Sub()
                                                   once.Stop()
                                                   Try
                                                       handler(DirectCast(f, T))
                                                   Catch ex As Exception
                                                       _failure = If(_failure, ex)
                                                       f.Close()
                                                   End Try
                                               End Sub
                         once.Start()
                         Return True
                     End Function)
    End Sub

    Private Shared Sub Watch(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Visible OrElse Answered.Contains(f) Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                Answered.Add(f)
                Messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                f.DialogResult = Reply
                Continue For
            End If
            Dim handler As Func(Of Form, Boolean) = Handlers.FirstOrDefault(Function(h) h(f))
            If handler IsNot Nothing Then
                Handlers.Remove(handler)
                Answered.Add(f)
            End If
        Next
        Answered.RemoveAll(Function(f) f.IsDisposed OrElse Not f.Visible)
    End Sub

    ''' <summary>Lets the message loop run until the condition holds, for at most ten seconds.</summary>
    Public Shared Function WaitFor(ByVal condition As Func(Of Boolean)) As Boolean
        Dim until As Date = Now.AddSeconds(10)
        While Not condition() AndAlso Now < until
            Application.DoEvents()
            Thread.Sleep(10)
        End While
        Return condition()
    End Function

    ''' <summary>Logs in through frmLogin as the user would: from the main window's start, or its Login menu.</summary>
    Public Shared Sub Login(ByVal user As String, ByVal password As String)
        Answer(Of MultiLJ.frmLogin)(
            Sub(f)
                f.txtUsername.Text = user
                f.txtPassword.Text = password
                f.btnLogin.PerformClick()
                If f.DialogResult <> DialogResult.OK Then f.btnCancel.PerformClick()
            End Sub)
        If Parent.Visible Then Parent.mnuLogin.PerformClick() Else Parent.Show()
    End Sub

    ''' <summary>The grid row of a user, or Nothing.</summary>
    Public Shared Function Row(ByVal user As String) As DataGridViewRow
        Return Parent.grdFriends.Rows.Cast(Of DataGridViewRow)().FirstOrDefault(Function(r) CStr(r.Cells("colUsername").Value) = user)
    End Function

    Public Shared Function Child(Of T As Form)() As T
        Return Parent.MdiChildren.OfType(Of T)().LastOrDefault()
    End Function
End Class
