Imports System.Diagnostics
Imports System.IO

''' <summary>
''' Base of the tests: starts the stand-in blog server from stubs/ on a free loopback port with a
''' one-second check interval, points the program's setting at it, and stops it afterwards.
''' </summary>
Public MustInherit Class ServerTest
    Implements IDisposable

    Private ReadOnly _server As Process

    Protected Sub New()
        Dim output As DirectoryInfo = New FileInfo(GetType(ServerTest).Assembly.Location).Directory
        Dim root As String = output.Parent.Parent.Parent.Parent.FullName
        Dim exe As String = Path.Combine(root, "stubs", "BlogServer", "bin", output.Parent.Name, output.Name, "BlogServer.exe")
        _server = Process.Start(New ProcessStartInfo("mono", String.Format("""{0}"" 0 1", exe)) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim url As String = _server.StandardOutput.ReadLine().Replace("listening on ", "")
        MultiLJ.My.MySettings.Default("FlatInterfaceUrl") = url & "interface/flat"
        ' frmPost reads its icons from the working directory, as the program's start command sets it.
        Environment.CurrentDirectory = output.FullName
        Ui.Reply = DialogResult.Yes
        Ui.Messages.Clear()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.Run(Sub()
                   Ui.Parent.tmrCheckFriends.Stop()
                   For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                       If f IsNot Ui.Parent Then f.Close()
                   Next
               End Sub)
        _server.Kill()
        _server.WaitForExit()
    End Sub
End Class
