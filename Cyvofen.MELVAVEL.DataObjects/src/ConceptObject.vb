Option Strict On
Imports System.Text
Imports System.ComponentModel
Imports TorreTo.Data

''' <summary>
''' The base concept object.
''' </summary>
''' <remarks>
''' This class contains common code for all objects associated with a specific "concept"
''' </remarks>
Public Class ConceptObject
    Inherits NamedTimestampedObject

    ''' <summary>
    ''' The ID of the concept
    ''' </summary>
    ''' <remarks></remarks>
    Private m_ConceptID As Guid = Guid.Empty
    <DataObjectListParentId(), Description("ID of the concept"), Browsable(True), Category("Default")> _
    Public Property ConceptID() As Guid
        Get
            Return m_ConceptID
        End Get
        Set(ByVal value As Guid)
            m_ConceptID = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the Concept object for the current ConceptID
    ''' </summary>
    ''' <value>The concept.</value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Concept() As Concept
        Get
            ' An empty ConceptID returns Nothing without a lookup in Concept.Concepts.
            If m_ConceptID <> Guid.Empty Then
                Return Global.Cyvofen.MELVAVEL.DataObjects.Concept.Concepts.Item(m_ConceptID)
            End If
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Creates an empty ConceptObject object
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Creates a ConceptObject object with the given name
    ''' </summary>
    ''' <param name="ObjectName">Name of the object</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal ObjectName As String)
        MyBase.New(ObjectName)
    End Sub

    ''' <summary>
    ''' Creates a ConceptObject object with the given ID
    ''' </summary>
    ''' <param name="ObjectID">ID of the object</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal ObjectID As Guid)
        MyBase.New(ObjectID)
    End Sub

    ''' <summary>
    ''' Copy an instance of a ConceptObject object to this
    ''' object
    ''' </summary>
    ''' <param name="SourceObject">Source object</param>
    ''' <remarks></remarks>
    Public Overloads Sub Copy(ByVal SourceObject As ConceptObject, Optional ByVal CopyAll As Boolean = True)
        ' Three arguments pick the NamedTimestampedObject overload with SuppressCopyOf False,
        ' so the description gets the "Copy of" prefix.
        Copy(SourceObject, CopyAll, False)
        If Not SourceObject Is Nothing Then
            ConceptID = SourceObject.ConceptID
        End If
    End Sub

    ''' <summary>
    ''' Function that allows comparison of a ConceptObject object
    ''' to an ID value and a string value.  Used for searching against
    ''' a list of these objects.
    ''' </summary>
    ''' <param name="CompareID">ID to compare to</param>
    ''' <param name="CompareName">Name to compare to</param>
    ''' <returns>Boolean.  True if objects match, false otherwise</returns>
    ''' <remarks></remarks>
    Public Overloads Function Compare(ByVal CompareID As Guid, ByVal CompareName As String) As Boolean
        Dim Match As Boolean = False
        'If there is no ID to compare to, match by name
        If CompareID = Guid.Empty Then
            ' Case is ignored and only CompareName is trimmed, so " Alpha " matches a stored
            ' name "alpha".
            Match = CompareName.Trim.ToLower = Name.ToLower
        Else
            ' With an ID given, a match needs an equal name and a different ID, so an object
            ' never matches its own ID.
            Match = CompareName.Trim.ToLower = Name.ToLower _
                AndAlso CompareID <> ID
        End If
        'An object with no ID can never be found
        If ID = Guid.Empty Then
            ' An object whose own ID is empty never matches, whatever the name or ID given.
            Match = False
        End If
        Return Match
    End Function

#Region "Query Building"

    ''' <summary>
    ''' Shared and private, so each class in the chain keeps one builder, created on first use
    ''' and reused by every instance.
    ''' </summary>
    Private Shared m_QueryBuilder As QueryBuilder = Nothing

    Protected Overrides ReadOnly Property BaseQueryBuilder() As TorreTo.Data.QueryBuilder
        Get
            If m_QueryBuilder Is Nothing Then
                m_QueryBuilder = CreatePrivateQueryBuilder()
            End If
            Return m_QueryBuilder
        End Get
    End Property

    Private Function CreatePrivateQueryBuilder() As QueryBuilder
        ' Builds on the parent class's builder and adds the ConceptId column for the ConceptID
        ' property.
        Dim CurrentQueryBuilder As QueryBuilder = New QueryBuilder(MyBase.BaseQueryBuilder)
        With CurrentQueryBuilder
            .Schema.Rows.Add("ConceptId", "ConceptID")
        End With
        Return CurrentQueryBuilder
    End Function

#End Region


    ''' <summary>
    ''' Debugging information
    ''' </summary>
    ''' <param name="Indent"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function DumpObject(Optional ByVal Indent As Integer = 0) As String
        Dim DumpString As StringBuilder = New StringBuilder
        Dim sIndent As String = String.Empty
        ' PadLeft on an empty string yields Indent spaces, so Indent 4 gives four spaces.
        If Indent > 0 Then sIndent = sIndent.PadLeft(Indent)

        ' Base class lines come first, so the dump reads from the root class down.
        DumpString.Append(MyBase.DumpObject(Indent))
        DumpString.AppendLine(sIndent & "ConceptID: " & ConceptID.ToString)
        Return DumpString.ToString
    End Function
End Class
