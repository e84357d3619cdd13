' Gives a timestamped object an integer Number, which is set through the constructors or Copy and
' printed ahead of the base dump.
Imports System.ComponentModel
Imports System.Text

Public Class SettingObject
    Inherits TimestampedObject

#Region " Declarations "

    Private m_Number As Integer = 0

#End Region

#Region " Properties "

    <Description("Object number")> _
    <Browsable(True)> _
    <Category("Default")> _
    Public Property Number() As Integer
        Get
            Number = m_Number
        End Get
        Set(ByVal value As Integer)
            m_Number = value
        End Set
    End Property

#End Region

#Region " Constructors "

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ObjectNumber As Int32)
        MyBase.New()
        m_Number = ObjectNumber
    End Sub

    Public Sub New(ByVal ObjectNumber As Int32, ByVal ObjectTimestamp As Timestamp)
        MyBase.New(ObjectTimestamp)
        m_Number = ObjectNumber
    End Sub

#End Region

#Region " Methods "

    ''' <summary>
    ''' The base copy runs even when the source is Nothing. Number is taken only from a real source,
    ''' so a Nothing source leaves it unchanged.
    ''' </summary>
    Public Overloads Sub Copy(ByVal SourceObject As SettingObject, Optional ByVal CopyAll As Boolean = True)
        MyBase.Copy(SourceObject, CopyAll)
        If Not SourceObject Is Nothing Then
            Number = SourceObject.Number
        End If
    End Sub

    Public Overrides Function DumpObject(Optional ByVal Indent As Int32 = 0) As String
        Dim os As New StringBuilder()
        Dim sp As String = String.Empty

        ' PadLeft on an empty string yields Indent spaces; for example, 2 gives "  Number: 7".
        If Indent > 0 Then
            sp = sp.PadLeft(Indent)
        End If

        ' Number is written before the base dump, so it heads the output.
        os.AppendLine(sp & "Number: " & Number.ToString())
        os.Append(MyBase.DumpObject(Indent))

        DumpObject = os.ToString()
    End Function

#End Region
End Class
