' Passes licensing calls to an SL1Calls object and turns each failed result (a False return, an
' empty site code or a nonzero err16) into a LicensingException that carries the message and the
' two error codes filled in by the call. LicensePath and ApplicationID must be set before
' Initialize, which hands the path over and then runs the init and authorization checks.
' Authorized, IsEval and DaysTillExpire repeat the authorization check on every read.
' LicensingException keeps the message in its own field and returns it from Message.
Option Strict On 
Option Explicit On 

Imports System

Public Class Licensing

    Private ck As New SL1Calls
    Private m_thisAppID As Integer = 0
    Private m_licensepath As String

    Public Sub Initialize()
        Dim err32 As Integer
        Dim err16 As Short
        Dim msg As String = ""

        ' The path is handed over only here, so changing LicensePath after Initialize does not
        ' reach the SL1Calls object.
        ck.LicensePath = m_licensepath
        If Not ck.InitCrypkey(msg, err16, err32) Then _
                Throw (New LicensingException(msg, err16, err32))
        If Not ck.AuthorizeForUse(m_thisAppID, msg, err16, err32) Then _
                Throw (New LicensingException(msg, err16, err32))
    End Sub

    ''' <summary>
    ''' Never yields False: a failed check is thrown with the call's message and codes.
    ''' </summary>
    Public ReadOnly Property Authorized() As Boolean
        Get
            Dim err32 As Integer
            Dim err16 As Short
            Dim msg As String = ""

            If ck.AuthorizeForUse(m_thisAppID, msg, err16, err32) Then
                Return True
            Else
                Throw (New LicensingException(msg, err16, err32))
            End If
        End Get
    End Property

    Public Property LicensePath() As String
        Get
            Return (m_licensepath)
        End Get
        Set(ByVal Value As String)
            ' Removes one trailing backslash, so "C:\Lic\" becomes "C:\Lic"; a Nothing value
            ' throws on EndsWith.
            If Value.EndsWith("\") Then
                Value = Value.Substring(0, Len(Value) - 1)
            End If
            m_licensepath = Value
        End Set
    End Property

    Public Property ApplicationID() As Integer
        Get
            Return (m_thisAppID)
        End Get
        Set(ByVal Value As Integer)
            m_thisAppID = Value
        End Set
    End Property

    Public ReadOnly Property IsEval() As Boolean
        Get
            Dim err32 As Integer
            Dim err16 As Short
            Dim msg As String = ""

            Try
                ' Check the Master Interface Setting.
                If Me.Authorized Then
                    Dim days As Integer = ck.GetNumberOfDaysLeftTillExpire(msg, err16, err32)
                    ' With err16 = 0, 12 days gives True, and 0 or -3 days gives False; any
                    ' nonzero err16 throws, whatever the day count.
                    If days > 0 And err16 = 0 Then 'Eval state
                        Return True
                    ElseIf days <= 0 And err16 = 0 Then 'expired state
                        Return False
                    Else
                        Throw (New LicensingException(msg, err16, err32))
                    End If
                Else
                    Throw (New LicensingException("Application Not Authorized", 0, 0))
                End If
            Catch ex As LicensingException
                ' Rethrown with both codes set to 0, so callers of IsEval get only the message.
                Throw (New LicensingException(ex.Message.ToString, 0, 0))
            End Try
        End Get
    End Property

    Public ReadOnly Property DaysTillExpire() As Integer
        Get
            Dim err32 As Integer
            Dim err16 As Short
            Dim msg As String = ""

            If Me.Authorized Then
                ' The day count is returned as is; err16 is not checked here, unlike in IsEval.
                Return (ck.GetNumberOfDaysLeftTillExpire(msg, err16, err32))
            Else
                Return (0)
            End If
        End Get
    End Property

    Public ReadOnly Property SiteCode() As String
        Get
            Dim err32 As Integer
            Dim err16 As Short
            Dim msg As String = ""

            Dim ret As String = ck.GetSiteCode(msg, err16, err32)
            ' An empty string counts as failure, and msg with the codes explains it.
            If ret <> "" Then
                Return (ret)
            Else
                Throw (New LicensingException(msg, err16, err32))
            End If
        End Get
    End Property

    Public Sub SaveSiteKey(ByVal Skey As String)
        Dim err32 As Integer
        Dim err16 As Short
        Dim msg As String = ""

        If Not ck.SaveSiteKey(Skey, msg, err16, err32) Then
            Throw (New LicensingException(msg, err16, err32))
        End If
    End Sub

    Public Sub GrantEval(Optional ByVal EvalPeriod As Integer = 30)
        Dim err32 As Integer
        Dim err16 As Short
        Dim msg As String = ""


        ' Throws when SetEvalPeriodInDays returns False, so a normal return means the period was
        ' set.
        If Not (ck.SetEvalPeriodInDays(EvalPeriod, 1, msg, err16, err32)) Then Throw (New LicensingException(msg, err16, err32))

    End Sub

    ''' <summary>
    ''' Not an IDisposable implementation, so callers must call it themselves; after it, any other
    ''' member hits a null reference, because the SL1Calls object is released and a full collection
    ''' is forced.
    ''' </summary>
    Public Sub Dispose()

        ' Remove references
        If Not (ck Is Nothing) Then
            ck = Nothing
        End If

        'CRITICAL for freeing memory of DLL and Critkey Handles!!!!!!
        GC.Collect()

    End Sub

End Class

' Make trapping easier if desired... EG Try,catch,others.

Public Class LicensingException
    Inherits System.Exception

    Private m_msg As String
    Private m_level As Short
    Private m_err As Integer

    ''' <summary>
    ''' FailLevel receives err16 and CkErr receives err32. The base constructor gets no text, so the
    ''' Message override below supplies FailMsg instead.
    ''' </summary>
    Sub New(ByVal FailMsg As String, ByVal FailLevel As Short, ByVal CkErr As Integer)
        MyBase.New()
        m_msg = FailMsg
        m_level = FailLevel
        m_err = CkErr
    End Sub


    Public Overrides ReadOnly Property Message() As String
        Get
            Return (m_msg)
        End Get
    End Property


End Class
