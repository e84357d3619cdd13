' Wraps one licensing SDK object behind methods that each make a single SDK call, turn its integer
' return code into a readable FailMsg and a numeric FailLevel, and hand the raw code back through
' the ByRef CKErr argument. Each instance shares two pieces of state across its methods: the SDK
' object ck, and the folder in m_LicensePath. InitCrypkey uses that folder to locate sl1.dll, and
' every Catch block writes it into its log line. Callers set LicensePath and call InitCrypkey
' first; AuthorizeForUse and GetSiteCode map SDK code -1 to a "not initialized" message.
' Exceptions are caught in each method, appended to a log file by LogErr and reported as level 9.
Option Strict Off
Option Explicit On 

Public Class SL1Calls

    ''' <summary>
    ''' Created with the instance; every method calls through this object, and its GetLastError
    ''' supplies the "SL1:" detail appended to the failure messages.
    ''' </summary>
    Private ck As CRYPKEYCOMLib.CrypKeySDK = New CRYPKEYCOMLib.CrypKeySDKClass
    ''' <summary>
    ''' Folder holding sl1.dll, stored without a trailing backslash so InitCrypkey can append
    ''' "\sl1.dll" directly.
    ''' </summary>
    Private m_LicensePath As String

    Public Property LicensePath As String
        Get
            Return m_LicensePath
        End Get
        Set(value As String)
            ' Strips one trailing backslash only: "C:\Lic\" is stored as "C:\Lic" and InitCrypkey
            ' then opens "C:\Lic\sl1.dll", while "C:\Lic\\" keeps one backslash. An empty string
            ' does not end with "\" and is stored unchanged.
            If (value).EndsWith("\") Then
                value = value.Substring(0, Len(value) - 1)
            End If
            m_LicensePath = value
        End Set
    End Property

    ''' <summary>
    ''' Returns True only when the SDK reports 0; each failing case leaves through Exit Function
    ''' with the Boolean default False. Across this class the levels pair with the messages as 0 for
    ''' success, 1 where authorization is asked for, 2 and 3 for file, disk or environment problems,
    ''' 7 for tampering, clock or re-authorization cases, and 9 for internal, unrecognised or
    ''' exception cases.
    ''' </summary>
    Public Function InitCrypkey(ByRef FailMsg As String, ByRef FailLevel As Short, ByRef CKErr As Integer) As Boolean
        Try
            ' Preset values; every Select branch and the Catch overwrite both, so level 10 never
            ' reaches the caller from this method.
            FailMsg = "Default Failure, ck_Net Function Not Called."
            FailLevel = 10
            ' CKErr is assigned before the Select, so the caller receives the raw SDK code on
            ' every path that gets past this call.
            CKErr = ck.InitCrypKey(m_LicensePath & "\sl1.dll", "YOUR_PRODUCT_CODE", "YOUR_MASTER_KEY", 0, 30)
            Select Case CKErr
                Case 0
                    ' CKErr is 0 here; Option Strict Off lets this Integer value be assigned to
                    ' the Short FailLevel.
                    FailLevel = CKErr
                    FailMsg = "InitCrypKey Succesful"
                    InitCrypkey = True
                Case -1
                    FailMsg = m_LicensePath & "\sl1.dll, File Not Found. SL1:" & ck.GetLastError()
                    FailLevel = 2
                    Exit Function
                Case -2
                    FailMsg = "Internal:Master Key incorrect. SL1:" & ck.GetLastError()
                    FailLevel = 9
                    Exit Function
                Case -3
                    FailMsg = "Internal:Bad Product Name. SL1:" & ck.GetLastError()
                    FailLevel = 9
                    Exit Function
                Case -4
                    FailMsg = "Not enough hard disk space, or disk is write protected. SL1:" & ck.GetLastError()
                    FailLevel = 2
                    Exit Function
                Case -5
                    FailMsg = "Network License Not Purchased. SL1:" & ck.GetLastError()
                    FailLevel = 2
                    Exit Function
                Case -6
                    FailMsg = "WinNT16 Network License Error. SL1:" & ck.GetLastError()
                    FailLevel = 9
                    Exit Function
                Case -7
                    FailMsg = "WinNT32 Network License Error. SL1:" & ck.GetLastError()
                    FailLevel = 9
                    Exit Function
                Case -8
                    FailMsg = "Win95 Network License Error. SL1:" & ck.GetLastError()
                    FailLevel = 9
                    Exit Function
                Case -9
                    FailMsg = "Win32s Network License Error. SL1:" & ck.GetLastError()
                    FailLevel = 9
                    Exit Function
                Case -10
                    ' A repeated initialization comes back as -10 with level 2 and False, so a
                    ' caller treating any False as fatal also stops here.
                    FailMsg = "InitCrypKey called prior. SL1:" & ck.GetLastError()
                    FailLevel = 2
                    Exit Function
                Case Else
                    ' Codes other than 0 through -10 land here, and the message carries the
                    ' license folder alongside the SDK detail.
                    FailMsg = "Unkonw Error. SL1:" & ck.GetLastError & " Current Dir:" & m_LicensePath
                    FailLevel = 9
                    Exit Function
            End Select
        Catch

            ' LogErr runs before FailMsg is assigned, so an exception from the log write leaves
            ' this Catch and reaches the caller with FailMsg still holding the preset text.
            LogErr(Today & " " & TimeOfDay & " Unknown Error in InitCrypKey, Error Trap Triggered, Last VB Error=" & Err.Description & " SL1:" & ck.GetLastError & " Current Dir:" & m_LicensePath)
            FailMsg = "Unknown Error in InitCrypKey, Error Trap Triggered, Last VB Error=" & Err.Description & " SL1:" & ck.GetLastError & " Current Dir:" & m_LicensePath
            FailLevel = 9
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Two stages: GetAuthorization2 must return 0, and then, unless nOption is 0, GetOption must
    ''' return 1. For example nOption = 0 with code 0 returns True with "Authorized Step 2", while
    ''' nOption = 5 returns True only if GetOption then yields 1, giving "Authorized Step 3".
    ''' </summary>
    Public Function AuthorizeForUse(ByRef nOption As Integer, ByRef FailMsg As String, ByRef FailLevel As Short, ByRef CKErr As Integer) As Boolean
        Try

            FailMsg = "Default Failure, GetAuthorization2 Function Not Called."
            FailLevel = 10
            CKErr = ck.GetAuthorization2(1)

            Select Case CKErr
                Case 0 'CK_SUCCESSFUL
                    ' Success does not return; it falls out of the Select into the option check,
                    ' while every other case returns False.
                    FailLevel = CKErr
                    FailMsg = "Authorized Step 1"
                Case -1 'CK_NOT_INITIALIZED
                    FailMsg = "Internal:CrypKey has not been initialized SL1:" & ck.GetLastError
                    FailLevel = 9
                    Return False
                Case -2
                    ' Floppy, clock and restriction-file cases all get level 7, separate from
                    ' level 1 cases that only need a new authorization.
                    FailMsg = "The program detects it's being run from a floppy, program auto-disabled. SL1:" & ck.GetLastError
                    FailLevel = 7
                    Return False
                Case -3
                    FailMsg = "Can't read site key file. SL1:" & ck.GetLastError
                    FailLevel = 2
                    Return False
                Case -4
                    FailMsg = "Program Never Authorized, auth required. SL1:" & ck.GetLastError
                    FailLevel = 1
                    Return False
                Case -5
                    FailMsg = "Program Moved or Master Password Incorrect. SL1:" & ck.GetLastError
                    FailLevel = 2
                    Return False
                Case -6
                    FailMsg = "Internal:Master Key incorrect. SL1:" & ck.GetLastError
                    FailLevel = 9
                    Return False
                Case -7
                    FailMsg = "Site Key File damaged or tampered with, re-auth required. SL1:" & ck.GetLastError
                    FailLevel = 7
                    Return False
                Case -8
                    FailMsg = "System date set to a date before Eval period start. SL1:" & ck.GetLastError
                    FailLevel = 7
                    Return False
                Case -9
                    FailMsg = "System time has been moved, re-boot required. SL1:" & ck.GetLastError
                    FailLevel = 7
                    Return False
                Case -10
                    FailMsg = "Evaluation Period has Expired, auth required. SL1:" & ck.GetLastError
                    FailLevel = 1
                    Return False
                ' Codes -10 and -11 share the same text and level.
                Case -11
                    FailMsg = "Evaluation Period has Expired, auth required. SL1:" & ck.GetLastError
                    FailLevel = 1
                    Return False
                Case -12
                    FailMsg = "Eval Failed, To Many Runs, auth required. SL1:" & ck.GetLastError
                    FailLevel = 1
                    Return False
                Case -13
                    FailMsg = "The Restriction file has been deleted, re-auth required. SL1:" & ck.GetLastError
                    FailLevel = 7
                    Return False
                Case -14
                    FailMsg = "The Restriction file has been damaged or tamperd with, re-auth required. SL1:" & ck.GetLastError
                    FailLevel = 7
                    Return False
                Case -15
                    FailMsg = "The Restriction file has been moved or overwritten, re-auth required. SL1:" & ck.GetLastError
                    FailLevel = 7
                    Return False
                Case -16
                    FailMsg = "Attempt to re-use old site key, failed, re-auth required. SL1:" & ck.GetLastError
                    FailLevel = 7
                    Return False
                Case Else
                    FailMsg = "Authorization Failed SL1:" & ck.GetLastError
                    FailLevel = 9
                    Return False
            End Select

            ' Option 0 skips the GetOption call entirely, so authorization alone is enough for
            ' True.
            If nOption = 0 Then
                FailMsg = "Authorized Step 2"
                FailLevel = 0
                Return True
            End If

            FailMsg = "Default Failure, GetOption Function Not Called."
            FailLevel = 10
            ' nOption is passed ByRef with 32 as the first argument. CKErr is reused, so from here
            ' on it holds the GetOption code rather than the GetAuthorization2 code.
            CKErr = ck.GetOption(32, nOption)

            Select Case CKErr
                ' For GetOption the success value is 1, not 0 as for the other SDK calls in this
                ' class.
                Case 1
                    AuthorizeForUse = True
                    FailMsg = "Authorized Step 3"
                    FailLevel = 0
                    Return True
                Case 0
                    FailMsg = "Option Not Authorized SL1:" & ck.GetLastError
                    FailLevel = 1
                    Return False
                Case -1
                    FailMsg = "Program Not Authorized SL1:" & ck.GetLastError
                    FailLevel = 1
                    Return False
                ' Any other code returns False without assigning FailMsg or FailLevel, which keep
                ' the "GetOption Function Not Called" preset and level 10.
                Case Else
                    Return False
            End Select
        Catch

            LogErr(Today & " " & TimeOfDay & " Unknown Error in AuthorizeForUse, Error Trap Triggered, Last VB Error=" & Err.Description & " SL1:" & ck.GetLastError & " Current Dir:" & m_LicensePath)
            FailMsg = "Unknown Error in AuthorizeForUse, Error Trap Triggered, Last VB Error=" & Err.Description & " SL1:" & ck.GetLastError & " Current Dir:" & m_LicensePath
            FailLevel = 9
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Returns the site code text, or "" on any SDK failure or exception. FailLevel and CKErr tell
    ''' a failure apart from a returned value.
    ''' </summary>
    Public Function GetSiteCode(ByRef FailMsg As String, ByRef FailLevel As Short, ByRef CKErr As Integer) As String
        Dim Temp As String
        Temp = ""
        Try
            FailLevel = 10
            FailMsg = "Default Failure, ck_Net Function Not Called."
            ' Temp starts empty and is passed to the SDK, which fills it; the text is returned
            ' only when the code is 0.
            CKErr = ck.GetSiteCode(Temp)

            Select Case CKErr
                Case 0
                    FailMsg = "Got Site Code"
                    FailLevel = 0
                    GetSiteCode = Temp
                    Exit Function
                Case -1
                    FailMsg = "CrypKey has not been initialized SL1:" & ck.GetLastError
                    FailLevel = 9
                    GetSiteCode = ""
                    Exit Function
                Case -2
                    FailMsg = "SL1.ENT file can't be read or written to SL1:" & ck.GetLastError
                    ' This is the only place in the class that uses level 3.
                    FailLevel = 3
                    GetSiteCode = ""
                    Exit Function
                Case Else
                    FailMsg = "Get Site Code Failed SL1:" & ck.GetLastError
                    FailLevel = 9
                    GetSiteCode = ""
                    Exit Function
            End Select
        Catch

            LogErr(Today & " " & TimeOfDay & " Unknown Error in GetSiteCode, Error Trap Triggered, Last VB Error=" & Err.Description & " SL1:" & ck.GetLastError & " Current Dir:" & m_LicensePath)
            FailMsg = "Unknown Error in GetSiteCode, Error Trap Triggered, Last VB Error=" & Err.Description & " SL1:" & ck.GetLastError & " Current Dir:" & m_LicensePath
            FailLevel = 9
            GetSiteCode = ""
        End Try

    End Function
    ''' <summary>
    ''' Returns a day count only when the first restriction value is 1; every other path returns 0.
    ''' FailLevel separates 0 for an authorized license, 7 for a restriction not counted in days,
    ''' and 9 for an SDK or runtime error.
    ''' </summary>
    Public Function GetNumberOfDaysLeftTillExpire(ByRef FailMsg As String, ByRef FailLevel As Short, ByRef CKErr As Integer) As Short
        Dim Temp1 As Integer
        Dim Temp2 As Integer
        Dim Temp3 As Integer
        Dim Temp4 As Integer
        Try
            ' No preset is made here; GetRestrictionInfo fills the four locals, and only Temp1,
            ' Temp3 and Temp4 are read.
            CKErr = ck.GetRestrictionInfo(Temp1, Temp2, Temp3, Temp4)

            If CKErr = 0 Then
                If Temp1 = 1 Then
                    ' Days left is Temp3 minus Temp4, so 30 and 12 give 18; the Integer difference
                    ' is narrowed to the Short result. This path assigns neither FailMsg nor
                    ' FailLevel, so they keep the values the caller passed in.
                    GetNumberOfDaysLeftTillExpire = Temp3 - Temp4
                    Exit Function
                ElseIf Temp1 = 0 Then
                    ' Returns 0 like the error branches, so 0 alone does not mean expired or
                    ' failed; level 0 marks this case.
                    FailLevel = 0
                    FailMsg = "License Authorized!"
                    GetNumberOfDaysLeftTillExpire = 0
                    Exit Function
                Else
                    FailMsg = "License Not Restricted by Days"
                    FailLevel = 7
                    GetNumberOfDaysLeftTillExpire = 0
                    Exit Function
                End If
            Else
                ' CKErr keeps the non-zero SDK code for the caller.
                FailMsg = "Get Number Of Days Till Expire Failed SL1:" & ck.GetLastError
                FailLevel = 9
                GetNumberOfDaysLeftTillExpire = 0
            End If

        Catch

            LogErr(Today & " " & TimeOfDay & " Unknown Error in GetNumberOfDaysLeftTillExpire, Error Trap Triggered, Last VB Error=" & Err.Description & " SL1:" & ck.GetLastError & " Current Dir:" & m_LicensePath)
            FailMsg = "Unknown Error in GetNumberOfDaysLeftTillExpire, Error Trap Triggered, Last VB Error=" & Err.Description & " SL1:" & ck.GetLastError & " Current Dir:" & m_LicensePath
            FailLevel = 9
            GetNumberOfDaysLeftTillExpire = 0
            Exit Function
        End Try

    End Function
    ''' <summary>
    ''' Sets up an evaluation period through ReadyToTryDays and returns True only on code 0. A
    ''' period already set earlier comes back as -19 with level 1, so a second setup reports False.
    ''' </summary>
    Public Function SetEvalPeriodInDays(ByRef nDays As Integer, ByRef nVersion As Integer, ByRef FailMsg As String, ByRef FailLevel As Short, ByRef CKErr As Integer) As Boolean
        Try

            FailLevel = 10
            FailMsg = "Default Failure, ck_Net Function Not Called."
            ' Integer.MaxValue and 1 are passed as given; nDays and nVersion go through ByRef from
            ' the caller.
            CKErr = ck.ReadyToTryDays(Integer.MaxValue, nDays, nVersion, 1)

            Select Case CKErr
                ' FailLevel = CKErr stores 0, the same as the other success branches.
                Case 0
                    FailMsg = "Evel Period Set"
                    FailLevel = CKErr
                    SetEvalPeriodInDays = True
                    Exit Function
                Case -1
                    ' Codes -1 to -3 are site code and site key read or write failures, reported
                    ' at level 2 with a re-boot hint.
                    FailMsg = "Couldn't Get Site Code, Possible HDD Read/Write Problem re-boot SL1:" & ck.GetLastError
                    FailLevel = 2
                    Return False
                Case -2
                    FailMsg = "Couldn't Get Site Key, Possible HDD Read/Write Problem re-boot SL1:" & ck.GetLastError
                    FailLevel = 2
                    Return False
                Case -3
                    FailMsg = "Couldn't save Site Key, Possible HDD Read/Write Problem re-boot SL1:" & ck.GetLastError
                    FailLevel = 2
                    Return False
                Case -4
                    FailMsg = "Unknown, Return Msg:Reserved by CrypKey SL1:" & ck.GetLastError
                    FailLevel = 9
                    Return False
                Case -5
                    FailMsg = "MS-DOS is not 3.31 or higher SL1:" & ck.GetLastError
                    FailLevel = 2
                    Return False
                Case -6
                    FailMsg = "Couldn't get the Full pathname of sl1.dll SL1:" & ck.GetLastError
                    FailLevel = 9
                    Return False
                Case -7
                    FailMsg = "Can't set eval on network-redir drives SL1:" & ck.GetLastError
                    FailLevel = 2
                    Return False
                Case -8
                    FailMsg = "Couldn't get drive paramager block from HDD SL1:" & ck.GetLastError
                    FailLevel = 9
                    Return False
                Case -9
                    FailMsg = "Not enough memory to setup eval license, re-boot SL1:" & ck.GetLastError
                    FailLevel = 2
                    Return False
                Case -10
                    FailMsg = "Could not read a cluster from the HDD"
                    FailLevel = 9
                    Return False
                Case -11
                    FailMsg = "Could not get file statastics from HDD SL1:" & ck.GetLastError
                    FailLevel = 9
                    Return False
                Case -12
                    FailMsg = "Not enough drive space to write Eval License SL1:" & ck.GetLastError
                    FailLevel = 2
                    Return False
                Case -13
                    FailMsg = "Bad Sector Read from HDD SL1:" & ck.GetLastError
                    FailLevel = 9
                    Return False
                Case -14
                    FailMsg = "Bad Sector Write to HDD SL1:" & ck.GetLastError
                    FailLevel = 9
                    Return False
                Case -15
                    FailMsg = "File Search of HDD failed SL1:" & ck.GetLastError
                    FailLevel = 9
                    Return False
                Case -16
                    FailMsg = "Couldn't access SL1.DLL SL1:" & ck.GetLastError
                    FailLevel = 2
                    Return False
                Case -17
                    FailMsg = "Couldn't find SL1.DLL SL1:" & ck.GetLastError
                    FailLevel = 2
                    Return False
                Case -18
                    FailMsg = "Couldn't open SL1.DLL SL1:" & ck.GetLastError
                    FailLevel = 2
                    Return False
                Case -19
                    FailMsg = "Trial Period set Prior, auth requried SL1:" & ck.GetLastError
                    FailLevel = 1
                    Return False
                Case -20
                    FailMsg = "Can't find signature on HDD SL1:" & ck.GetLastError
                    FailLevel = 9
                    Return False
                Case -21
                    FailMsg = "Can't find a listfile on HDD SL1:" & ck.GetLastError
                    FailLevel = 9
                    Return False
                Case -22
                    FailMsg = "Can't find HDD SL1:" & ck.GetLastError
                    FailLevel = 2
                    Return False
                Case -23
                    FailMsg = "Could not find a good signature on HDD SL1:" & ck.GetLastError
                    FailLevel = 9
                    Return False
                Case -24
                    FailMsg = "Can't find a real drive SL1:" & ck.GetLastError
                    FailLevel = 9
                    Return False
                Case -25
                    FailMsg = "Windows 3.11 32-bit file access must be disabled"
                    FailLevel = 2
                    Return False
                Case -26
                    FailMsg = "Another program has a disk lock on HDD, re-boot SL1:" & ck.GetLastError
                    FailLevel = 2
                    Return False
                Case -27
                    ' The day or run limit being exceeded is reported at level 1, the same as the
                    ' "auth required" cases.
                    FailMsg = "Max Number of Days/Runs has been exceeded SL1:" & ck.GetLastError
                    FailLevel = 1
                    Return False
                Case Else
                    FailMsg = "Set Eval Period Failed SL1:" & ck.GetLastError
                    FailLevel = 9
                    Return False
            End Select
        Catch

            LogErr(Today & " " & TimeOfDay & " Unknown Error in SetEvalPeriodInDays, Error Trap Triggered, Last VB Error=" & Err.Description & " SL1:" & ck.GetLastError & " Current Dir:" & m_LicensePath)
            FailMsg = "Unknown Error in SetEvalPeriodInDays, Error Trap Triggered, Last VB Error=" & Err.Description & " SL1:" & ck.GetLastError & " Current Dir:" & m_LicensePath
            FailLevel = 9
            Return False
        End Try

    End Function
    ''' <summary>
    ''' On code 0, FailMsg is set to "" rather than a success text, so success is read from the
    ''' Boolean or from level 0. Code -2 is a CRC mismatch at level 1, where the message asks the
    ''' user to re-type the key.
    ''' </summary>
    Public Function SaveSiteKey(ByRef sKey As String, ByRef FailMsg As String, ByRef FailLevel As Short, ByRef CKErr As Integer) As Boolean

        Dim Temp As Integer
        Try
            ' The code passes through Temp and is copied to CKErr before the Select, so the caller
            ' sees it on every SDK path.
            Temp = ck.SaveSiteKey(sKey)
            CKErr = Temp
            Select Case Temp
                Case 0 'CK_SUCCESSFUL
                    FailMsg = ""
                    FailLevel = 0
                    Return True
                Case -1
                    FailMsg = "Site Key Check Failed. Program Not Authorized, re-auth required. SL1:" & ck.GetLastError
                    FailLevel = 7
                    Return False
                Case -2
                    FailMsg = "CRC Failure, please re-type Site Key and try again. SL1:" & ck.GetLastError
                    FailLevel = 1
                    Return False
                Case -3
                    FailMsg = "Site Key cannot be written to Hard Disk, or Disk may be write protected. SL1:" & ck.GetLastError
                    FailLevel = 7
                    Return False
                Case Else
                    FailMsg = "Internal Error:Site Key Not Authorized. SL1:" & ck.GetLastError
                    FailLevel = 9
                    Return False
            End Select

        Catch

            LogErr(Today & " " & TimeOfDay & " Unknown Error in SaveSiteKey, Error Trap Triggered, Last VB Error=" & Err.Description & " SL1:" & ck.GetLastError & " Current Dir:" & m_LicensePath)
            ' Reuses the -1 wording but with level 9, so FailLevel (9 versus 7) is what separates
            ' an exception from SDK code -1.
            FailMsg = "Site Key Check Failed. Program Not Authorized, re-auth required. SL1:" & ck.GetLastError
            FailLevel = 9
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Appends one line to a fixed log file under c:\ using file number 1, and closes it at once so
    ''' that number is free for the next call. Append mode creates the file when it does not exist,
    ''' and sdata is taken ByRef but never changed.
    ''' </summary>
    Private Sub LogErr(ByRef sdata As String)
        FileOpen(1, "c:\sl1.log", OpenMode.Append)
        PrintLine(1, sdata)
        FileClose(1)
    End Sub
End Class
