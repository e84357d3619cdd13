' Stand-in for the error-report web service (ErrorReporting.asmx, SOAP operation ReportError)
' that the desktop's ErrorReporting client calls. It listens on 127.0.0.1 and keeps each report
' it receives as Report<N>.xml (the Data text) and Report<N>.jpg (the screen capture) in its
' data folder, answering True.
' Start: mono ErrorReportingService.exe --port 8731 --data <folder>
Public Class ErrorReportingService
    Private Shared ReadOnly Soap As XNamespace = "http://schemas.xmlsoap.org/soap/envelope/"
    Private Shared ReadOnly Service As XNamespace = "http://reports.example/ErrorReporting"

    Private ReadOnly m_Listener As New HttpListener
    Private ReadOnly m_Folder As String

    Public Sub New(ByVal port As Integer, ByVal folder As String)
        m_Folder = folder
        Directory.CreateDirectory(folder)
        m_Listener.Prefixes.Add(String.Format("http://127.0.0.1:{0}/", port))
    End Sub

    Public Shared Sub Main(ByVal args As String())
        Dim port As Integer = 8731
        Dim folder As String = "ErrorReports"
        For i As Integer = 0 To args.Length - 2
            If args(i) = "--port" Then port = Integer.Parse(args(i + 1))
            If args(i) = "--data" Then folder = args(i + 1)
        Next
        Dim service As New ErrorReportingService(port, folder)
        Console.WriteLine("Error-report service stand-in on 127.0.0.1:{0}, reports in {1}", port, Path.GetFullPath(folder))
        service.Start()
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

    ''' <summary>Starts listening and answers requests on a background thread.</summary>
    Public Sub Start()
        m_Listener.Start()
        Dim t As New Threading.Thread(AddressOf Serve) With {.IsBackground = True}
        t.Start()
    End Sub

    Public Sub [Stop]()
        m_Listener.Close()
    End Sub

    Private Sub Serve()
        While m_Listener.IsListening
            Dim context As HttpListenerContext
            Try
                context = m_Listener.GetContext()
            Catch ex As Exception
                Return
            End Try
            Dim request As XElement = XDocument.Load(context.Request.InputStream).Root.Element(Soap + "Body").Element(Service + "ReportError")
            Dim n As Integer = Directory.GetFiles(m_Folder, "Report*.xml").Length
            File.WriteAllText(Path.Combine(m_Folder, String.Format("Report{0}.xml", n)), request.Element(Service + "Data").Value)
            File.WriteAllBytes(Path.Combine(m_Folder, String.Format("Report{0}.jpg", n)), Convert.FromBase64String(request.Element(Service + "ScreenCapture").Value))
            Dim answer As New XDocument(New XElement(Soap + "Envelope", New XAttribute(XNamespace.Xmlns + "soap", Soap.NamespaceName),
                New XElement(Soap + "Body", New XElement(Service + "ReportErrorResponse", New XElement(Service + "ReportErrorResult", "true")))))
            Dim bytes As Byte() = Text.Encoding.UTF8.GetBytes(answer.ToString())
            context.Response.ContentType = "text/xml; charset=utf-8"
            context.Response.OutputStream.Write(bytes, 0, bytes.Length)
            context.Response.Close()
        End While
    End Sub
End Class
