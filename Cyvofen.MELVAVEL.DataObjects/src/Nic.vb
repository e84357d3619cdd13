Imports System.Text
Imports TorreTo.Data
Imports System.Data.SqlClient

''' <summary>
''' A workstation network card stored in MELVAVEL.WorkstationNics. It holds its workstation ID
''' directly in its own row, with IP and MAC addresses as plain strings and an Assigned flag.
''' </summary>
Public Class Nic
    Inherits UniqueTimestampedObject

    Private m_NicID As Guid = Guid.Empty
    Private m_WorkstationID As Guid = Guid.Empty
    ''' <summary>
    ''' Both addresses start as String.Empty rather than Nothing.
    ''' </summary>
    Private m_IPAddress As String = String.Empty
    Private m_MacAddress As String = String.Empty
    Private m_Assigned As Boolean = False

    Public Property WorkstationID() As Guid
        Get
            Return m_WorkstationID
        End Get
        Set(ByVal value As Guid)
            m_WorkstationID = value
        End Set
    End Property


    ''' <summary>
    ''' The IP address of the nic
    ''' </summary>
    Public Property IPAddress() As String
        Get
            Return m_IPAddress
        End Get
        Set(ByVal value As String)
            m_IPAddress = value
        End Set
    End Property


    ''' <summary>
    ''' The Mac address of the nic
    ''' </summary>
    Public Property MacAddress() As String
        Get
            Return m_MacAddress
        End Get
        Set(ByVal value As String)
            m_MacAddress = value
        End Set
    End Property

    ''' <summary>
    ''' Whether or not the nic is currently assigned to a workstation
    ''' </summary>
    Public Property Assigned() As Boolean
        Get
            Return m_Assigned
        End Get
        Set(ByVal value As Boolean)
            m_Assigned = value
        End Set
    End Property

    ''' <summary>
    '''  Constructs a new instance of a nic class.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Constructs a nic object to be used as a copy.
    ''' </summary>
    Public Sub New(ByVal SourceNic As Nic)
        MyBase.New()
        Copy(SourceNic)
    End Sub

    Public Shadows Sub Copy(ByVal SourceObject As Nic, _
            Optional ByVal CopyAll As Boolean = True)

        MyBase.Copy(SourceObject, CopyAll)

        If Not SourceObject Is Nothing Then
            m_WorkstationID = SourceObject.WorkstationID
            m_IPAddress = SourceObject.IPAddress
            m_MacAddress = SourceObject.MacAddress
            m_Assigned = SourceObject.Assigned
        End If

        If CopyAll Then CopyAssociatedObjects(SourceObject)

    End Sub


    ''' <summary>
    ''' Copies all properties from the source object.
    ''' </summary>
    Public Sub CopyAssociatedObjects(ByVal SourceObject As Nic)

        If Not SourceObject Is Nothing Then
            ' Copy associated objects

        End If

    End Sub

    ''' <summary>
    ''' Shared by every Nic. It is built once on first use.
    ''' </summary>
    Private Shared m_QueryBuilder As QueryBuilder = Nothing

    ''' <summary>
    ''' Returns a QueryBuilder consisting of all database columns and tables required to load or save this object
    ''' </summary>
    Protected Overrides ReadOnly Property BaseQueryBuilder() As QueryBuilder
        Get
            If m_QueryBuilder Is Nothing Then
                m_QueryBuilder = CreatePrivateQueryBuilder()
            End If
            Return m_QueryBuilder
        End Get
    End Property

    ''' <summary>
    ''' Creates and returns an instance of this object's QueryBuilder
    ''' </summary>
    Private Function CreatePrivateQueryBuilder() As QueryBuilder
        Dim qbuilder As QueryBuilder = New QueryBuilder(MyBase.BaseQueryBuilder)
        With qbuilder
            .Table = "MELVAVEL.WorkstationNics"
            ' ID maps to WorkstationNicID and is read-only in the builder. The other four
            ' columns have the same names as their properties.
            .Schema.Rows.Add("WorkstationNicID", "ID", ColumnFlags.ReadOnly)
            .Schema.Rows.Add("WorkstationID", "WorkstationID")
            .Schema.Rows.Add("IPAddress", "IPAddress")
            .Schema.Rows.Add("MacAddress", "MacAddress")
            .Schema.Rows.Add("Assigned", "Assigned")
        End With

        Return qbuilder
    End Function

    ''' <summary>
    ''' Performs additional load logic on associated objects owned by this nic
    ''' </summary>
    Public Overrides Sub LoadAssociatedObjects()
        MyBase.LoadAssociatedObjects()

    End Sub

    Public Overrides Sub SaveAssociatedObjects()
        MyBase.SaveAssociatedObjects()

    End Sub

    ''' <summary>
    ''' Returns the object's delete query as a QueryInfo
    ''' </summary>
    Public Overrides Function GetDeleteQueryInfo(Optional ByVal ParameterSuffix As String = "") As QueryInfo

        ' delete the base object from the database along
        ' with any DataObjectList parent id records
        Dim qi As QueryInfo = MyBase.GetDeleteQueryInfo(ParameterSuffix)

        ' No extra queries are added, so deleting a nic removes only what the base delete
        ' covers.
        Return qi
    End Function

    ''' <summary>
    ''' Calls base object data logic from this event
    ''' </summary>
    Public Overrides Sub OnDeleted()
        MyBase.OnDeleted()

    End Sub


    ''' <summary>
    ''' Overrides the default dump function to provide additional information about a nic
    ''' </summary>
    Public Overrides Function DumpObject(Optional ByVal Indent As Integer = 0) As String
        Dim DumpString As New StringBuilder
        Dim strIndent = String.Empty
        If Indent > 0 Then strIndent = strIndent.PadLeft(Indent)

        DumpString.Append(MyBase.DumpObject(Indent))

        Return DumpString.ToString
    End Function

End Class
