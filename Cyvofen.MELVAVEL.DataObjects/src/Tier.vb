Imports System.ComponentModel
Imports TorreTo.Data
Imports System.Text


''' <summary>
''' Provides common functionality for tier classes (TaxTier, etc).
''' </summary>
Public MustInherit Class Tier(Of T As DataObject)
    Inherits Group(Of T)

#Region " - Declarations - "
    ''' <summary>
    ''' Nothing until Sites is first read.
    ''' </summary>
    Protected m_Sites As NamedTimestampedObjectList(Of Site) = Nothing

#End Region


#Region " - Public Properties - "

    ''' <summary>
    ''' When implemented in a derived class, loads the Sites collection.
    ''' </summary>
    Public MustOverride Sub LoadSites()
    ''' <summary>
    ''' Gets an instance of the SiteCollection that contains all the Sites
    ''' that apply to this Tier object.
    ''' </summary>
    <Browsable(True), Category("Default"), _
     Description("Collection of Site objects")> _
    Public ReadOnly Property Sites() As NamedTimestampedObjectList(Of Site)
        Get
            ' LoadSites must assign m_Sites. Otherwise Sites returns Nothing and every read
            ' calls LoadSites again.
            If m_Sites Is Nothing Then
                LoadSites()
            End If
            Return m_Sites

        End Get
    End Property


#End Region


#Region " - Constructors / Destructors - "
    ''' <summary>
    ''' Initializes a new instance of the Tier class.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal TierName As String)
        MyBase.New(TierName)
    End Sub

    Public Sub New(ByVal TierID As Guid)
        MyBase.New(TierID)
    End Sub

#End Region

#Region " - Overrides - "

    ''' <summary>
    ''' Returns the String containing the contents of this Tier as text.
    ''' </summary>
    Public Overrides Function DumpObject(Optional ByVal Indent As Integer = 0) As String
        Dim sb As New StringBuilder
        Dim Prefix As String = String.Empty

        If Indent > 0 Then
            Prefix = Prefix.PadLeft(Indent)
        End If

        sb.Append(MyBase.DumpObject(Indent))

        ' Sites share the tier's indent. Reading Sites here may trigger LoadSites.
        sb.Append(Sites.Dump("Sites using this tier:", Indent))


        Return sb.ToString
    End Function
#End Region


End Class
