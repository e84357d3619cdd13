Option Strict On
Imports System.ComponentModel
Imports System.Text

''' <summary>
''' Class that represents a numbered object (module, submodule, phase, function, locale)
''' </summary>
''' <remarks></remarks>
Public Class NumberedObject
    Inherits ConceptObject

    ''' <summary>
    ''' The object's Number
    ''' </summary>
    ''' <remarks></remarks>
    Private m_Number As Integer = 0
    <Description("Number"), Browsable(True), Category("Default")> _
    Public Property Number() As Integer
        Get
            Return m_Number
        End Get
        Set(ByVal value As Integer)
            m_Number = value
        End Set
    End Property

    ''' <summary>
    ''' Creates an empty NumberedObject object
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Creates an numbered object with the given ID
    ''' </summary>
    ''' <param name="UniqueID">The ID of the object to create</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal UniqueID As Guid)
        MyBase.New(UniqueID)
    End Sub

    ''' <summary>
    ''' Creates a new numbered object with the given name
    ''' </summary>
    ''' <param name="ObjectName">Name of the object</param>
    ''' <param name="ObjectNumber">Number of the object</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal ObjectName As String, ByVal ObjectNumber As Integer)
        MyBase.New(ObjectName)
        ' Number is set after the base constructor has set the name.
        m_Number = ObjectNumber
    End Sub

    ''' <summary>
    ''' Copies a NumberedObject object to this one
    ''' </summary>
    ''' <param name="SourceObject">Source object</param>
    ''' <remarks></remarks>
    Public Overloads Sub Copy(ByVal SourceObject As NumberedObject, Optional ByVal CopyAll As Boolean = True)
        ' Resolves to ConceptObject.Copy, so the description gets the "Copy of" prefix and
        ' ConceptID is copied before the number.
        MyBase.Copy(SourceObject, CopyAll)
        If Not SourceObject Is Nothing Then
            Number = SourceObject.Number
        End If
    End Sub

    ''' <summary>
    ''' Debugging information
    ''' </summary>
    ''' <param name="Indent"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function DumpObject(Optional ByVal Indent As Integer = 0) As String
        Dim DumpString As StringBuilder = New StringBuilder
        Dim sIndent As String = String.Empty
        ' PadLeft on an empty string yields Indent spaces, so Indent 2 gives two spaces.
        If Indent > 0 Then sIndent = sIndent.PadLeft(Indent)

        ' Base class lines come first, so the number is the last line of this part.
        DumpString.Append(MyBase.DumpObject(Indent))
        DumpString.AppendLine(sIndent & "Number: " & Number.ToString)
        Return DumpString.ToString
    End Function
End Class
