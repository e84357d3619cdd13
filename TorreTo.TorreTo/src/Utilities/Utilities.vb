' Collects static helpers for starting processes, hashing files, sending mail, creating objects by
' reflection and checking for running processes. The helpers are independent and keep no shared
' state. The nested CRC32 class feeds a file stream through a private table-driven HashAlgorithm
' subclass and formats the 32-bit result as hex. Shell, SendEmail and PrevInstance report failure
' by returning False, while GetCRC32, GetObject and CreateObject let exceptions reach the caller.
Imports System
Imports System.Text
Imports System.Net.Mail
Imports System.IO
Imports Microsoft.VisualBasic
Imports System.Reflection

Namespace Utilities

    Public Class Utilities

        ''' <summary>
        ''' Starts Application with Args and returns True once it has started. With Wait it polls
        ''' HasExited every millisecond, so the call blocks until the process ends. Any exception,
        ''' such as a missing file, returns False.
        ''' </summary>
        Public Shared Function Shell(ByVal Application As String, ByVal Args As String, Optional ByVal Wait As Boolean = False) As Boolean
            Try
                Dim RunProcess As New System.Diagnostics.Process
                Dim RunInfo As New ProcessStartInfo
                RunInfo.FileName = Application
                RunInfo.Arguments = Args
                RunProcess.StartInfo = RunInfo
                RunProcess.Start()
                If Wait = True Then
                    Do Until RunProcess.HasExited = True
                        System.Threading.Thread.Sleep(1)
                    Loop
                End If
                Return True
            Catch
                Return False
            End Try
        End Function

        Public Class CRC32

            ''' <summary>
            ''' Opens the file read-only while letting other processes keep it open for writing,
            ''' hashes the whole stream and returns the CRC as eight uppercase hex digits. The four
            ''' hash bytes are turned back into an Integer with the same BitConverter byte order
            ''' they were produced in, so the printed value is the CRC register itself.
            ''' </summary>
            Public Shared Function GetCRC32(ByVal FileName As String) As String

                Dim oCRC As New CRC32bit
                Dim iCRCValue As Integer

                Dim oStream As New FileStream(FileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                iCRCValue = BitConverter.ToInt32(oCRC.ComputeHash(oStream), 0)
                oStream.Close()

                Return String.Format("{0:X8}", iCRCValue)

            End Function

            ''' <summary>
            ''' Computes a table-driven, bit-reflected CRC-32. The register starts with all bits
            ''' set, each byte is folded in through a 256-entry table, and the final value is
            ''' bit-inverted.
            ''' </summary>
            Private Class CRC32bit

                Inherits System.Security.Cryptography.HashAlgorithm

                ''' <summary>
                ''' Sets the 32-bit hash size and builds the table from the default polynomial.
                ''' Initialize must run before hashing because HashCore reads _Table.
                ''' </summary>
                Public Sub New()
                    Me.HashSizeValue = 32
                    Me._Polynomial = _DefaultPolynomial
                    Initialize()
                End Sub

                Public Sub New(ByVal Polynomial As Integer)
                    Me._Polynomial = Polynomial
                End Sub

                Protected Overrides Sub HashCore(ByVal array() As Byte, ByVal ibStart As Integer, ByVal cbSize As Integer)
                    Dim bLookupIndex As Integer
                    For iIndex As Integer = 0 To cbSize - 1
                        ' The low byte of the register XORed with the data byte picks the table
                        ' entry for this step.
                        bLookupIndex = (Me._CRC32 And &HFF) Xor array(iIndex)
                        ' Clearing the low byte makes the division by 256 exact, and masking with
                        ' &HFFFFFF clears the sign-extended top byte. Together they act as an
                        ' unsigned right shift by 8 on a signed Integer.
                        Me._CRC32 = ((Me._CRC32 And &HFFFFFF00) \ &H100) And &HFFFFFF   ' the \ operator is VB.Net's integer division operator
                        Me._CRC32 = Me._CRC32 Xor Me._Table(bLookupIndex)
                    Next
                End Sub

                Protected Overrides Function HashFinal() As Byte()
                    ' Inverting the register gives the final CRC, and BitConverter returns its
                    ' four bytes in the platform's byte order.
                    Return BitConverter.GetBytes(Not Me._CRC32)
                End Function

                Public Overrides Sub Initialize()
                    ' Resets the register to all ones (the Integer -1) so each hash starts from
                    ' the same state; the table is rebuilt here too.
                    Me._CRC32 = &HFFFFFFFF
                    Me._Table = BuildTable(Me._Polynomial)
                End Sub

                ''' <summary>
                ''' Builds one entry per byte value by shifting it right eight times and XORing in
                ''' the polynomial after each step whose low bit was 1. For example, entry 0 stays
                ''' 0. For entry 128, the single set bit reaches position 0 after seven shifts, and
                ''' the eighth step shifts it out and XORs in the polynomial, so entry 128 equals
                ''' &amp;HEDB88320.
                ''' </summary>
                Private Shared Function BuildTable(ByVal Polynomial As Integer) As Integer()
                    Dim iCRC As Integer
                    Dim iTableIndex As Integer
                    Dim oTable As Integer() = New Integer(255) {}
                    For iTableIndex = 0 To 255
                        iCRC = iTableIndex
                        For iPolyIndex As Integer = 0 To 7
                            If (iCRC And &H1) = 1 Then
                                ' Clearing bit 0 makes the Long division exact even for negative
                                ' values, and masking to 31 bits drops the sign. The result is an
                                ' unsigned right shift by 1.
                                iCRC = Convert.ToInt32(((iCRC And &HFFFFFFFE) \ 2L) And &H7FFFFFFFL)
                                iCRC = iCRC Xor Polynomial
                            Else
                                iCRC = Convert.ToInt32(((iCRC And &HFFFFFFFE) \ 2L) And &H7FFFFFFFL)
                            End If
                        Next
                        oTable(iTableIndex) = iCRC
                    Next
                    Return oTable
                End Function

                Private _CRC32 As Integer = &HFFFFFFFF
                Private _Polynomial As Integer
                Private _Table As Integer()
                Private Const _DefaultPolynomial As Integer = &HEDB88320

            End Class

        End Class

        ''' <summary>
        ''' Sends one message through SMTPServer on the client's default port. The message and the
        ''' client are disposed either way, and any failure, including a malformed address, returns
        ''' False.
        ''' </summary>
        Public Shared Function SendEmail(ByVal SMTPServer As String, ByVal [To] As String, ByVal [From] As String, ByVal Subject As String, ByVal Body As String, Optional ByVal IsHTML As Boolean = False) As Boolean

            Try
                Using Message As New MailMessage([From], [To], Subject, Body)
                    Message.IsBodyHtml = IsHTML

                    Using Relay As New SmtpClient(SMTPServer)
                        Relay.Send(Message)
                    End Using
                End Using

                Return True

            Catch
                Return False
            End Try

        End Function

        Public Shared Function DLLFunction(ByVal Path As String, ByVal [Function] As String, ByVal Args() As Object) As Object

            Return Nothing

        End Function

        Public Shared Function CompileToAssembly(ByVal Code As String, ByVal OutputDLL As Boolean) As Reflection.Assembly

            Return Nothing

        End Function

        ''' <summary>
        ''' Loads the assembly at Path and creates ObjectName from it. An empty name or a missing
        ''' file returns Nothing without loading anything.
        ''' </summary>
        Public Shared Function GetObject(ByVal ObjectName As String, ByVal Path As String, Optional ByVal Args() As Object = Nothing) As Object


            If Not ObjectName = "" And System.IO.File.Exists(Path) Then

                Dim TempAssembly As Assembly = Assembly.LoadFile(Path)

                ' With Args, the type name is matched ignoring case and the constructor is chosen
                ' to fit the argument types. Without them, the name must match exactly and the
                ' parameterless constructor is used. A type that is not found yields Nothing.
                If Not Args Is Nothing Then
                    ' loading with arguments
                    Return TempAssembly.CreateInstance(ObjectName, True, Nothing, Nothing, Args, Nothing, Nothing)
                Else
                    ' loading default constructor
                    Return TempAssembly.CreateInstance(ObjectName)
                End If

            Else
                Return Nothing
            End If

        End Function

        ''' <summary>
        ''' Creates an instance of ObjectType through Activator, using the constructor that fits
        ''' args, or the public parameterless one when args is Nothing. The server base class uses
        ''' the latter form to build each client.
        ''' </summary>
        Public Shared Function CreateObject(ByVal ObjectType As System.Type, Optional ByVal args() As Object = Nothing) As Object

            If Not args Is Nothing Then
                Return System.Activator.CreateInstance(ObjectType, args)
            Else
                Return System.Activator.CreateInstance(ObjectType)
            End If

        End Function

        ''' <summary>
        ''' Returns True when at least one running process has this name, given without the .exe
        ''' extension. Returns False when none does or the lookup fails.
        ''' </summary>
        Public Shared Function PrevInstance(ByVal ApplicationName As String) As Boolean
            Dim processes() As Process = Nothing
            Try
                processes = System.Diagnostics.Process.GetProcessesByName(ApplicationName)

                If processes.Length >= 1 Then
                    Return True
                Else
                    Return False
                End If

            Catch ex As Exception
                Return False
            Finally
                processes = Nothing
            End Try

        End Function

    End Class

End Namespace
