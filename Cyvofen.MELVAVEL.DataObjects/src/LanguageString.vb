' Holds one translated text for one property of one object in one language, mapped to a row of
' MELVAVEL.Languages.Strings. LanguageID, ObjectID and PropertyName together identify the row, and
' Text is bound to the PropertyValue column. Language reads these rows in one query and keys them
' by "ObjectID.PropertyName".
Option Explicit On
Imports System.ComponentModel
Imports TorreTo.Data

''' <summary>
''' One translated text for one property of one object in one language, stored as a row of
''' MELVAVEL.Languages.Strings.
''' </summary>
Public Class LanguageString : Inherits TimestampedObject


#Region " Private Members "

    ''' <summary>
    ''' Marked DataObjectListParentId; it stays Guid.Empty unless it is set by the four-argument
    ''' constructor, the property setter or row filling.
    ''' </summary>
    Private m_LanguageID As Guid = Guid.Empty
    ''' <summary>
    ''' Guid of the object whose property is translated; Language groups strings by this value.
    ''' </summary>
    Private m_ObjectID As Guid = Guid.Empty
    Private m_PropertyName As String = String.Empty
    ''' <summary>
    ''' Exposed through Text, which is bound to the PropertyValue column.
    ''' </summary>
    Private m_Text As String = String.Empty

#End Region

#Region " Public Properties "

    <Browsable(True), Category("Default"), Description("ID of the Language that this string belongs to"), DataObjectListParentId()> _
    Public Property LanguageID() As Guid
        Get
            Return Me.m_LanguageID
        End Get
        Set(ByVal Value As Guid)
            Me.m_LanguageID = Value
        End Set
    End Property

    <Browsable(True), Category("Default"), Description("ObjectID")> _
    Public Property ObjectID() As Guid
        Get
            Return Me.m_ObjectID
        End Get
        Set(ByVal Value As Guid)
            Me.m_ObjectID = Value
        End Set
    End Property

    <Browsable(True), Category("Default"), Description("Property Name")> _
    Public Property PropertyName() As String
        Get
            Return Me.m_PropertyName
        End Get
        Set(ByVal Value As String)
            Me.m_PropertyName = Value
        End Set
    End Property

    <Browsable(True),
     Category("Default"),
     Description("Text"),
     DataFieldBinding("PropertyValue")> _
    Public Property Text() As String
        Get
            Return Me.m_Text
        End Get
        Set(ByVal Value As String)
            Me.m_Text = Value
        End Set
    End Property

#End Region

#Region " Constructor(s) "


    Public Sub New()

    End Sub
    ''' <summary>
    ''' Leaves LanguageID at Guid.Empty.
    ''' </summary>
    Public Sub New(ByVal NewObjectID As Guid, ByVal NewPropertyName As String, ByVal NewTranslatedText As String)
        m_ObjectID = NewObjectID
        m_PropertyName = NewPropertyName
        m_Text = NewTranslatedText
    End Sub
    ''' <summary>
    ''' Passes the timestamp to the base class and leaves LanguageID at Guid.Empty.
    ''' </summary>
    Public Sub New(ByVal NewObjectID As Guid, ByVal NewPropertyName As String, ByVal NewTranslatedText As String, ByVal StringTimestamp As Timestamp)
        MyBase.New(StringTimestamp)
        m_ObjectID = NewObjectID
        m_PropertyName = NewPropertyName
        m_Text = NewTranslatedText
    End Sub

    ''' <summary>
    ''' The only constructor that sets LanguageID.
    ''' </summary>
    Public Sub New(ByVal NewObjectID As Guid, ByVal LanguageID As Guid, ByVal NewPropertyName As String, ByVal NewTranslatedText As String)
        m_ObjectID = NewObjectID
        m_LanguageID = LanguageID
        m_PropertyName = NewPropertyName
        m_Text = NewTranslatedText
    End Sub

    Public Sub New(ByVal SourceObject As LanguageString)
        ' Copy runs with CopyAll True, so the base fields are copied as well.
        Me.Copy(SourceObject)
    End Sub

#End Region

#Region " Methods "

    ''' <summary>
    ''' Sets ObjectID, PropertyName and Text after the base copy; LanguageID is not one of the
    ''' fields set here.
    ''' </summary>
    Public Overloads Sub Copy(ByVal SourceObject As LanguageString, Optional ByVal CopyAll As Boolean = True)

        MyBase.Copy(SourceObject, CopyAll)

        If (SourceObject IsNot Nothing) Then
            With SourceObject
                'Attributes
                Me.ObjectID = .ObjectID
                Me.PropertyName = .PropertyName
                Me.Text = .Text

                'Associated Objects - None
            End With
        End If

    End Sub

#End Region

#Region " Qualifiers "

    ''' <summary>
    ''' Shared across all LanguageString instances and created on first access.
    ''' </summary>
    Private Shared m_QueryBuilder As QueryBuilder = Nothing
    'Weighting of QueryBuilder in derrived classes
    Protected Overrides ReadOnly Property BaseQueryBuilder() As QueryBuilder
        Get
            If (m_QueryBuilder Is Nothing) Then
                'Instantiate
                m_QueryBuilder = CreatePrivateQueryBuilder()
            End If
            Return m_QueryBuilder
        End Get
    End Property

    Private Function CreatePrivateQueryBuilder() As QueryBuilder
        ' Extends the base builder with this table and the three columns that identify a string.
        Dim builder As New QueryBuilder(MyBase.BaseQueryBuilder)
        With builder
            .Table = "MELVAVEL.Languages.Strings"

            ' All three are flagged Searchable and Required because together they identify one
            ' translation.
            .Schema.Rows.Add("LanguageId", "LanguageID", ColumnFlags.Searchable Or ColumnFlags.Required)
            .Schema.Rows.Add("ObjectId", "ObjectID", ColumnFlags.Searchable Or ColumnFlags.Required)
            .Schema.Rows.Add("PropertyName", "PropertyName", ColumnFlags.Searchable Or ColumnFlags.Required)
            'Attributes
            MyClass.BindAttributes(builder)

        End With

        Return builder
    End Function

#End Region

    ''' <summary>
    ''' Indent 4 pads each local line with four spaces.
    ''' </summary>
    Public Overrides Function DumpObject(Optional ByVal Indent As Integer = 0) As String

        Dim Builder As New System.Text.StringBuilder
        Dim strIndent As String = String.Empty

        If (Indent > 0) Then
            ' PadLeft on the empty string yields exactly Indent spaces.
            strIndent = strIndent.PadLeft(Indent)
        End If

        'Dump Base
        Builder.Append(MyBase.DumpObject(Indent))

        'Dump Local Members
        Builder.AppendLine(strIndent & "LanguageID: " & Me.LanguageID.ToString)
        Builder.AppendLine(strIndent & "ObjectId: " & Me.ObjectID.ToString)
        Builder.AppendLine(strIndent & "PropertyName: " & Me.PropertyName)
        Builder.AppendLine(strIndent & "Text: " & Me.Text)

        Return Builder.ToString

    End Function

End Class
