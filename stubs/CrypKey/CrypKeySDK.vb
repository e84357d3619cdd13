' Stand-in for the CRYPKEYCOMLib COM type library (the CrypKey licensing SDK, CrypKeySDK/CrypKeySDKClass)
' that part 007's SL1Calls calls. The real library and its licence server can't be had, so this
' stand-in ALWAYS refuses: it initializes only when sl1.dll is found at the given path, but it never
' authorizes the program or an option, grants no evaluation and accepts no site key.
Namespace CRYPKEYCOMLib

    Public Interface CrypKeySDK
        Function InitCrypKey(path As String, productCode As String, masterKey As String, networkMode As Integer, maxUsers As Integer) As Integer
        Function GetLastError() As String
        Function GetAuthorization2(count As Integer) As Integer
        Function GetOption(numOptions As Integer, optionNumber As Integer) As Integer
        Function GetSiteCode(ByRef siteCode As String) As Integer
        Function GetRestrictionInfo(ByRef restrictionType As Integer, ByRef startDate As Integer, ByRef total As Integer, ByRef used As Integer) As Integer
        Function ReadyToTryDays(key As Integer, days As Integer, version As Integer, copies As Integer) As Integer
        Function SaveSiteKey(siteKey As String) As Integer
    End Interface

    Public Class CrypKeySDKClass
        Implements CrypKeySDK

        Private m_Initialized As Boolean
        Private m_LastError As String = ""

        Private Function Fail(code As Integer, message As String) As Integer
            m_LastError = message
            Return code
        End Function

        Private Function NotInitialized() As Boolean
            If Not m_Initialized Then Fail(-1, "CrypKey not initialized")
            Return Not m_Initialized
        End Function

        Public Function InitCrypKey(path As String, productCode As String, masterKey As String, networkMode As Integer, maxUsers As Integer) As Integer Implements CrypKeySDK.InitCrypKey
            If m_Initialized Then Return Fail(-10, "InitCrypKey already called")
            If Not IO.File.Exists(path.Replace("\"c, IO.Path.DirectorySeparatorChar)) Then Return Fail(-1, path & " not found")
            m_Initialized = True
            m_LastError = ""
            Return 0
        End Function

        Public Function GetLastError() As String Implements CrypKeySDK.GetLastError
            Return m_LastError
        End Function

        Public Function GetAuthorization2(count As Integer) As Integer Implements CrypKeySDK.GetAuthorization2
            If NotInitialized() Then Return -1
            Return Fail(-4, "no licence server: the program is not authorized")
        End Function

        Public Function GetOption(numOptions As Integer, optionNumber As Integer) As Integer Implements CrypKeySDK.GetOption
            Return Fail(-1, "no licence server: the program is not authorized")
        End Function

        Public Function GetSiteCode(ByRef siteCode As String) As Integer Implements CrypKeySDK.GetSiteCode
            If NotInitialized() Then Return -1
            siteCode = (Environment.MachineName.GetHashCode() And &H7FFFFFFF).ToString("X8")
            Return 0
        End Function

        Public Function GetRestrictionInfo(ByRef restrictionType As Integer, ByRef startDate As Integer, ByRef total As Integer, ByRef used As Integer) As Integer Implements CrypKeySDK.GetRestrictionInfo
            If NotInitialized() Then Return -1
            Return Fail(-4, "no licence server: the program is not authorized")
        End Function

        Public Function ReadyToTryDays(key As Integer, days As Integer, version As Integer, copies As Integer) As Integer Implements CrypKeySDK.ReadyToTryDays
            Return Fail(-100, "no licence server: evaluations are refused")
        End Function

        Public Function SaveSiteKey(siteKey As String) As Integer Implements CrypKeySDK.SaveSiteKey
            Return Fail(-1, "no licence server: site keys are refused")
        End Function

    End Class

End Namespace
