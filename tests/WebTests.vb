Imports System.Diagnostics
Imports System.Net
Imports System.Windows.Forms
Imports Xunit

' Runs the web service stand-in from stubs/ on a free port of this machine and sends the program's
' requests to it, as the README's start command does through http_proxy.
Public Class WebServiceStandIn
    Implements IDisposable

    ''' <summary>
    ''' Lines are added on the process's output-reading thread and read by the tests, so each lookup
    ''' in Received locks the list itself.
    ''' </summary>
    Public ReadOnly Output As New List(Of String)
    Public ReadOnly Proxy As WebProxy
    Private ReadOnly Service As Process

    Public Sub New()
        ' Listening on port 0 lets the system pick a free port; the listener is stopped at once so
        ' WebService.exe can bind that port.
        Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        ' The path is quoted so spaces in it survive, and the port is the only other argument;
        ' output is redirected so its lines can be collected.
        Service = Process.Start(New ProcessStartInfo("mono", """" & IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "WebService.exe") & """ " & port) With {
            .UseShellExecute = False, .RedirectStandardOutput = True})
        ' e.Data is Nothing when the output ends, so Output can hold Nothing entries, which
        ' Received skips.
        AddHandler Service.OutputDataReceived, Sub(s, e)
                                                   SyncLock Output
                                                       Output.Add(e.Data)
                                                   End SyncLock
                                               End Sub
        Service.BeginOutputReadLine()
        Proxy = New WebProxy("http://127.0.0.1:" & port)
        Dim started As DateTime = DateTime.Now
        ' The first printed line is taken as the sign that the process is listening; after 20
        ' seconds the constructor returns anyway, and a slow start then shows up as failed
        ' requests.
        Do Until Output.Count > 0 OrElse DateTime.Now - started > TimeSpan.FromSeconds(20)
            Threading.Thread.Sleep(100)
        Loop
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' xUnit disposes a class fixture once all tests of the class have run, so one process
        ' serves every WebTests test.
        Service.Kill()
    End Sub
End Class

