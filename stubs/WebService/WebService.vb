' Stand-in for the web servers that Report Organizer calls for its update check (uprodate.xml,
' the update pages, the statvisithwbo.php visit counter) and its error reports (geterror.php),
' which can't be reached here. It serves this machine on port 8765 (or the first argument); with
' http_proxy pointing at it, Mono's WebClient sends it the program's requests with their URLs
' unchanged. Mono's HttpListener matches those foreign hosts only under a wildcard prefix, which
' listens on every interface, so requests from other machines are refused. Pages come from the
' www folder beside it; error reports are answered from knownerrors.xml. Each visit and error
' report is written to the console.
Imports System.IO
Imports System.Net
Imports System.Text

Module WebService
    Private ReadOnly Folder As String = AppDomain.CurrentDomain.BaseDirectory
    Private Visits As Integer

    Sub Main(ByVal args As String())
        Dim port As String = If(args.Length > 0, args(0), "8765")
        Dim listener As New HttpListener
        listener.Prefixes.Add("http://+:" & port & "/")
        listener.Start()
        Console.WriteLine("Web service stand-in on port " & port)
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Dim status As Integer = 200
            Dim body As String
            Try
                If Not IPAddress.IsLoopback(context.Request.RemoteEndPoint.Address) Then Throw New UnauthorizedAccessException("This machine only.")
                body = Answer(context.Request, status)
            Catch ex As Exception
                status = 500
                body = ex.Message
            End Try
            Dim bytes As Byte() = Encoding.UTF8.GetBytes(body)
            context.Response.StatusCode = status
            context.Response.ContentLength64 = bytes.Length
            context.Response.OutputStream.Write(bytes, 0, bytes.Length)
            context.Response.Close()
        Loop
    End Sub

    Private Function Answer(ByVal request As HttpListenerRequest, ByRef status As Integer) As String
        Dim name As String = Path.GetFileName(request.Url.AbsolutePath)
        Select Case name
            Case "statvisithwbo.php"
                Visits += 1
                Console.WriteLine("Visit " & Visits & ": " & request.Url.Query)
                Return Visits.ToString()
            Case "geterror.php"
                Return AnswerError(request.QueryString)
        End Select
        Dim file As String = Path.Combine(Folder, "www", name)
        If name = "" OrElse Not IO.File.Exists(file) Then
            status = 404
            Return "Not found: " & request.Url.ToString()
        End If
        Return IO.File.ReadAllText(file)
    End Function

    ' The answer is one ErrorInfo row: Fixed Y with the version that fixed a known error, E for a
    ' known error not fixed yet, N and a thank-you for any other error.
    Private Function AnswerError(ByVal query As Specialized.NameValueCollection) As String
        Dim message As String = query("message")
        Console.WriteLine("Error report: message=" & message & " | source=" & query("source") & " | details=" & query("details") &
                          " | version=" & query("version") & " | lang=" & query("lang") & " | lic=" & query("lic") & " | win=" & query("win") &
                          " | stacktrace=" & query("stacktrace"))
        Dim known As New DataSet
        known.ReadXml(Path.Combine(Folder, "knownerrors.xml"))
        Dim answer As New DataSet
        Dim info As DataTable = answer.Tables.Add("ErrorInfo")
        info.Columns.Add("UserMessage")
        info.Columns.Add("FixedVersion")
        info.Columns.Add("Fixed")
        For Each row As DataRow In known.Tables("KnownError").Rows
            If message IsNot Nothing AndAlso message.Contains(CStr(row("Message"))) Then
                info.Rows.Add(row("UserMessage"), row("FixedVersion"), row("Fixed"))
                Return answer.GetXml()
            End If
        Next
        info.Rows.Add("Thank you for sending this error. We will work on fixing it.", "", "N")
        Return answer.GetXml()
    End Function
End Module
