' Collects diagnostics for one exception and sends them to a remote error-reporting service. The
' exception comes through the constructor or the property. ExceptionDataSet then gathers running
' processes, OS details, hardware figures and the exception chain into a four-table DataSet, and
' ExceptionReportXML serialises that set. ReportException saves a full-desktop screenshot and the
' XML next to the executable, then passes the XML and the image bytes to the SOAP client, turning
' any failure of the call into False. The shared ReportException does all of this in one call:
' construct, report, dispose.
Imports System.Text
Imports System.Drawing
Imports System.Drawing.Imaging

Public Class ErrorReport
    Implements IDisposable

    ''' <summary>
    ''' The exception may be Nothing here, but ExceptionDataSet, and so ReportException, throws
    ''' until one is set.
    ''' </summary>
    Public Sub New(ByVal ex As Exception)
        Me.Exception = ex
    End Sub

#Region "Properties"

    Private m_Exception As Exception = Nothing
    <System.ComponentModel.Browsable(True), System.ComponentModel.Category("Default")> _
    <System.ComponentModel.Description("Gets or Sets the internal exception")> _
    Public Property Exception() As Exception
        Get
            Return Me.m_Exception
        End Get
        Set(ByVal value As Exception)
            Me.m_Exception = value
        End Set
    End Property

    ''' <summary>
    ''' Each read takes a new screenshot and returns a new Bitmap, which the caller owns and must
    ''' dispose, as ReportException does with Using.
    ''' </summary>
    Public ReadOnly Property ScreenCapture() As Image
        Get
            ' The size is the rectangle that bounds every screen, copied from its top-left corner.
            ' For example, two 1920x1080 screens side by side give a 3840x1080
            ' bitmap.
            Dim Width As Integer = 0
            Dim Height As Integer = 0
            ' Starting from the primary screen keeps its area even before the loop runs. The union
            ' can have negative coordinates, for instance with a monitor to the left of the
            ' primary one, which is why bounds.X and bounds.Y are used as the source corner rather
            ' than zero.
            Dim bounds As Rectangle = Screen.PrimaryScreen.Bounds

            For Each scr As Screen In Screen.AllScreens
                bounds = Rectangle.Union(bounds, scr.Bounds)
                Width = bounds.Width
                Height = bounds.Height
            Next

            Dim bm As New Bitmap(Width, Height)

            Using g As Graphics = Graphics.FromImage(bm)
                ' Copies the desktop area that starts at the union's top-left into the bitmap's
                ' origin, so pixel (0,0) of the image is the leftmost, topmost point of the
                ' desktop.
                g.CopyFromScreen(bounds.X, bounds.Y, 0, 0, bm.Size)
            End Using

            Return bm
        End Get
    End Property

    ''' <summary>
    ''' Builds a fresh DataSet on every read, so the process list, memory and disk figures are
    ''' sampled at that moment, and two reads in a row can differ.
    ''' </summary>
    Public ReadOnly Property ExceptionDataSet() As DataSet
        Get
            If Me.Exception Is Nothing Then
                Throw New InvalidOperationException("You must first set the exception to call an error report")
            End If

            Dim ds As New DataSet("ExceptionReport")
            With ds
                .Tables.Add("CurrentProcesses")
                With .Tables("CurrentProcesses")
                    ' Attribute mapping writes each column as an XML attribute of its row element.
                    ' The ExceptionDetails columns keep the default element mapping, so long stack
                    ' traces come out as child elements.
                    .Columns.Add("ProcessName").ColumnMapping = MappingType.Attribute
                    ' One row per running process, holding its name only. Mono reads a name only when it
                    ' is asked for and throws for a process that has ended since the list was taken: that
                    ' process is no longer running and gets no row.
                    For Each Process As System.Diagnostics.Process In System.Diagnostics.Process.GetProcesses
                        Try
                            .Rows.Add(New Object() {Process.ProcessName})
                        Catch ex As InvalidOperationException
                        End Try
                    Next
                End With

                .Tables.Add("OSInfo")
                With .Tables("OSInfo")
                    .Columns.Add("Platform").ColumnMapping = MappingType.Attribute
                    .Columns.Add("Language").ColumnMapping = MappingType.Attribute
                    .Columns.Add("OSVersionString").ColumnMapping = MappingType.Attribute
                    .Columns.Add("Major").ColumnMapping = MappingType.Attribute
                    .Columns.Add("Minor").ColumnMapping = MappingType.Attribute
                    .Columns.Add("MajorRevision").ColumnMapping = MappingType.Attribute
                    .Columns.Add("MinorRevision").ColumnMapping = MappingType.Attribute
                    .Columns.Add("Build").ColumnMapping = MappingType.Attribute
                    .Columns.Add("ComputerName").ColumnMapping = MappingType.Attribute
                    ' Values are given in column order, so adding or reordering a column above
                    ' needs the same change in this array. The version parts are numbers stored in
                    ' untyped string columns.
                    .Rows.Add(New Object() {My.Computer.Info.OSPlatform, _
                                            My.Computer.Info.InstalledUICulture.ToString, _
                                            Environment.OSVersion.ToString, _
                                            Environment.OSVersion.Version.Major, _
                                            Environment.OSVersion.Version.Minor, _
                                            Environment.OSVersion.Version.MajorRevision, _
                                            Environment.OSVersion.Version.MinorRevision, _
                                            Environment.OSVersion.Version.Build, _
                                            Environment.MachineName})
                End With

                .Tables.Add("HardwareInfo")
                With .Tables("HardwareInfo")
                    .Columns.Add("CPUSpeed").ColumnMapping = MappingType.Attribute
                    .Columns.Add("Memory").ColumnMapping = MappingType.Attribute
                    .Columns.Add("MemoryAvailable").ColumnMapping = MappingType.Attribute
                    .Columns.Add("HardDriveSize").ColumnMapping = MappingType.Attribute
                    .Columns.Add("HardDriveAvailable").ColumnMapping = MappingType.Attribute

                    Dim DefaultDrive As System.IO.DriveInfo = Nothing
                    ' Picks the first fixed drive whose root is a case-insensitive prefix of the
                    ' system folder path. For example, with a system folder of
                    ' C:\Windows\system32, the drive with root C:\ matches, while a removable or
                    ' network drive never does.
                    For Each d As System.IO.DriveInfo In My.Computer.FileSystem.Drives
                        If d.DriveType = IO.DriveType.Fixed AndAlso _
                            System.Environment.GetFolderPath(Environment.SpecialFolder.System).ToLower.StartsWith(d.RootDirectory.ToString.ToLower) Then
                            DefaultDrive = d
                            Exit For
                        End If
                    Next
                    ' Off Windows there is no system folder: the program's drive is taken.
                    If DefaultDrive Is Nothing Then DefaultDrive = New System.IO.DriveInfo(System.IO.Path.GetPathRoot(Application.ExecutablePath))

                    ' The five values line up with the five columns above. The CPU speed comes
                    ' from the registry and is empty off Windows.
                    .Rows.Add(New Object() {Me.GetCPUSpeed, _
                                            My.Computer.Info.TotalPhysicalMemory, _
                                            My.Computer.Info.AvailablePhysicalMemory, _
                                            DefaultDrive.TotalSize, _
                                            DefaultDrive.TotalFreeSpace})
                End With

                .Tables.Add("ExceptionDetails")
                With .Tables("ExceptionDetails")
                    .Columns.Add("Message")
                    .Columns.Add("HelpLink")
                    .Columns.Add("Source")
                    .Columns.Add("TargetSite")
                    .Columns.Add("StackTrace")
                    ' Called last, once the columns exist, so each exception in the chain becomes
                    ' one row with its values in column order.
                    Me.RecurseException(Me.Exception, ds.Tables("ExceptionDetails"))
                End With
            End With

            Return ds
        End Get
    End Property

    ''' <summary>
    ''' WriteSchema puts an inline schema before the data, so a reader can rebuild all four tables
    ''' with their column layout. The DataSet, and every sample in it, is rebuilt on each read.
    ''' </summary>
    Public ReadOnly Property ExceptionReportXML() As String
        Get
            Dim sw = New IO.StringWriter()
            Me.ExceptionDataSet.WriteXml(sw, XmlWriteMode.WriteSchema)
            Return sw.ToString
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Walks the InnerException chain recursively, outermost first, and stops when InnerException
    ''' is Nothing. An exception that wraps one inner exception yields two rows.
    ''' </summary>
    Private Sub RecurseException(ByVal ex As Exception, ByVal table As DataTable)
        If ex IsNot Nothing Then
            'get stringbuilder with targetsite data
            Dim arguments As New StringBuilder
            ' Without a TargetSite the column gets an empty string; otherwise it reads as module,
            ' reflected type and method, for example "Some.dll, SomeType.SomeMethod".
            If ex.TargetSite IsNot Nothing Then
                arguments.Append(ex.TargetSite.Module.Name)
                arguments.Append(", ")
                arguments.Append(ex.TargetSite.ReflectedType.ToString)
                arguments.Append(".")
                arguments.Append(ex.TargetSite.Name)
            End If

            table.Rows.Add(New Object() {ex.Message, _
                                         ex.HelpLink, _
                                         ex.Source, _
                                         arguments.ToString, _
                                         ex.StackTrace})

            Me.RecurseException(ex.InnerException, table)
        End If
    End Sub

    ''' <summary>
    ''' Reads the first processor's registry entry. The numeric value is converted to its decimal
    ''' text, and a missing value gives Nothing rather than an empty string.
    ''' </summary>
    Private Function GetCPUSpeed() As String
        Dim appreg As Microsoft.Win32.RegistryKey
        Dim reg As Microsoft.Win32.RegistryKey
        Dim value As String = String.Empty
        appreg = Microsoft.Win32.Registry.LocalMachine
        reg = appreg.OpenSubKey("HARDWARE\DESCRIPTION\SYSTEM\CentralProcessor\0")
        ' The key exists only on Windows; elsewhere the speed stays empty.
        If reg Is Nothing Then Return value
        value = CType(reg.GetValue("~Mhz"), String)
        reg.Close()

        Return value
    End Function

    ''' <summary>
    ''' Each call writes two new files beside the executable and sends the report once. Failures
    ''' while capturing or writing the files are not caught and reach the caller; only the web
    ''' service call is turned into False.
    ''' </summary>
    Public Function ReportException() As Boolean
        Dim ErrorReportCount As Integer
        Dim fileName As String
        Dim xmlFileName As String
        Dim ErrorReportReported As Boolean = False

        '------------------------------------------------------------
        'Create Screen Capture
        ErrorReportCount = System.IO.Directory.GetFiles(System.IO.Path.GetDirectoryName(Application.ExecutablePath) + "/", "ErrorReport*.jpg").Length
        ' The number is the count of files already matching the pattern: with ErrorReport0.jpg and
        ' ErrorReport1.jpg present, the new file is ErrorReport2.jpg. The XML file below is
        ' numbered from its own count.
        fileName = String.Format(System.IO.Path.GetDirectoryName(Application.ExecutablePath) + "/ErrorReport{0}.jpg", ErrorReportCount)
        Using capture As Image = Me.ScreenCapture
            capture.Save(fileName, System.Drawing.Imaging.ImageFormat.Jpeg)
        End Using

        '------------------------------------------------------------
        'Create XML
        ErrorReportCount = System.IO.Directory.GetFiles(System.IO.Path.GetDirectoryName(Application.ExecutablePath) + "/", "ErrorReport*.xml").Length
        xmlFileName = String.Format(System.IO.Path.GetDirectoryName(Application.ExecutablePath) + "/ErrorReport{0}.xml", ErrorReportCount)
        ' The XML is written before sending, so a copy stays on disk even when the service call
        ' fails.
        System.IO.File.WriteAllText(xmlFileName, Me.ExceptionReportXML)
        '------------------------------------------------------------
        'Send Data to Server via WebService
        Using svc As New CyvoFen.Desktop.ErrorReporting.ErrorReporting()
            Try
                ' The screenshot is read back from the JPEG just saved, and ExceptionReportXML
                ' builds the report again, so its samples are taken a second time.
                ErrorReportReported = svc.ReportError(Me.ExceptionReportXML, System.IO.File.ReadAllBytes(fileName))
            Catch ex As Exception
                ' Any exception from the call, such as a network or SOAP fault, is reported as
                ' False instead of propagating.
                ErrorReportReported = False
            End Try
        End Using

        Return ErrorReportReported
    End Function
    ''' <summary>
    ''' The instance is disposed whether the report finishes or throws.
    ''' </summary>
    Public Shared Function ReportException(ByVal ex As Exception) As Boolean
        Dim ReportCompleted As Boolean = False
        Using Report As New ErrorReport(ex)
            ReportCompleted = Report.ReportException
        End Using
        Return ReportCompleted
    End Function


#Region " IDisposable Support "
    ''' <summary>
    ''' Set by the first Dispose call, so later calls find it True and skip the guarded block.
    ''' </summary>
    Private disposedValue As Boolean = False        ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
            End If
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' Do not change or add Overridable to these methods.
    ' Put cleanup code in Dispose(ByVal disposing As Boolean) above.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

#End Region

End Class
