' Holds the state that the deployment exporters and importers share: the concept, the sites
' chosen, the build folder, and the error, warning and message lists the wizard shows. The Export
' overloads fill SiteList, and a group export first clears it so that only that group's sites
' remain. Save then looks up each listed site's landing pad folder through GetLPadSitePathByNumber
' and copies the files from BuildPath\SiteNumber into it. Lookup and copy problems are not
' returned to the caller; they are added to Errors for display.
Imports Cyvofen.MELVAVEL.DataObjects
Imports System.IO
Imports System.IO.Path

''' <summary>
''' Base of the exporters and importers: the concept, the sites worked on, the build folder and
''' the message lists the wizard shows. Save() copies each site's build folder to its landing pad
''' folder (tblRocketClients.MasterDataPath).
''' </summary>
Public MustInherit Class ImportExportObject
    Implements IDisposable

    ''' <summary>
    ''' Raised once per site by the group Export, before that site is exported.
    ''' </summary>
    Public Event Status(ByVal value As String)

    Private m_ResultSet As DataSet = Nothing
    ''' <summary>
    ''' Written by Export and Clear, read by Save; Dispose empties it.
    ''' </summary>
    Private m_SiteList As New List(Of Site)
    Private m_Errors As New List(Of String)
    Private m_Warnings As New List(Of String)
    Private m_Messages As New List(Of String)

    Public Property Concept As Concept
    Public Property GroupId As Guid = Guid.Empty
    Public Property SiteId As Guid = Guid.Empty
    Public Property BuildPath As String = String.Empty
    Public Property FileName As String = String.Empty

    ''' <summary>
    ''' Loaded by LoadResultSet on the first read.
    ''' </summary>
    Public Property ResultSet As DataSet
        Get
            ' The base LoadResultSet does nothing, so unless a subclass or the setter assigns a
            ' DataSet, every read calls it again and returns Nothing.
            If m_ResultSet Is Nothing Then LoadResultSet()
            Return m_ResultSet
        End Get
        Set(ByVal value As DataSet)
            m_ResultSet = value
        End Set
    End Property

    Protected Friend ReadOnly Property SiteList As List(Of Site)
        Get
            Return m_SiteList
        End Get
    End Property

    Public ReadOnly Property Errors As List(Of String)
        Get
            Return m_Errors
        End Get
    End Property

    Public ReadOnly Property Warnings As List(Of String)
        Get
            Return m_Warnings
        End Get
    End Property

    Public ReadOnly Property Messages As List(Of String)
        Get
            Return m_Messages
        End Get
    End Property

    Public Overridable Sub LoadResultSet()
    End Sub

    ''' <summary>
    ''' Records the site as one of those Save works on.
    ''' </summary>
    Public Overridable Function Export(ByVal site As Site) As Boolean
        ' A site added twice is kept once, so Save copies its files only once.
        If Not SiteList.Contains(site) Then SiteList.Add(site)
        Return True
    End Function

    Public Overridable Function Export(ByVal site As Site, ByVal ds As DataSet, ByVal isGroup As Boolean) As Boolean
        Return Export(site)
    End Function

    Public Function Export(ByVal group As SiteGroup, ByVal ds As DataSet, ByVal isGroup As Boolean) As Boolean
        Dim success As Boolean = True
        ' Clearing first means a second group export does not carry the previous group's sites
        ' into Save.
        SiteList.Clear()
        For Each site As Site In group.Sites
            RaiseEvent Status(String.Format("Working on {0}", site.Description))
            ' Export is placed before AndAlso so it still runs for every remaining site after one
            ' fails; the reverse order would short-circuit and skip them.
            success = Export(site, ds, isGroup) AndAlso success
        Next
        Return success
    End Function

    Public Overridable Function ToXML(ByVal siteId As Guid) As String
        Return String.Empty
    End Function

    Public Overridable Function Save(ByVal path As String) As Boolean
        Return True
    End Function

    Public Overridable Function Save() As Boolean
        Dim success As Boolean = True
        For Each site As Site In SiteList

            Dim lpadPath As String = Me.GetLPadSitePathByNumber(site.SiteNumber)
            ' In Visual Basic a string compared with Nothing also matches the empty string, which
            ' is what the lookup returns when no row is found or the query fails.
            If lpadPath = Nothing Then
                Me.Errors.Add("Site " + site.SiteNumber + "; An error occurred.")
                Me.Errors.Add(String.Format("Unit Number '{0}' does not exist in lpad.mdb", site.SiteNumber))
                Me.Errors.Add("Verify the SITE NUMBER in change management and UNIT NUMBER in mission control match and try again.")
                success = False
            Else
                If Not Me.Errors.Contains(site.SiteNumber) Then

                    ' The trailing separator lets the file name be appended directly: lpadPath
                    ' "D:\Pads\0123" and file "a.xml" give "D:\Pads\0123\a.xml".
                    Dim dest As String = String.Format("{0}\", lpadPath)

                    ' LegacyExportPath puts the files in an MELVAVEL subfolder of the deployment path.
                    If Concept.LPadUseLegacyExportPath Then
                        dest = String.Format("{0}\MELVAVEL\", lpadPath)
                    End If

                    ' Lists only the files directly in the site's build folder, not its
                    ' subfolders. If that folder does not exist, GetFiles throws, and nothing in
                    ' Save catches it.
                    Dim files As String() = Directory.GetFiles(String.Format("{0}\{1}", Me.BuildPath, site.SiteNumber.ToString))

                    If Not System.IO.Directory.Exists(dest) Then
                        ' dest ends with a separator, so GetDirectoryName returns the folder itself:
                        ' "X\MELVAVEL\" gives "X\MELVAVEL".
                        System.IO.Directory.CreateDirectory(GetDirectoryName(dest))
                    End If
                    For Each file As String In files
                        ' Passing True overwrites files from an earlier deployment that have the
                        ' same names.
                        System.IO.File.Copy(file, dest + System.IO.Path.GetFileName(file), True)
                    Next

                    ' Errors spans all sites, so after any site records an error, no later site
                    ' gets a "Moved files" message.
                    If Me.Errors.Count = 0 Then
                        Me.Messages.Add(String.Format("Moved files for site {0} to deployment folder {1}", site.SiteNumber, lpadPath))
                    End If

                End If
            End If
            success = True
        Next
        Return success
    End Function

    ''' <summary>
    ''' The site's folder from the landing pad table: the concept's SQL Server database when
    ''' LPadSQLEnabled, else the Access file named by FileName. Empty when not found.
    ''' </summary>
    Protected Function GetLPadSitePathByNumber(ByVal siteNumber As String) As String
        ' Starting with the empty string means a failed lookup, caught below, returns the empty
        ' string too.
        GetLPadSitePathByNumber = String.Empty
        Try
            Dim Handler As New TorreTo.TorreTo.Data.Datahandler(TorreTo.TorreTo.Data.Datahandler.Databases.Odbc)
            ' The file connection is set first and is replaced only when the concept enables SQL
            ' Server.
            Handler.ConnectionString = String.Format("Provider=Microsoft.Jet.OLEDB.4.0;Data Source={0};User ID=Admin;", FileName)
            If Concept.LPadSQLEnabled Then
                Handler = New TorreTo.TorreTo.Data.Datahandler(TorreTo.TorreTo.Data.Datahandler.Databases.SqlServer)
                ' Without a user name, the connection uses Windows integrated security instead of
                ' a SQL login.
                If Concept.LPadSQLUserName.Length > 0 Then
                    Handler.ConnectionString = String.Format("Server={0};Database={1};User ID={2};Password={3};", Concept.LPadSQLServerName, Concept.LPadSQLDatabaseName, Concept.LPadSQLUserName, Concept.LPadSQLPassword)
                Else
                    Handler.ConnectionString = String.Format("Server={0};Database={1};trusted_connection=true;", Concept.LPadSQLServerName, Concept.LPadSQLDatabaseName)
                End If
            End If
            Using Handler
                Handler.Connection.Open()
                Using command As System.Data.Common.DbCommand = Handler.Connection.CreateCommand()
                    ' The site number is passed as a parameter rather than written into the SQL
                    ' text. ExecuteScalar returns Nothing when no row matches.
                    command.CommandText = "SELECT MasterDataPath FROM tblRocketClients WHERE UnitNum=@UnitNum"
                    Dim unitNumber As System.Data.Common.DbParameter = command.CreateParameter()
                    unitNumber.ParameterName = "@UnitNum"
                    unitNumber.Value = siteNumber
                    command.Parameters.Add(unitNumber)
                    GetLPadSitePathByNumber = CStr(TorreTo.Shell.Common.Functions.IsNull(command.ExecuteScalar(), ""))
                End Using
            End Using
        Catch ex As Exception
            ' Only the messages are recorded here. Save then sees the empty result and adds its
            ' own not-found errors for the site.
            Errors.Add("An Error has occurred trying to retreive the Rocket Working Folder.")
            Errors.Add(String.Format("Message: '{0}'", ex.Message))
        End Try
    End Function

    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ' Runs only for an explicit Dispose; the shared lists stay readable afterwards.
            SiteList.Clear()
            m_ResultSet = Nothing
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
End Class
