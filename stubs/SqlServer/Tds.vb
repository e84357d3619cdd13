' Stand-in for Microsoft SQL Server: the TDS side of one client connection (packets, login, batches,
' RPC calls, transaction-manager requests, attention) and the tokens that carry results back.
Imports System.Numerics

''' <summary>A result column: its name and its T-SQL type name (int, bit, nvarchar, uniqueidentifier ...).</summary>
Public Class ColInfo
    Public Name As String
    Public Type As String
    Public Sub New(name As String, type As String)
        Me.Name = name : Me.Type = type
    End Sub
End Class

''' <summary>A parameter handed in by an RPC call (or declared in sp_executesql).</summary>
Public Class Param
    Public Name As String
    Public Value As Object
    Public IsOutput As Boolean
    Public Type As String = "nvarchar"
End Class

Public Class TdsError
    Inherits Exception
    Public Number As Integer
    Public Sub New(number As Integer, message As String)
        MyBase.New(message)
        Me.Number = number
    End Sub
End Class

Public Class TdsSession

    Private ReadOnly _stream As Stream
    Private _out As New MemoryStream()
    Private _lastDoneStatus As Long = -1
    Private _inProc As Boolean
    Private _engine As SqlEngine
    Private _loginDb As String
    Private _tranId As Long
    Private Shared _tranCounter As Long
    Private Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}
    Private Const PacketSize = 4096

    Public Sub New(stream As Stream)
        _stream = stream
    End Sub

    Public Sub Run()
        Try
            Do
                Dim type, status As Integer
                Dim msg = ReadMessage(type, status)
                If msg Is Nothing Then Exit Do
                If (status And &H18) <> 0 AndAlso _engine IsNot Nothing Then _engine.Reset(_loginDb)
                If _engine IsNot Nothing Then _engine.Refresh()
                Select Case type
                    Case &H12 : PreLogin()
                    Case &H10 : Login(msg)
                    Case 1 : Batch(msg)
                    Case 3 : Rpc(msg)
                    Case 14 : TransactionRequest(msg)
                    Case 6 : WriteDone(&HFD, &H20, 0, 0)
                    Case Else : Throw New IOException("unsupported TDS packet type " & type)
                End Select
                Send()
            Loop
        Finally
            If _engine IsNot Nothing Then _engine.Close()
        End Try
    End Sub

    ' ---- packets ----

    Private Function ReadMessage(ByRef type As Integer, ByRef status As Integer) As Byte()
        Dim all As New MemoryStream()
        Dim header(7) As Byte
        Do
            If Not ReadFully(header, 8) Then Return Nothing
            If all.Length = 0 Then type = header(0) : status = header(1)
            Dim len = header(2) * 256 + header(3) - 8
            Dim body(len - 1) As Byte
            If Not ReadFully(body, len) Then Return Nothing
            all.Write(body, 0, len)
            If (header(1) And 1) <> 0 Then Return all.ToArray()
        Loop
    End Function

    Private Function ReadFully(buf As Byte(), count As Integer) As Boolean
        Dim got = 0
        While got < count
            Dim n = _stream.Read(buf, got, count - got)
            If n <= 0 Then Return False
            got += n
        End While
        Return True
    End Function

    Private Sub Send()
        Dim data = _out.ToArray()
        _out = New MemoryStream()
        _lastDoneStatus = -1
        Dim pos = 0, id = 1
        Do
            Dim n = Math.Min(PacketSize - 8, data.Length - pos)
            Dim last = pos + n >= data.Length
            Dim total = n + 8
            Dim header As Byte() = {4, CByte(If(last, 1, 0)), CByte(total >> 8), CByte(total And &HFF), 0, 0, CByte(id And &HFF), 0}
            _stream.Write(header, 0, 8)
            _stream.Write(data, pos, n)
            pos += n : id += 1
            If last Then Exit Do
        Loop
        _stream.Flush()
    End Sub

    ' ---- requests ----

    Private Sub PreLogin()
        ' VERSION, ENCRYPTION (not supported), INSTOPT, THREADID, MARS, terminator
        Dim opts As Byte() = {0, 0, 26, 0, 6, 1, 0, 32, 0, 1, 2, 0, 33, 0, 1, 3, 0, 34, 0, 0, 4, 0, 34, 0, 1, &HFF,
                              15, 0, 7, &HD0, 0, 0, 2, 0, 0}
        _out.Write(opts, 0, opts.Length)
    End Sub

    Private Sub Login(msg As Byte())
        ' Only the database name is taken from the login record. The user name and password are
        ' never checked, unlike SQL Server, which refuses a login it cannot authenticate.
        Dim db = LoginString(msg, 68)
        If db = "" Then db = "master"
        _loginDb = db
        Try
            _engine = New SqlEngine(Me, db)
        Catch ex As Exception
            WriteError(If(TypeOf ex Is TdsError, CType(ex, TdsError).Number, 4060), ex.Message, 14)
            WriteDone(&HFD, 2, 0, 0)
            Return
        End Try
        EnvChangeString(1, db, "master")
        Dim b As New MemoryStream()
        b.WriteByte(7) : b.WriteByte(5) : b.Write(Collation, 0, 5) : b.WriteByte(0)
        Token(&HE3, b.ToArray())
        EnvChangeString(2, "us_english", "")
        ' The packet size is fixed at 4096 whatever size the client asks for in its login, while
        ' SQL Server normally grants the requested size.
        EnvChangeString(4, PacketSize.ToString(), PacketSize.ToString())
        b = New MemoryStream()
        b.WriteByte(1)
        b.Write({&H74, 0, 0, 4}, 0, 4)
        WriteBVarChar(b, "Microsoft SQL Server")
        b.Write({15, 0, 7, &HD0}, 0, 4)
        Token(&HAD, b.ToArray())
        WriteDone(&HFD, 0, 0, 0)
    End Sub

    Private Shared Function LoginString(msg As Byte(), at As Integer) As String
        Dim off = BitConverter.ToUInt16(msg, at), len = BitConverter.ToUInt16(msg, at + 2)
        Return Encoding.Unicode.GetString(msg, off, len * 2)
    End Function

    Private Shared Function SkipHeaders(msg As Byte()) As Integer
        If msg.Length >= 4 Then
            Dim total = BitConverter.ToInt32(msg, 0)
            If total >= 4 AndAlso total <= msg.Length AndAlso total < 1000 Then Return total
        End If
        Return 0
    End Function

    Private Sub Batch(msg As Byte())
        Dim pos = SkipHeaders(msg)
        Dim sql = Encoding.Unicode.GetString(msg, pos, msg.Length - pos)
        _inProc = False
        Try
            _engine.ExecuteBatch(sql, Nothing)
        Catch ex As Exception
            Fail(ex)
            Return
        End Try
        FinishDone(&HFD)
    End Sub

    Private Sub Rpc(msg As Byte())
        _inProc = True
        Dim status = 0
        Dim args As New List(Of Param)
        Dim procId = 0
        Try
            Dim r As New TdsReader(msg, SkipHeaders(msg))
            Dim nameLen = r.U16()
            Dim proc As String = Nothing
            If nameLen = &HFFFF Then procId = r.U16() Else proc = r.Unicode(nameLen)
            r.U16() ' option flags
            While r.Pos < msg.Length
                Dim p As New Param With {.Name = r.Unicode(r.Byte())}
                p.IsOutput = (r.Byte() And 1) <> 0
                p.Value = r.TypedValue(p.Type)
                args.Add(p)
            End While
            If procId = 10 OrElse (proc IsNot Nothing AndAlso proc.EndsWith("sp_executesql", StringComparison.OrdinalIgnoreCase)) Then
                ' sp_executesql @stmt, @params, values...
                procId = 10
                status = _engine.ExecuteSql(CStr(args(0).Value), If(args.Count > 1, CStr(args(1).Value), ""), args.Skip(2).ToList())
            ElseIf proc IsNot Nothing Then
                status = _engine.ExecuteProcedure(proc, args)
            Else
                ' Procedures called by id work here only for sp_executesql. SQL Server also
                ' accepts the other built-in ids, such as those of sp_prepare and sp_execute.
                Throw New TdsError(2812, "Could not find stored procedure with id " & procId & ".")
            End If
        Catch ex As Exception
            Fail(ex)
            Return
        End Try
        Token(&H79, BitConverter.GetBytes(status))
        Dim ordinal = 0
        For Each p In args
            If p.IsOutput AndAlso Not (procId = 10 AndAlso ordinal < 2) Then
                Dim b As New MemoryStream()
                b.Write(BitConverter.GetBytes(CUShort(ordinal)), 0, 2)
                WriteBVarChar(b, p.Name)
                b.WriteByte(1)
                b.Write({0, 0, 0, 0, 1, 0}, 0, 6)
                Dim t = New ColInfo(p.Name, p.Type)
                Dim v = If(p.Value Is Nothing OrElse TypeOf p.Value Is DBNull, Nothing, SqlEngine.ToClr(p.Value, p.Type))
                If p.Type = "nvarchar" AndAlso v IsNot Nothing AndAlso CStr(v).Length > 4000 Then t.Type = "nvarchar(max)"
                WriteTypeInfo(b, t)
                WriteValue(b, t, v)
                Token(&HAC, b.ToArray())
            End If
            ordinal += 1
        Next
        WriteDone(&HFE, 0, 0, 0)
    End Sub

    Private Sub TransactionRequest(msg As Byte())
        Dim pos = SkipHeaders(msg)
        Dim kind = BitConverter.ToUInt16(msg, pos)
        Try
            Select Case kind
                Case 5 : _engine.BeginTran()
                Case 7 : _engine.CommitTran()
                Case 8 : _engine.RollbackTran()
                ' Other transaction-manager requests, such as save points or distributed
                ' transactions, fail here, while SQL Server accepts them.
                Case Else : Throw New TdsError(3902, "transaction request " & kind & " is not supported")
            End Select
        Catch ex As Exception
            Fail(ex)
            Return
        End Try
        WriteDone(&HFD, 0, 0, 0)
    End Sub

    Private Sub Fail(ex As Exception)
        Dim te = TryCast(ex, TdsError)
        If te Is Nothing Then
            Console.Error.WriteLine(ex.ToString())
            ' Failures that carry no TdsError number are reported as error 50000, whereas SQL
            ' Server reports each failure under its own error number.
            te = New TdsError(50000, ex.Message)
        End If
        WriteError(te.Number, te.Message, 16)
        WriteDone(If(_inProc, &HFE, &HFD), 2, 0, 0)
    End Sub

    ' ---- called by the engine ----

    ''' <summary>Announces a transaction change (8 begin, 9 commit, 10 rollback) to the client.</summary>
    Public Sub TransactionChanged(kind As Integer)
        Dim b As New MemoryStream()
        b.WriteByte(CByte(kind))
        If kind = 8 Then
            _tranId = Threading.Interlocked.Increment(_tranCounter)
            b.WriteByte(8) : b.Write(BitConverter.GetBytes(_tranId), 0, 8) : b.WriteByte(0)
        Else
            b.WriteByte(0) : b.WriteByte(8) : b.Write(BitConverter.GetBytes(_tranId), 0, 8)
        End If
        Token(&HE3, b.ToArray())
    End Sub

    Public Sub StatementDone(count As Long, select_ As Boolean)
        WriteDone(If(_inProc, &HFF, &HFD), &H11, If(select_, &HC1, &HC3), count)
    End Sub

    Public Sub ResultSet(cols As List(Of ColInfo), rows As List(Of Object()))
        Dim b As New MemoryStream()
        b.Write(BitConverter.GetBytes(CUShort(cols.Count)), 0, 2)
        For Each c In cols
            b.Write({0, 0, 0, 0, 9, 0}, 0, 6)
            WriteTypeInfo(b, c)
            WriteBVarChar(b, c.Name)
        Next
        Token(&H81, b.ToArray())
        For Each row In rows
            _out.WriteByte(&HD1)
            For i = 0 To cols.Count - 1
                WriteValue(_out, cols(i), row(i))
            Next
        Next
        StatementDone(rows.Count, True)
    End Sub

    ' ---- tokens ----

    Private Sub Token(type As Byte, data As Byte())
        _out.WriteByte(type)
        If type = &HE3 OrElse type = &HAA OrElse type = &HAD Then _out.Write(BitConverter.GetBytes(CUShort(data.Length)), 0, 2)
        _out.Write(data, 0, data.Length)
    End Sub

    Private Sub EnvChangeString(kind As Byte, newValue As String, oldValue As String)
        Dim b As New MemoryStream()
        b.WriteByte(kind)
        WriteBVarChar(b, newValue)
        WriteBVarChar(b, oldValue)
        Token(&HE3, b.ToArray())
    End Sub

    Private Sub WriteError(number As Integer, message As String, severity As Byte)
        Dim b As New MemoryStream()
        b.Write(BitConverter.GetBytes(number), 0, 4)
        b.WriteByte(1) : b.WriteByte(severity)
        If message.Length > 4000 Then message = message.Substring(0, 4000)
        b.Write(BitConverter.GetBytes(CUShort(message.Length)), 0, 2)
        Dim m = Encoding.Unicode.GetBytes(message)
        b.Write(m, 0, m.Length)
        WriteBVarChar(b, "localhost")
        WriteBVarChar(b, "")
        ' The line number is always 1, unlike SQL Server, which reports the line of the batch
        ' where the error arose.
        b.Write(BitConverter.GetBytes(1), 0, 4)
        Token(&HAA, b.ToArray())
    End Sub

    Private Sub WriteDone(type As Byte, status As Integer, cmd As Integer, count As Long)
        _out.WriteByte(type)
        _lastDoneStatus = _out.Position
        _out.Write(BitConverter.GetBytes(CUShort(status)), 0, 2)
        _out.Write(BitConverter.GetBytes(CUShort(cmd)), 0, 2)
        _out.Write(BitConverter.GetBytes(count), 0, 8)
    End Sub

    ''' <summary>Clears the "more" bit of the last DONE, or writes a final DONE when other tokens follow it.</summary>
    Private Sub FinishDone(type As Byte)
        If _lastDoneStatus < 0 OrElse _out.Length > _lastDoneStatus + 12 Then WriteDone(type, 0, 0, 0)
        Dim buf = _out.GetBuffer()
        buf(CInt(_lastDoneStatus)) = CByte(buf(CInt(_lastDoneStatus)) And &HFE)
    End Sub

    Private Shared Sub WriteBVarChar(b As Stream, s As String)
        b.WriteByte(CByte(s.Length))
        Dim d = Encoding.Unicode.GetBytes(s)
        b.Write(d, 0, d.Length)
    End Sub

    Private Shared Sub WriteTypeInfo(b As Stream, c As ColInfo)
        Select Case c.Type
            Case "int" : b.Write({&H26, 4}, 0, 2)
            Case "bigint" : b.Write({&H26, 8}, 0, 2)
            Case "smallint" : b.Write({&H26, 2}, 0, 2)
            Case "tinyint" : b.Write({&H26, 1}, 0, 2)
            Case "bit" : b.Write({&H68, 1}, 0, 2)
            Case "float" : b.Write({&H6D, 8}, 0, 2)
            Case "real" : b.Write({&H6D, 4}, 0, 2)
            ' Decimals always go out as precision 38 and scale 4, and values are rounded to four
            ' places in WriteValue, unlike SQL Server, which sends each column's own precision and
            ' scale.
            Case "decimal" : b.Write({&H6A, 17, 38, 4}, 0, 4)
            Case "datetime" : b.Write({&H6F, 8}, 0, 2)
            Case "uniqueidentifier" : b.Write({&H24, 16}, 0, 2)
            Case "varbinary" : b.Write({&HA5, &H40, &H1F}, 0, 3)
            Case "varbinary(max)" : b.Write({&HA5, &HFF, &HFF}, 0, 3)
            Case "nvarchar(max)" : b.Write({&HE7, &HFF, &HFF}, 0, 3) : b.Write(Collation, 0, 5)
            ' Any type name not listed here is described to the client as nvarchar, unlike SQL
            ' Server, which describes each column with its own type.
            Case Else : b.Write({&HE7, &H40, &H1F}, 0, 3) : b.Write(Collation, 0, 5)
        End Select
    End Sub

    Private Shared Sub WriteValue(b As Stream, c As ColInfo, v As Object)
        Dim isNull = v Is Nothing OrElse TypeOf v Is DBNull
        Select Case c.Type
            Case "int", "bigint", "smallint", "tinyint", "bit", "float", "real", "datetime", "uniqueidentifier"
                If isNull Then b.WriteByte(0) : Return
                Dim d As Byte()
                Select Case c.Type
                    Case "int" : d = BitConverter.GetBytes(CInt(v))
                    Case "bigint" : d = BitConverter.GetBytes(CLng(v))
                    Case "smallint" : d = BitConverter.GetBytes(CShort(v))
                    Case "tinyint" : d = {CByte(v)}
                    Case "bit" : d = {CByte(If(CBool(v), 1, 0))}
                    Case "float" : d = BitConverter.GetBytes(CDbl(v))
                    Case "real" : d = BitConverter.GetBytes(CSng(v))
                    Case "uniqueidentifier" : d = CType(v, Guid).ToByteArray()
                    Case Else
                        Dim dt = CDate(v)
                        Dim days = CInt(Math.Floor((dt - New DateTime(1900, 1, 1)).TotalDays))
                        Dim ticks = CLng(Math.Round(dt.TimeOfDay.TotalMilliseconds * 0.3))
                        If ticks >= 25920000 Then ticks = 25919999
                        d = BitConverter.GetBytes(days).Concat(BitConverter.GetBytes(CUInt(ticks))).ToArray()
                End Select
                b.WriteByte(CByte(d.Length)) : b.Write(d, 0, d.Length)
            Case "decimal"
                If isNull Then b.WriteByte(0) : Return
                Dim m = New BigInteger(Decimal.Round(CDec(v) * 10000D))
                Dim bytes(16) As Byte
                bytes(0) = CByte(If(m.Sign < 0, 0, 1))
                Dim mag = BigInteger.Abs(m).ToByteArray()
                Array.Copy(mag, 0, bytes, 1, Math.Min(mag.Length, 16))
                b.WriteByte(17) : b.Write(bytes, 0, 17)
            Case Else
                Dim d As Byte() = Nothing
                If Not isNull Then d = If(c.Type.StartsWith("varbinary"), CType(v, Byte()), Encoding.Unicode.GetBytes(CStr(v)))
                If c.Type.EndsWith("(max)") Then
                    If isNull Then b.Write(BitConverter.GetBytes(ULong.MaxValue), 0, 8) : Return
                    b.Write(BitConverter.GetBytes(CLng(d.Length)), 0, 8)
                    If d.Length > 0 Then b.Write(BitConverter.GetBytes(d.Length), 0, 4) : b.Write(d, 0, d.Length)
                    b.Write(BitConverter.GetBytes(0), 0, 4)
                Else
                    If isNull Then b.Write({&HFF, &HFF}, 0, 2) : Return
                    b.Write(BitConverter.GetBytes(CUShort(d.Length)), 0, 2) : b.Write(d, 0, d.Length)
                End If
        End Select
    End Sub

