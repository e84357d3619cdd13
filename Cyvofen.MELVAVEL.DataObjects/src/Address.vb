''' <summary>
''' Holds a postal address and a phone number as six strings that all start empty. The constructors
''' leave them empty, set them from six arguments, or take them from another Address through Copy.
''' DumpObject turns the values into labelled text lines.
''' </summary>
Public Class Address
    ''' <summary>
    ''' Fields start as String.Empty, so getters return "" until a setter runs. The setters and the
    ''' six-argument constructor store Nothing unchanged if it is passed.
    ''' </summary>
    Private m_Address1 As String = String.Empty
    Private m_Address2 As String = String.Empty
    Private m_City As String = String.Empty
    Private m_State As String = String.Empty
    Private m_Zip As String = String.Empty
    Private m_PhoneNumber As String = String.Empty
    Public Property Address1() As String
        Get
            Return m_Address1
        End Get
        Set(ByVal Value As String)
            m_Address1 = Value
        End Set
    End Property

    Public Property Address2() As String
        Get
            Return m_Address2
        End Get
        Set(ByVal Value As String)
            m_Address2 = Value
        End Set
    End Property

    Public Property City() As String
        Get
            Return m_City
        End Get
        Set(ByVal Value As String)
            m_City = Value
        End Set
    End Property

    Public Property State() As String
        Get
            Return m_State
        End Get
        Set(ByVal Value As String)
            m_State = Value
        End Set
    End Property

    Public Property Zip() As String
        Get
            Return m_Zip
        End Get
        Set(ByVal Value As String)
            m_Zip = Value
        End Set
    End Property

    Public Property PhoneNumber() As String
        Get
            Return m_PhoneNumber
        End Get
        Set(ByVal Value As String)
            m_PhoneNumber = Value
        End Set
    End Property

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Arguments go straight into the fields in the order shown, with no trimming or checks.
    ''' </summary>
    Public Sub New(ByVal NewAddress1 As String, ByVal NewAddress2 As String, ByVal NewCity As String, ByVal NewState As String, ByVal NewZip As String, ByVal NewPhone As String)
        MyBase.New()
        m_Address1 = NewAddress1
        m_Address2 = NewAddress2
        m_City = NewCity
        m_State = NewState
        m_Zip = NewZip
        m_PhoneNumber = NewPhone
    End Sub

    Public Sub New(ByVal SourceAddress As Address)
        MyBase.New()
        ' If SourceAddress is Nothing, Copy does nothing and this instance keeps its empty
        ' defaults.
        Copy(SourceAddress)
    End Sub


    ''' <summary>
    ''' Overwrites all six values through the properties. A Nothing source leaves this instance
    ''' unchanged rather than clearing it.
    ''' </summary>
    Public Sub Copy(ByVal SourceAddress As Address)

        If SourceAddress IsNot Nothing Then
            With SourceAddress
                Me.Address1 = .Address1
                Me.Address2 = .Address2
                Me.City = .City
                Me.State = .State
                Me.Zip = .Zip
                Me.PhoneNumber = .PhoneNumber
            End With
        End If

    End Sub

    Public Function DumpObject(Optional ByVal Indent As Integer = 0) As String
        Dim sb As New System.Text.StringBuilder
        Dim Prefix As String = String.Empty

        ' PadLeft on an empty string gives Indent spaces, so Indent 3 gives a prefix of "   ".
        ' Zero or a negative Indent gives no prefix.
        If Indent > 0 Then
            Prefix = Prefix.PadLeft(Indent)
        End If

        ' Each AppendLine ends its entry with a newline, so six lines come back for any Address.
        sb.AppendLine(Prefix & "Address1: " & Me.Address1)
        sb.AppendLine(Prefix & "Address2: " & Me.Address2)
        sb.AppendLine(Prefix & "City: " & Me.City)
        sb.AppendLine(Prefix & "State: " & Me.State)
        sb.AppendLine(Prefix & "Zip: " & Me.Zip)
        sb.AppendLine(Prefix & "PhoneNumber: " & Me.PhoneNumber)

        Return sb.ToString
    End Function

End Class
