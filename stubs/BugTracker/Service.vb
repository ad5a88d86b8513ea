' Stand-in for the bug tracker's ReportBug web service, which can't be had here. It listens with
' HttpListener at the address of the setting BugReport_BugTracker_ReportBug, takes each SOAP Report
' request as it comes (the caller's Windows sign-in is not checked), appends its six fields as one
' line to the report file, prints that line and answers ReportResult true.
Imports System.Net
Imports System.Xml

Public Module Service

    Public Sub Main(ByVal args As String())
        Dim listener As HttpListener = Start(If(args.Length > 0, args(0), "reports.txt"))
        Console.WriteLine("Bug tracker stand-in at " & Global.BugReport.My.MySettings.Default.BugReport_BugTracker_ReportBug)
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

    ' Starts listening and answers requests on a background thread until the listener is stopped.
    Public Function Start(ByVal reportFile As String) As HttpListener
        Dim url As New Uri(Global.BugReport.My.MySettings.Default.BugReport_BugTracker_ReportBug)
        Dim listener As New HttpListener()
        listener.Prefixes.Add(url.GetLeftPart(UriPartial.Authority) & "/")
        listener.Start()
        Dim worker As New Threading.Thread(Sub()
                                               While listener.IsListening
                                                   Dim context As HttpListenerContext
                                                   Try
                                                       context = listener.GetContext()
                                                   Catch ex As HttpListenerException
                                                       Exit While
                                                   End Try
                                                   Answer(context, reportFile)
                                               End While
                                           End Sub)
        worker.IsBackground = True
        worker.Start()
        Return listener
    End Function

    Private Sub Answer(ByVal context As HttpListenerContext, ByVal reportFile As String)
        Dim request As New XmlDocument()
        request.Load(context.Request.InputStream)
        Dim fields As New List(Of String)
        For Each name As String In New String() {"domain", "login", "computer", "application", "message", "stack"}
            Dim field As XmlNode = request.SelectSingleNode("//*[local-name()='Report']/*[local-name()='" & name & "']")
            fields.Add(If(field Is Nothing, "", field.InnerText.Replace(vbCr, "").Replace(vbLf, "\n")))
        Next
        Dim line As String = String.Join(vbTab, fields)
        IO.File.AppendAllText(reportFile, line & Environment.NewLine)
        Console.WriteLine(line)

        Dim answer As Byte() = Text.Encoding.UTF8.GetBytes("<?xml version=""1.0"" encoding=""utf-8""?>" &
            "<soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/""><soap:Body>" &
            "<ReportResponse xmlns=""http://tempuri.org/""><ReportResult>true</ReportResult></ReportResponse>" &
            "</soap:Body></soap:Envelope>")
        context.Response.ContentType = "text/xml; charset=utf-8"
        context.Response.ContentLength64 = answer.Length
        context.Response.OutputStream.Write(answer, 0, answer.Length)
        context.Response.Close()
    End Sub

End Module