End Class

''' <summary>Reads the typed values of RPC parameters.</summary>
Public Class TdsReader
    Private ReadOnly _b As Byte()
    Public Pos As Integer

    Public Sub New(b As Byte(), pos As Integer)
        _b = b : Me.Pos = pos
    End Sub

    Public Function [Byte]() As Integer
        Pos += 1 : Return _b(Pos - 1)
    End Function
    Public Function U16() As Integer
        Pos += 2 : Return BitConverter.ToUInt16(_b, Pos - 2)
    End Function
    Public Function Int() As Integer
        Pos += 4 : Return BitConverter.ToInt32(_b, Pos - 4)
    End Function
    Public Function Bytes(n As Integer) As Byte()
        Dim r(n - 1) As Byte
        Array.Copy(_b, Pos, r, 0, n) : Pos += n
        Return r
    End Function
    Public Function Unicode(chars As Integer) As String
        Pos += chars * 2 : Return Encoding.Unicode.GetString(_b, Pos - chars * 2, chars * 2)
    End Function

    ''' <summary>Reads TYPE_INFO and value; sets the T-SQL type name used for a later RETURNVALUE.</summary>
    Public Function TypedValue(ByRef typeName As String) As Object
        Dim t = [Byte]()
        Dim len = 0, scale = 0, plp = False
        Select Case t
            Case &H26, &H68, &H6D, &H6E, &H6F, &H24 : len = [Byte]()
            Case &H6A, &H6C : len = [Byte]() : [Byte]() : scale = [Byte]()
            Case &HE7, &HA7, &HAF, &HEF : len = U16() : Pos += 5 : plp = len = &HFFFF
            Case &HA5, &HAD : len = U16() : plp = len = &HFFFF
            Case &H63, &H23 : Int() : Pos += 5
            Case &H22 : Int()
            Case &H29, &H2A, &H2B : scale = [Byte]()
            Case &H28
            Case &H30 : len = 1
            Case &H34 : len = 2
            Case &H38 : len = 4
            Case &H7F : len = 8
            Case &H32 : len = 1
            Case &H3E : len = 8
            Case &H3B : len = 4
            Case &H3D : len = 8
            Case &H3C : len = 8
            Case &H7A : len = 4
            Case &H3A : len = 4
            ' Parameter types not listed, such as table-valued parameters, xml or sql_variant, are
            ' refused with an error, while SQL Server accepts them.
            Case Else : Throw New TdsError(8000, "parameter type 0x" & t.ToString("X2") & " is not supported")
        End Select
        Select Case t
            Case &H26, &H30, &H34, &H38, &H7F
                typeName = Choose(If(len = 8, 4, If(len = 4, 3, len)), "tinyint", "smallint", "int", "bigint").ToString()
                Dim n = If(t = &H26, [Byte](), len)
                If n = 0 Then Return Nothing
                Dim d = Bytes(n)
                Select Case n
                    Case 1 : Return CInt(d(0))
                    Case 2 : Return CInt(BitConverter.ToInt16(d, 0))
                    Case 4 : Return BitConverter.ToInt32(d, 0)
                    Case Else : Return BitConverter.ToInt64(d, 0)
                End Select
            Case &H68, &H32
                typeName = "bit"
                If t = &H68 AndAlso [Byte]() = 0 Then Return Nothing
                Return [Byte]() <> 0
            Case &H6D, &H3E, &H3B
                typeName = If(len = 4, "real", "float")
                Dim n = If(t = &H6D, [Byte](), len)
                If n = 0 Then Return Nothing
                Return If(n = 4, CDbl(BitConverter.ToSingle(Bytes(4), 0)), BitConverter.ToDouble(Bytes(8), 0))
            Case &H6E, &H3C, &H7A
                typeName = "decimal"
                Dim n = If(t = &H6E, [Byte](), len)
                If n = 0 Then Return Nothing
                If n = 4 Then Return Int() / 10000D
                Dim hi As Long = Int(), lo As Long = CUInt(Int())
                Return ((hi << 32) Or lo) / 10000D
            Case &H6F, &H3D, &H3A
                typeName = "datetime"
                Dim n = If(t = &H6F, [Byte](), len)
                If n = 0 Then Return Nothing
                If n = 4 Then Return New DateTime(1900, 1, 1).AddDays(U16()).AddMinutes(U16())
                Dim days = Int(), ticks = CUInt(Int())
                Return New DateTime(1900, 1, 1).AddDays(days).AddMilliseconds(Math.Round(ticks / 0.3))
            Case &H6A, &H6C
                typeName = "decimal"
                Dim n = [Byte]()
                If n = 0 Then Return Nothing
                Dim sign = [Byte]()
                Dim m = New BigInteger(Bytes(n - 1).Concat({CByte(0)}).ToArray())
                Dim v = CDec(m) / CDec(Math.Pow(10, scale))
                Return If(sign = 0, -v, v)
            Case &H24
                typeName = "uniqueidentifier"
                If [Byte]() = 0 Then Return Nothing
                Return New Guid(Bytes(16))
            Case &H28, &H2A, &H2B
                typeName = "datetime"
                Dim n = [Byte]()
                If n = 0 Then Return Nothing
                Dim timeLen = If(t = &H28, 0, If(scale <= 2, 3, If(scale <= 4, 4, 5)))
                Dim tb = Bytes(timeLen).Concat(New Byte(7 - timeLen) {}).ToArray()
                Dim tm = BitConverter.ToInt64(tb, 0) * CLng(Math.Pow(10, 7 - scale))
                Dim db = Bytes(3)
                Dim days = db(0) Or (db(1) << 8) Or (db(2) << 16)
                ' The offset of a datetimeoffset is read and dropped, which leaves the UTC date
                ' and time, while SQL Server keeps the offset with the value.
                If t = &H2B Then U16()
                Return New DateTime(1, 1, 1).AddDays(days).AddTicks(If(t = &H28, 0, tm))
            Case &H29
                ' A time parameter becomes a string here, unlike SQL Server, which keeps it as a
                ' time value.
                typeName = "nvarchar"
                Dim n = [Byte]()
                If n = 0 Then Return Nothing
                Dim tb = Bytes(n).Concat(New Byte(7 - n) {}).ToArray()
                Return TimeSpan.FromTicks(BitConverter.ToInt64(tb, 0) * CLng(Math.Pow(10, 7 - scale))).ToString()
            Case Else
                Dim binary = t = &HA5 OrElse t = &HAD OrElse t = &H22
                Dim unicode = t = &HE7 OrElse t = &HEF OrElse t = &H63
                typeName = If(binary, "varbinary", "nvarchar")
                Dim data As Byte()
                If plp Then
                    Dim total = BitConverter.ToUInt64(_b, Pos) : Pos += 8
                    If total = ULong.MaxValue Then Return Nothing
                    Dim ms As New MemoryStream()
                    Do
                        Dim chunk = Int()
                        If chunk = 0 Then Exit Do
                        ms.Write(_b, Pos, chunk) : Pos += chunk
                    Loop
                    data = ms.ToArray()
                ElseIf t = &H63 OrElse t = &H23 OrElse t = &H22 Then
                    Dim n = Int()
                    If n = -1 Then Return Nothing
                    data = Bytes(n)
                Else
                    Dim n = U16()
                    If n = &HFFFF Then Return Nothing
                    data = Bytes(n)
                End If
                If binary Then Return data
                ' Non-Unicode text is decoded as Latin-1 whatever collation the client sent,
                ' unlike SQL Server, which uses the code page of the collation.
                Return If(unicode, Encoding.Unicode.GetString(data), Encoding.Latin1.GetString(data))
        End Select
    End Function
End Class
