#Region " Imports "
Imports System.ComponentModel
Imports TorreTo.Data
#End Region
#Region " ColorMap Class"

''' <summary>
'''   A collection of colors allowed for users to distinguish 
'''   various aspects of their merchandise, classes, etc. 
'''   
'''   Colors are stored in the DB as ARGB values, but users 
'''   refer to them by an assigned color number.  For example, 
'''   the Print color is (jargon:) opcode 17 in the POS system 
'''   and "Black" ( 	#00000000) in the WinBatch Item Make system
''' 
'''   Colors are defined (jargon:) customized on a concept by 
'''   concept basis and are used to categorize or easily 
'''   identify things like Softline or Hardline items, import 
'''   or domestic classes, and so on.  Each mapping is 
'''   two-dimensional, mapping a "concept color number" to one 
'''   or more (if used) "POS color numbers".
''' </summary>
Public Class ColorMap
    Inherits TimestampedObject
#Region " Class Data "
    Private m_POSColorNumber As Int32 = 0
    Private m_ConceptColorNumber As Int32 = 0
    ''' <summary>
    ''' ARGB packs alpha into the top byte of a signed Int32, so opaque colors are negative. For
    ''' example, opaque white (255,255,255,255) is stored as -1.
    ''' </summary>
    Private m_ARGB As Int32 = 0
    Private m_ConceptID As Guid = Guid.Empty
#End Region
#Region "Public Constuctors"
    Public Sub New()
      ' No Specific Values
    End Sub
    ''' <summary>
    ''' ARGB stays 0 and ConceptID stays empty until they are set.
    ''' </summary>
    Public Sub New(ByVal ThisConceptColorNumber As Int32, ByVal ThisPOSColorNumber As Int32)
      m_ConceptColorNumber = ThisConceptColorNumber
      m_POSColorNumber = ThisPOSColorNumber
    End Sub
    Public Sub New(ByVal SourceObject As ColorMap)
      Copy(SourceObject)
    End Sub
#End Region
#Region " Friend Constructors "
    ''' <summary>
    ''' ConceptID is assigned after Copy because Copy overwrites ConceptID with the source's value.
    ''' </summary>
    Friend Sub New(ByVal ThisConceptID As Guid, ByVal SourceObject As ColorMap)
      Copy(SourceObject)
      ConceptID = ThisConceptID
    End Sub
    ''' <summary>
    ''' The color numbers are set by the chained constructor, and only then is the owning concept
    ''' attached.
    ''' </summary>
    Friend Sub New(ByVal ThisConceptID As Guid, ByVal ThisConceptColorNumber As Int32, ByVal ThisPOSColorNumber As Int32)
    Me.New(ThisConceptColorNumber, ThisPOSColorNumber)
      ConceptID = ThisConceptID
    End Sub
#End Region
#Region " Public Properties "
    ''' <summary>
    ''' This is stored in the "ColorNumber" column, not in a column named after the property.
    ''' </summary>
    <Description("POS Color Number"), Category("Default"), DataFieldBinding("ColorNumber"), Browsable(True)> _
      Public Property [POSColorNumber]() As Int32
        Get
            Return m_POSColorNumber
        End Get
        Set(value As Int32)
            m_POSColorNumber = value

        End Set
    End Property
    ''' <summary>
    ''' Number of the color in the concept's color scheme
    ''' </summary>
    <Description("Number of the color in the concept's color scheme"), Category("Default"), Browsable(True)> _
    Public Property [ConceptColorNumber]() As Int32
        Get
            Return m_ConceptColorNumber
        End Get
        Set(value As Int32)
            m_ConceptColorNumber = value
        End Set
    End Property
    ''' <summary>
    ''' Alpha, Red, Green and Blue
    ''' </summary>
    <Browsable(True), Description("Alpha, Red, Green and Blue"), Category("Default"), DataFieldBinding("ColorARGB")> _
      Public Property [ARGB]() As Int32
        Get
            Return m_ARGB
        End Get
        Set(value As Int32)
            m_ARGB = value

        End Set
    End Property
    ''' <summary>
    ''' Color
    ''' </summary>
    <Browsable(True), Description("Description"), Category("Default")> _
      Public Property [Color]() As System.Drawing.Color
        Get
            ' Nothing is cached; the Color is rebuilt from ARGB on every read. The default ARGB of
            ' 0 gives a color whose alpha, red, green and blue are all 0.
            Return System.Drawing.Color.FromArgb(ARGB)
        End Get
        Set(value As System.Drawing.Color)
            ' Only the packed integer is kept, so a named color such as Color.Black reads back as
            ' an unnamed color. Color equality compares names, so that value is not equal to
            ' Color.Black.
            m_ARGB = value.ToArgb
        End Set
    End Property
    ''' <summary>
    ''' ID of the concept that owns this color mapping.
    ''' </summary>
    <Browsable(True), Description("ID of the concept that owns this color mapping"), Category("Default"), DataObjectListParentId()> _
   Public Property [ConceptID]() As Guid
        Get
            Return m_ConceptID
        End Get
        Set(value As Guid)
            m_ConceptID = value

        End Set
    End Property
#End Region
#Region " Public Methods "
    ''' <summary>
    ''' The base fields are copied first. The fields below stay unchanged when SourceObject is
    ''' Nothing.
    ''' </summary>
    Public Overloads Sub Copy(ByVal SourceObject As ColorMap, Optional ByVal CopyAll As Boolean = True)
      MyBase.Copy(SourceObject, CopyAll)
        If Not (SourceObject Is Nothing) Then
            With SourceObject
                ConceptColorNumber = .ConceptColorNumber
                ARGB = .ARGB
                ConceptID = .ConceptID
                POSColorNumber = .POSColorNumber
            End With
        End If
    End Sub
#End Region
#Region"Query Builder"
    ''' <summary>
    ''' The builder is shared by every ColorMap and is built on first access. Each class in this
    ''' chain has its own Shared field, so the schemas are kept apart.
    ''' </summary>
    Private Shared m_QueryBuilder As QueryBuilder = Nothing
    Protected Overrides ReadOnly Property BaseQueryBuilder() As QueryBuilder
        Get
            If m_QueryBuilder Is Nothing Then
                m_QueryBuilder = CreatePrivateQueryBuilder()
            End If
            Return m_QueryBuilder
        End Get
    End Property

    
    Private Function CreatePrivateQueryBuilder() As QueryBuilder

        ' Create the Query Builder
        Dim NewQueryBuilder As New QueryBuilder(MyBase.BaseQueryBuilder)

        ' Get the Private Schema Set
        With NewQueryBuilder
            ' Add schema and specify table and fields
            .Table = "MELVAVEL.Concepts.Colors"
            ' Both ConceptId and ConceptColorNumber carry the Where flag, so a row is found by the
            ' pair of the concept and its color number.
            .Schema.Rows.Add("ConceptId", "ConceptID", ColumnFlags.Where Or ColumnFlags.Insert Or ColumnFlags.Update)
            .Schema.Rows.Add("ConceptColorNumber", "ConceptColorNumber", ColumnFlags.Where Or ColumnFlags.Insert Or ColumnFlags.Update)
            ' Bind attributes in this class to the fields
            BindAttributes(NewQueryBuilder)
        End With
        Return NewQueryBuilder

    End Function
#End Region
#Region "Debug Support"
    ''' <summary>
    ''' Only ConceptColorNumber is added to the base dump.
    ''' </summary>
    Public Overrides Function DumpObject(Optional ByVal Indent As Integer = 0) As String

        Dim Builder As New Text.StringBuilder
        Dim IndentString As String = String.Empty

        ' Setup the indent
        If Indent > 0 Then IndentString = IndentString.PadLeft(Indent)

        ' Append the object being dumped
        Builder.Append(MyBase.DumpObject(Indent))

        ' Add info for this class (Use IndentString to align output)
        Builder.AppendLine(IndentString & "ConceptColorNumber: " & Me.ConceptColorNumber.ToString)

        Return (Builder.ToString)
    End Function
#End Region
End Class
#End Region
