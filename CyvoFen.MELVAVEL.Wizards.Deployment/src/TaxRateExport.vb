' Writes one XML data file per site into a build folder, then copies each site's build files into
' a deployment folder looked up from a database. Both Export overloads clear Errors, Messages and
' SiteList, record the sites and call ExportIt, which serializes a poSiItemMaintenance into
' BuildPath\SiteNumber\FldsFlgs.xml through XmlFragmentWriter. Save must follow Export, since it
' walks the SiteList that Export filled. Errors and Messages collect results across these calls
' for the caller, and Concept and FileName must be set before Save because the folder lookup reads
' them.
Imports Cyvofen.MELVAVEL.DataObjects
Imports CyvoFen.MELVAVEL.DataObjects.XMLExport
Imports Cyvofen.MELVAVEL.DataObjects.Enumerators
Imports Cyvofen.MELVAVEL.DataCollections
Imports System.IO
Imports System.Text
Imports System.Xml

Public Class TaxRateExport
    Implements IDisposable

    ''' <summary>
    ''' Raised once per site by the group overload, before that site is exported.
    ''' </summary>
    Public Event Status(ByVal value As String)


    Dim m_Concept As Concept = Nothing
    Dim m_GroupId As Guid = Guid.Empty
    Dim m_SiteId As Guid = Guid.Empty
    Dim m_BuildPath As String = String.Empty
    ''' <summary>
    ''' Nothing here means DateTime.MinValue, which the dateTimeStamp getter treats as not yet set.
    ''' </summary>
    Dim m_dateTimeStamp As DateTime = Nothing
    Dim m_SiteList As New List(Of Site)
    Dim m_Errors As New List(Of String)
    Dim m_Messages As New List(Of String)
    Dim m_FileName As String = String.Empty

    Public Property Concept() As Concept
        Get
            Return m_Concept
        End Get
        Set(ByVal value As Concept)
            ' Stores a new Concept built from the given one's ID and loaded, not the caller's
            ' instance.
            If value IsNot Nothing Then
                m_Concept = New Concept(value.ID)
                m_Concept.Load(False)
            Else
                m_Concept = Nothing
            End If
        End Set
    End Property

    Public Property GroupId() As Guid
        Get
            Return m_GroupId
        End Get
        Set(ByVal value As Guid)
            m_GroupId = value
        End Set
    End Property

    Public Property SiteId() As Guid
        Get
            Return m_SiteId
        End Get
        Set(ByVal value As Guid)
            m_SiteId = value
        End Set
    End Property

    Public Property BuildPath() As String
        Get
            Return m_BuildPath
        End Get
        Set(ByVal value As String)
            m_BuildPath = value
        End Set
    End Property

    Public Property dateTimeStamp() As DateTime
        Get
            ' True only while the field equals DateTime.MinValue, so the first read stamps Now and
            ' keeps it; every site exported afterwards gets the same stamp until it is set again.
            If Not m_dateTimeStamp <> Nothing Then
                m_dateTimeStamp = Now
            End If
            Return m_dateTimeStamp
        End Get
        Set(ByVal value As DateTime)
            m_dateTimeStamp = value
        End Set
    End Property


    Protected ReadOnly Property SiteList() As List(Of Site)
        Get
            Return m_SiteList
        End Get
    End Property

    Public ReadOnly Property Errors() As List(Of String)
        Get
            Return m_Errors
        End Get
    End Property


    Public ReadOnly Property Messages() As List(Of String)
        Get
            Return m_Messages
        End Get
    End Property

    Public Property FileName() As String
        Get
            Return m_FileName
        End Get
        Set(ByVal value As String)
            m_FileName = value
        End Set
    End Property

    ''' <summary>
    ''' Always returns True; failures show up only in Errors.
    ''' </summary>
    Public Function Export(ByVal site As Site) As Boolean
        Errors.Clear()
        Messages.Clear()
        SiteList.Clear()
        SiteList.Add(site)
        ExportIt(site)
        Return True
    End Function

    Public Function Export(ByVal siteGroup As SiteGroup) As Boolean
        Errors.Clear()
        Messages.Clear()
        SiteList.Clear()

        For Each Site In siteGroup.Sites
            RaiseEvent Status(String.Format("Working on {0}", Site.Description))
            SiteList.Add(Site)

            ExportIt(Site)
        Next

        Return True
    End Function


    Public Function ExportIt(ByVal site As Site) As Boolean

        ' Creating a folder that already exists does nothing. With BuildPath "C:\build" and site
        ' number 42 the file becomes C:\build\42\FldsFlgs.xml.
        Directory.CreateDirectory(String.Format("{0}\{1}\", BuildPath, site.SiteNumber))

        ' Opened outside the Try, so a failure to create the file reaches the caller instead of
        ' being added to Errors.
        Dim StreamWriter As TextWriter = New StreamWriter(String.Format("{0}\{1}\FldsFlgs.xml", BuildPath, site.SiteNumber))

        Try
            Dim poDataFile As New poSiItemMaintenance(site, dateTimeStamp)
            Dim XmlStream As New CyvoFen.MELVAVEL.Wizards.Deployment.XmlFragmentWriter(StreamWriter)
            Dim oSerializer As New System.Xml.Serialization.XmlSerializer(poDataFile.GetType)
            ' Because the writer reports Prolog instead of Start, the serializer skips the XML
            ' declaration, and the writer also drops the xsd and xsi namespace declarations.
            oSerializer.Serialize(XmlStream, poDataFile)
            ' Close the file.
            XmlStream.Close()
        Catch
            ' The "Site N;" prefix is what Save searches for to skip this site's copy step.
            Errors.Add("Site " & site.SiteNumber & "; An error occurred with the fldsflgs.xml file.")
        Finally
            ' Runs whether serialization failed or not; a StreamWriter that is already closed can
            ' be closed again without error.
            StreamWriter.Close()
        End Try

        ' Counts every error since Export began, so in a group export an earlier site's failure
        ' also suppresses this site's success message.
        If Errors.Count = 0 Then
            Messages.Add("Saved to File " & String.Format("{0}\{1}\", BuildPath, site.SiteNumber) & "FldsFlgs.xml")
        End If
        Return True
    End Function


    ''' <summary>
    ''' Returns False when any site's folder lookup fails, but keeps processing the remaining sites.
    ''' </summary>
    Public Function Save() As Boolean
        Dim Saved As Boolean = True
        For Each Site As Site In SiteList
            Dim lpath As String = GetLPadSitePathByNumber(Site.SiteNumber)
            ' In VB an empty string equals Nothing, and the lookup returns String.Empty both when
            ' no row matches and when the query throws.
            If lpath = Nothing Then
                Errors.Add("Site " & Site.SiteNumber & "; An error occurred.")
                Errors.Add(String.Format("Unit Number '{0}' does not exist in lpad.mdb", Site.SiteNumber))
                Errors.Add("Verify the SITE NUMBER in change management and UNIT NUMBER in mission control match and try again.")
                Saved = False
            Else
                ' Sites whose export logged a "Site N;" error are left uncopied.
                If Not Errors.Exists(Function(e) e.StartsWith("Site " & Site.SiteNumber & ";")) Then
                    Dim siteDirectory As String = String.Format("{0}\", lpath)
                    Dim sourceFiles() As String = Directory.GetFiles(String.Format("{0}\{1}", BuildPath, Site.SiteNumber.ToString))

                    Dim sourceFile As String
                    If Not Directory.Exists(siteDirectory) Then
                        ' siteDirectory ends with a backslash, so GetDirectoryName gives the
                        ' folder itself: "D:\data\" becomes "D:\data".
                        Directory.CreateDirectory(Path.GetDirectoryName(siteDirectory))
                    End If
                    For Each sourceFile In sourceFiles
                        ' Existing files of the same name in the deployment folder are
                        ' overwritten.
                        File.Copy(sourceFile, siteDirectory & Path.GetFileName(sourceFile), True)
                    Next
                    If Errors.Count = 0 Then
                        Messages.Add(String.Format("Moved files for site {0} to deployment folder {1}", Site.SiteNumber, lpath))
                    End If
                End If
            End If
        Next
        Return Saved
    End Function

    ''' <summary>
    '''     Retreives the directory associated to the given site number.
    ''' </summary>
    ''' <param name="siteNumber">The site number whose directory is to be retreived.</param>
    ''' <returns>Returns the site directory assigned in Mission Control</returns>
    Protected Function GetLPadSitePathByNumber(ByVal siteNumber As String) As String
        ' The result starts empty, so every failure path returns "", which Save treats as a
        ' missing site.
        GetLPadSitePathByNumber = String.Empty
        Try
            ' Defaults to the Jet OLE DB source named by FileName; it is replaced below when
            ' Concept enables the SQL Server source. If Concept is not set, the exception is
            ' caught and recorded.
            Dim Handler As New TorreTo.TorreTo.Data.Datahandler(TorreTo.TorreTo.Data.Datahandler.Databases.Odbc)
            Handler.ConnectionString = String.Format("Provider=Microsoft.Jet.OLEDB.4.0;Data Source={0};User ID=Admin;", FileName)
            If Concept.LPadSQLEnabled Then
                Handler = New TorreTo.TorreTo.Data.Datahandler(TorreTo.TorreTo.Data.Datahandler.Databases.SqlServer)
                ' With no user name the connection uses Windows integrated security instead of a
                ' SQL login.
                If Concept.LPadSQLUserName.Length > 0 Then
                    Handler.ConnectionString = String.Format("Server={0};Database={1};User ID={2};Password={3};", Concept.LPadSQLServerName, Concept.LPadSQLDatabaseName, Concept.LPadSQLUserName, Concept.LPadSQLPassword)
                Else
                    Handler.ConnectionString = String.Format("Server={0};Database={1};trusted_connection=true;", Concept.LPadSQLServerName, Concept.LPadSQLDatabaseName)
                End If
            End If
            Using Handler
                ' Single quotes are doubled so the site number stays inside the literal, e.g. A'1
                ' becomes A''1; a database null comes back as "".
                GetLPadSitePathByNumber = CStr(TorreTo.Shell.Common.Functions.IsNull(Handler.GetDataValue(String.Format("SELECT MasterDataPath FROM tblRocketClients WHERE UnitNum='{0}'", Replace(siteNumber, "'", "''"))), ""))
                If GetLPadSitePathByNumber = Nothing Then Return GetLPadSitePathByNumber
            End Using
        Catch ex As Exception
            ' These errors carry no "Site N;" prefix, so they do not stop the copy check in Save
            ' but do block later success messages.
            Errors.Add("An Error has occurred trying to retreive the Rocket Working Folder.")
            Errors.Add(String.Format("Message: '{0}'", ex.Message))
        End Try
        Return GetLPadSitePathByNumber
    End Function

#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ''' <summary>
    ''' Nothing is released here; only the flag is set, so repeated calls have no effect.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
            End If
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

#End Region

End Class

''' <summary>
''' XmlTextWriter that lets XmlSerializer output be written as a fragment: no XML declaration and no
''' xsd/xsi namespace attributes.
''' </summary>
Class XmlFragmentWriter
    Inherits XmlTextWriter
    ' This class is a subclass of XmlTextWriter
    ' that handles the case of a nonexistent root node.

    ' Change the state to Prolog if the state is Start.
    Public Overrides ReadOnly Property WriteState() As WriteState
        Get
            Dim OrigState As WriteState = MyBase.WriteState
            ' XmlSerializer writes a declaration only when the writer is at Start, so reporting
            ' Prolog suppresses it.
            If OrigState = WriteState.Start Then
                Return WriteState.Prolog
            Else
                Return OrigState
            End If
        End Get
    End Property

    ''' <summary>
    ''' Set while a suppressed attribute is open so its value text and end tag are dropped as well.
    ''' </summary>
    Dim skipIt As Boolean = False
    Public Sub New(ByVal w As TextWriter)
        MyBase.New(w)
    End Sub

    Public Sub New(ByVal w As Stream, ByVal encoding As Encoding)
        MyBase.New(w, encoding)
    End Sub

    Public Sub New(ByVal filename As String, ByVal encoding As Encoding)
        ' The file is created or truncated and locked against other access until the writer
        ' closes.
        MyBase.New(New FileStream(filename, FileMode.Create, FileAccess.Write, FileShare.None), encoding)
    End Sub

    Public Overrides Sub WriteStartAttribute(ByVal prefix As String, ByVal localName As String, ByVal ns As String)
        If prefix = "xmlns" Then
            ' These are the xmlns:xsd and xmlns:xsi declarations XmlSerializer adds to the root
            ' element by default.
            If localName = "xsd" OrElse localName = "xsi" Then
                skipIt = True
                Return
            End If
        End If
        MyBase.WriteStartAttribute(prefix, localName, ns)
    End Sub

    Public Overrides Sub WriteString(ByVal text As String)
        ' Drops the namespace URI text of a suppressed attribute; every other string is written
        ' normally.
        If skipIt Then Return
        MyBase.WriteString(text)
    End Sub

    Public Overrides Sub WriteEndAttribute()
        If skipIt Then
            ' Cleared so the next attribute is written normally.
            skipIt = False
            Return
        End If
        MyBase.WriteEndAttribute()
    End Sub

End Class
