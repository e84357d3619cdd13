' Stand-in for the communications server's FileServer web service that part CyvoFen.MELVAVEL.Wizards.Deployment calls
' (IFileServerService over WSHttpBinding with MTOM and no security). Mono's WCF host cannot read
' the MTOM requests Mono's client sends (the MIME headers arrive in the body), so this is a plain
' HTTP listener on 127.0.0.1 that unpacks the MIME parts, reads each request with part CyvoFen.MELVAVEL.Wizards.Deployment's own
' message contracts and answers in MTOM. It keeps what it receives in a folder:
'   SaveFile -> <folder>\<SiteNumber>\<file> (version = count of uploads of that name),
'   CreatePackagesWithSchedule -> <folder>\jobs\<job name>.xml, GetConcepts -> an empty list.
' Usage: mono FileServer.exe [url] [folder] (default http://127.0.0.1:8734/FileServer/ and the current folder).
Imports System.IO
Imports System.Net
Imports System.ServiceModel
Imports System.ServiceModel.Channels
Imports System.ServiceModel.Description
Imports System.Text
Imports CyvoFen.MELVAVEL.Wizards.Deployment.FileServer

Public Class FileServerStandIn
    Private Shared ReadOnly Latin1 As Encoding = Encoding.GetEncoding(28591)
    Private Shared ReadOnly Version As MessageVersion = MessageVersion.Soap12WSAddressing10
    Private Shared ReadOnly Encoder As MessageEncoder = New TextMessageEncodingBindingElement(Version, Encoding.UTF8).CreateMessageEncoderFactory().Encoder
    Private ReadOnly m_Folder As String
    Private ReadOnly m_Listener As New HttpListener
    Private ReadOnly m_Versions As New Dictionary(Of String, Long)(StringComparer.OrdinalIgnoreCase)

    Public Sub New(ByVal url As String, ByVal folder As String)
        m_Folder = folder
        m_Listener.Prefixes.Add(url)
    End Sub

    ''' <summary>
    ''' Starts listening on a background thread; Stop ends it.
    ''' </summary>
    Public Sub Start()
        m_Listener.Start()
        Dim t As New Threading.Thread(Sub()
                                          While m_Listener.IsListening
                                              Try
                                                  Handle(m_Listener.GetContext())
                                              Catch ex As Exception When m_Listener.IsListening
                                                  Console.WriteLine(ex.Message)
                                              Catch
                                              End Try
                                          End While
                                      End Sub) With {.IsBackground = True}
        t.Start()
    End Sub

    Public Sub [Stop]()
        m_Listener.Stop()
    End Sub

    Private Sub Handle(ByVal ctx As HttpListenerContext)
        Dim raw As String
        Using ms As New MemoryStream
            ctx.Request.InputStream.CopyTo(ms)
            raw = Latin1.GetString(ms.ToArray)
        End Using
        Dim request As System.ServiceModel.Channels.Message = Encoder.ReadMessage(New MemoryStream(Encoding.UTF8.GetBytes(Unpack(raw, ctx.Request.ContentType))), Integer.MaxValue)
        Dim action As String = request.Headers.Action
        Dim reply As Object
        Select Case action.Substring(action.LastIndexOf("/"c) + 1)
            Case "SaveFile"
                Dim upload As UpLoadFileInfo = CType(TypedMessageConverter.Create(GetType(UpLoadFileInfo), action).FromMessage(request), UpLoadFileInfo)
                Dim target As String = Path.Combine(m_Folder, upload.FileName.Replace("\"c, Path.DirectorySeparatorChar))
                Directory.CreateDirectory(Path.GetDirectoryName(target))
                Using f As FileStream = File.Create(target)
                    upload.FileByteStream.CopyTo(f)
                End Using
                m_Versions(upload.FileName) = If(m_Versions.ContainsKey(upload.FileName), m_Versions(upload.FileName), 0) + 1
                reply = New SaveFileResponse("Saved", True, New FsFileInfo With {.Filename = upload.FileName, .Filesize = New FileInfo(target).Length, .[Date] = Now, .Version = m_Versions(upload.FileName)})
            Case "CreatePackagesWithSchedule"
                Dim job As CreatePackagesWithScheduleRequest = CType(TypedMessageConverter.Create(GetType(CreatePackagesWithScheduleRequest), action).FromMessage(request), CreatePackagesWithScheduleRequest)
                Directory.CreateDirectory(Path.Combine(m_Folder, "jobs"))
                Using w As Xml.XmlWriter = Xml.XmlWriter.Create(Path.Combine(m_Folder, "jobs", job.jobName & ".xml"), New Xml.XmlWriterSettings With {.Indent = True})
                    w.WriteStartElement("Job")
                    w.WriteAttributeString("Name", job.jobName)
                    w.WriteAttributeString("Description", job.jobDescription)
                    Call New Runtime.Serialization.DataContractSerializer(GetType(Schedule)).WriteObject(w, job.schedule)
                    Call New Runtime.Serialization.DataContractSerializer(GetType(List(Of PackageDTO))).WriteObject(w, job.packageDTOs)
                    w.WriteEndElement()
                End Using
                reply = New CreatePackagesWithScheduleResponse With {.CreatePackagesWithScheduleResult = True}
            Case "GetConcepts"
                reply = New GetConceptsResponse(New List(Of ConceptDTO))
            Case Else
                ctx.Response.StatusCode = 501
                ctx.Response.Close()
                Return
        End Select
        Console.WriteLine("{0} answered", action)
        Dim answer As System.ServiceModel.Channels.Message = TypedMessageConverter.Create(reply.GetType, action & "Response").ToMessage(reply, Version)
        answer.Headers.RelatesTo = request.Headers.MessageId
        Dim envelope As New MemoryStream
        Encoder.WriteMessage(answer, envelope)
        Const boundary As String = "uuid:fileserver-stand-in"
        Dim body As String = "--" & boundary & vbCrLf & "Content-ID: <http://tempuri.org/0>" & vbCrLf & "Content-Transfer-Encoding: 8bit" & vbCrLf &
            "Content-Type: application/xop+xml;charset=utf-8;type=""application/soap+xml""" & vbCrLf & vbCrLf & Encoding.UTF8.GetString(envelope.ToArray) & vbCrLf & "--" & boundary & "--" & vbCrLf
        ctx.Response.ContentType = "multipart/related; type=""application/xop+xml""; start=""<http://tempuri.org/0>""; boundary=""" & boundary & """; start-info=""application/soap+xml"""
        Dim bytes As Byte() = Encoding.UTF8.GetBytes(body)
        ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
        ctx.Response.Close()
    End Sub

    ''' <summary>
    ''' Returns the SOAP envelope of an MTOM request with every xop:Include replaced by the
    ''' base64 text of the MIME part it names. The boundary comes from the HTTP header, or from
    ''' the MIME header at the start of the body.
    ''' </summary>
    Private Shared Function Unpack(ByVal raw As String, ByVal contentType As String) As String
        Dim header As String = If(contentType IsNot Nothing AndAlso contentType.Contains("boundary="), contentType, raw.Substring(0, Math.Max(0, raw.IndexOf(vbCrLf & vbCrLf))))
        Dim m As RegularExpressions.Match = RegularExpressions.Regex.Match(header, "boundary=""?([^"";\r\n]+)")
        If Not m.Success Then Return Encoding.UTF8.GetString(Latin1.GetBytes(raw))
        Dim parts As New List(Of String)
        For Each part As String In raw.Split(New String() {"--" & m.Groups(1).Value}, StringSplitOptions.None)
            If part.Contains(vbCrLf & vbCrLf) AndAlso Not part.StartsWith("--") Then parts.Add(part)
        Next
        Dim root As String = parts.First(Function(p) p.Contains("Envelope"))
        Dim envelope As String = Encoding.UTF8.GetString(Latin1.GetBytes(root.Substring(root.IndexOf(vbCrLf & vbCrLf) + 4).TrimEnd(ControlChars.Cr, ControlChars.Lf)))
        Return RegularExpressions.Regex.Replace(envelope, "<(\w+:)?Include[^>]*href=""cid:([^""]+)""[^>]*/>",
            Function(x)
                Dim id As String = Uri.UnescapeDataString(x.Groups(2).Value)
                Dim p As String = parts.First(Function(q) q.Contains("<" & id & ">"))
                Dim data As String = p.Substring(p.IndexOf(vbCrLf & vbCrLf) + 4)
                If data.EndsWith(vbCrLf) Then data = data.Substring(0, data.Length - 2)
                Return Convert.ToBase64String(Latin1.GetBytes(data))
            End Function)
    End Function

    Public Shared Sub Main(ByVal args As String())
        Dim url As String = If(args.Length > 0, args(0), "http://127.0.0.1:8734/FileServer/")
        Dim server As New FileServerStandIn(url, If(args.Length > 1, args(1), "."))
        server.Start()
        Console.WriteLine("FileServer stand-in listening at {0}; Enter stops it.", url)
        Console.ReadLine()
        server.Stop()
    End Sub
End Class