' Sends the visit count to a closed port of this machine and every other request to the stand-in.
Public Class VisitCountLost
    Implements IWebProxy

    Private ReadOnly StandIn As Uri

    Public Sub New(ByVal standIn As Uri)
        Me.StandIn = standIn
    End Sub

    Public Property Credentials As ICredentials Implements IWebProxy.Credentials

    Public Function GetProxy(ByVal destination As Uri) As Uri Implements IWebProxy.GetProxy
        ' Only requests whose path ends in statvisithwbo.php go to port 9; every other request
        ' goes to the address given to the constructor.
        Return If(destination.AbsolutePath.EndsWith("statvisithwbo.php"), New Uri("http://127.0.0.1:9"), StandIn)
    End Function

    ''' <summary>
    ''' Returning False sends every request through GetProxy.
    ''' </summary>
    Public Function IsBypassed(ByVal host As Uri) As Boolean Implements IWebProxy.IsBypassed
        Return False
    End Function
End Class

' Check for updates and the error report, against the stand-in.
Public Class WebTests
    Inherits ProgramTest
    Implements IClassFixture(Of WebServiceStandIn)

    Private ReadOnly Web As WebServiceStandIn

    Public Sub New(ByVal web As WebServiceStandIn)
        Me.Web = web
        ' The proxy is set again for each test because WithoutTheServerBothDialogsSayItAndStayOpen
        ' replaces it.
        WebRequest.DefaultWebProxy = web.Proxy
    End Sub

    ' Whether the stand-in has printed a line holding text, within five seconds.
    Private Function Received(ByVal text As String) As Boolean
        ' Fifty tries 100 ms apart make the five seconds; the lock is released during each sleep
        ' so the reader thread can add lines.
        For i As Integer = 1 To 50
            SyncLock Web.Output
                If Web.Output.Any(Function(line) line IsNot Nothing AndAlso line.Contains(text)) Then Return True
            End SyncLock
            Threading.Thread.Sleep(100)
        Next
        Return False
    End Function

    <Fact>
    Public Sub CheckForUpdatesShowsTheWebVersionAndKeepsTheStartupChoice()
        ' The setting starts True so that unchecking the box and cancelling proves the change is
        ' saved.
        Settings.UpdateAtStartUp = True
        Dim dialog As New dlgWebUpdate With {.CheckNow = True}
        dialog.Show()

        Assert.Equal("1.1.0.0", dialog.LBWebVersion.Text)
        Assert.Equal(Format(#11/30/2026#, Globalization.CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern), dialog.LBReleaseDate.Text)
        Assert.True(dialog.GroupBox1.Visible)
        ' Proves the update check sent its query to the process, not only that the dialog shows a
        ' version.
        Assert.True(Received("lang=EN&lic=D"))
        dialog.CBUpdateAtStartUp.Checked = False
        dialog.Cancel_Button.PerformClick()
        Assert.False(Settings.UpdateAtStartUp)
    End Sub

    <Fact>
    Public Sub CheckForUpdatesFromTheMenuStillWorksAfterAnEarlierDialogIsCollected()
        Dialogs("ScanFolders") = Sub(f) f.Close()
        MainForm.Show()
        ' The first menu click opens a dialog that is closed at once, leaving it for the
        ' collector.
        Dialogs("dlgWebUpdate") = Sub(f) f.Close()
        MainForm.UpdateToolStripMenuItem.PerformClick()
        Dim version As String = Nothing
        Dialogs("dlgWebUpdate") = Sub(f)
                                      ' Collecting and running finalizers before the check means
                                      ' anything left by the first dialog is gone while the second
                                      ' one works.
                                      GC.Collect()
                                      GC.WaitForPendingFinalizers()
                                      Dim update As dlgWebUpdate = CType(f, dlgWebUpdate)
                                      Try
                                          update.BTCheck.PerformClick()
                                          version = update.LBWebVersion.Text
                                      Finally
                                          update.Close()
                                      End Try
                                  End Sub
        MainForm.UpdateToolStripMenuItem.PerformClick()

        Assert.Equal("1.1.0.0", version)
        Assert.Empty(Messages)
    End Sub

    Private Function SendError(ByVal message As String) As ErrorManage
        ' TextBox1 holds the details typed by the user, which reach the process as details=.
        Dim dialog As New ErrorManage With {.Message = message, .Source = "Tests", .StackTrace = "at Here"}
        dialog.Show()
        dialog.TextBox1.Text = "while testing"
        dialog.BTSendError.PerformClick()
        Return dialog
    End Function

    <Fact>
    Public Sub AnErrorReportIsSentAndAnsweredFromTheKnownErrors()
        Dim dialog As ErrorManage = SendError("Could not find a part of the path '/nowhere'.")

        ' The description is the message, a blank line, then the source.
        Assert.Equal("Could not find a part of the path '/nowhere'." & vbCrLf & vbCrLf & "Tests", dialog.LBErrDescription.Text)
        Assert.Equal({"This error is known: the folder to scan must exist. A fix is on its way."}, Messages)
        Assert.Equal(DialogResult.Cancel, dialog.DialogResult)
        Assert.True(Received("details=while testing"))
    End Sub

    <Fact>
    Public Sub AFixedErrorNamesTheVersionThatFixedIt()
        ' Any question put to the user is answered No in this test.
        MessageAnswer = DialogResult.No
        SendError("Index was outside the bounds of the array.")

        Assert.StartsWith("This error is fixed since version 1.1.0.0.", Messages.Single())
    End Sub

    <Fact>
    Public Sub WithoutTheServerBothDialogsSayItAndStayOpen()
        ' Every request now goes to port 9, so both the update check and the error report get no
        ' answer.
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:9")
        Dim update As New dlgWebUpdate
        update.Show()
        update.BTCheck.PerformClick()
        Dim report As ErrorManage = SendError("Boom")

        ' One message per dialog, and both dialogs stay open and usable.
        Assert.Equal(2, Messages.Count)
        Assert.All(Messages, Sub(m) Assert.StartsWith("Problem accessing the internet", m))
        Assert.True(update.BTCheck.Visible)
        Assert.True(report.BTSendError.Enabled)
        Assert.False(report.IsDisposed)

        ' A visit count that gets no answer leaves the versions shown.
        WebRequest.DefaultWebProxy = New VisitCountLost(Web.Proxy.Address)
        ' Only the visit count fails now; the version still shows and the message count stays at
        ' 2, so a lost visit count adds no message.
        update.BTCheck.PerformClick()
        Assert.Equal("1.1.0.0", update.LBWebVersion.Text)
        Assert.True(update.GroupBox1.Visible)
        Assert.Equal(2, Messages.Count)
    End Sub
End Class
