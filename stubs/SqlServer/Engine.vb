' Stand-in for Microsoft SQL Server: runs T-SQL batches, procedures and functions on SQLite. Control
' flow (IF/ELSE, BEGIN/END, DECLARE/SET variables, EXEC, RETURN) is interpreted
' here; each plain statement is translated to SQLite SQL and run with its variables as parameters.
' Procedure and function definitions are kept in the table __routines of the database file.
Imports System.Globalization
Imports System.Text.RegularExpressions

Public Class SqlEngine

    Public Class Scope
        Public Vars As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Public Types As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Public TableVars As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Public Names As New Dictionary(Of String, String)

        ''' <summary>Declares (when type is given) and assigns a variable; text types keep text.</summary>
        Public Sub [Set](name As String, value As Object, Optional type As String = Nothing)
            If type IsNot Nothing Then Types(name) = type.ToLowerInvariant()
            If value IsNot Nothing AndAlso Not TypeOf value Is String AndAlso IsText(name) Then
                value = If(TypeOf value Is Double, CDbl(value).ToString("R", Inv), Convert.ToString(value, Inv))
            End If
            Vars(name) = value
            Names(ParamName(name)) = name
        End Sub

        Public Function IsText(name As String) As Boolean
            Dim t As String = Nothing
            If Types.TryGetValue(name, t) Then Return t.Contains("char") OrElse t.Contains("text") OrElse t = "sysname"
            Return TypeOf If(Vars.GetValueOrDefault(name), 0) Is String
        End Function
    End Class

    Private Class ReturnSignal
        Inherits Exception
        Public Value As Object
    End Class

    Private ReadOnly _tds As TdsSession
    Private _conn As SqliteConnection
    Private _scope As New Scope()
    Private _rowCount As Long
    Private _tranCount As Integer
    Private Shared _tableVarCounter As Integer
    Public Db As String
    Private Shared ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
    Private Const DateFormat = "yyyy-MM-dd HH:mm:ss.fff"

    Public Sub New(tds As TdsSession, db As String)
        _tds = tds
        Open(db)
    End Sub

    ''' <summary>A pooled connection is handed to a new user: back to the login database, no transaction.</summary>
    Public Sub Reset(loginDb As String)
        If _tranCount > 0 Then Exec("ROLLBACK") : _tranCount = 0
        If Not loginDb.Equals(Db, StringComparison.OrdinalIgnoreCase) Then Open(loginDb)
    End Sub

    Public Sub Close()
        If _conn IsNot Nothing Then _conn.Dispose()
    End Sub

    ' ---- databases ----

    Private Shared Function FileOf(db As String) As String
        Return Path.Combine(Program.DataFolder, db.ToLowerInvariant() & ".db")
    End Function

    Private Shared Function DbExists(db As String) As Boolean
        Return db.Equals("master", StringComparison.OrdinalIgnoreCase) OrElse File.Exists(FileOf(db))
    End Function

    Private Shared FunctionGeneration As Integer
    Private _functionGeneration As Integer

    ''' <summary>Makes the functions that another session created callable here too.</summary>
    Public Sub Refresh()
        If _functionGeneration <> FunctionGeneration Then RegisterFunctions()
    End Sub

    Private Sub Open(db As String)
        If Not DbExists(db) Then Throw New TdsError(4060, "Cannot open database """ & db & """ requested by the login. The login failed.")
        Dim conn As New SqliteConnection("Data Source=" & FileOf(db) & ";Pooling=False;Default Timeout=25")
        conn.Open()
        If _conn IsNot Nothing Then _conn.Dispose()
        _conn = conn
        Me.Db = db
        For Each s In {
            "PRAGMA journal_mode=WAL",
            "CREATE TABLE IF NOT EXISTS __routines (name TEXT PRIMARY KEY COLLATE NOCASE, kind TEXT, body TEXT)",
            "CREATE TEMP VIEW ""sys.objects"" AS SELECT rowid AS object_id, name, CASE type WHEN 'table' THEN 'U' ELSE 'V' END AS type, " &
                "CASE type WHEN 'table' THEN 'USER_TABLE' ELSE 'VIEW' END AS type_desc FROM main.sqlite_master WHERE type IN ('table','view') " &
                "AND name NOT LIKE 'sqlite%' AND name <> '__routines' UNION ALL SELECT 1000000 + rowid, name, kind, " &
                "CASE kind WHEN 'P' THEN 'SQL_STORED_PROCEDURE' ELSE 'SQL_SCALAR_FUNCTION' END FROM main.__routines"}
            Exec(s)
        Next
        Register()
    End Sub

    Private Sub Register()
        ' getdate and newid give text here, not SQL Server's datetime and uniqueidentifier values,
        ' so date arithmetic such as GETDATE() + 1 and comparisons on them run on strings.
        _conn.CreateFunction("getdate", Function() DateTime.Now.ToString(DateFormat, Inv), False)
        _conn.CreateFunction("newid", Function() Guid.NewGuid().ToString(), False)
        _conn.CreateFunction("len", Function(s As String) If(s Is Nothing, CType(Nothing, Long?), s.TrimEnd().Length))
        RegisterFunctions()
    End Sub

    ''' <summary>Makes the T-SQL functions of the database callable from SQLite (also those another session created).</summary>
    Private Sub RegisterFunctions()
        _functionGeneration = FunctionGeneration
        For Each name In Rows("SELECT name FROM __routines WHERE kind = 'FN'").Select(Function(r) CStr(r(0)))
            RegisterFunction(name)
        Next
    End Sub

    Private Sub RegisterFunction(name As String)
        _conn.CreateFunction(Of Object)(name, Function(args As Object()) CallFunction(name, args), False)
    End Sub

    Private Shared Function ParseDate(s As String) As DateTime
        Return DateTime.Parse(s, Inv)
    End Function

    ' ---- entry points ----

    Public Sub ExecuteBatch(sql As String, vars As Scope)
        Dim saved = _scope
        _scope = If(vars, New Scope())
        Try
            ' Any error raised by a statement propagates out of RunList and ends the whole batch,
            ' leaving an open transaction as it is. SQL Server goes on with the next statement
            ' after statement-level errors such as a key violation, unless XACT_ABORT is on.
            RunList(TSql.Parse(TSql.Tokenize(sql)))
        Catch r As ReturnSignal
        Finally
            DropTableVars()
            _scope = saved
        End Try
    End Sub

    ''' <summary>sp_executesql: runs a statement with the parameters its declaration list names.</summary>
    Public Function ExecuteSql(sql As String, decl As String, args As List(Of Param)) As Integer
        Dim scope As New Scope()
        Dim outs As New List(Of (Param, String))
        Dim byName As New Dictionary(Of String, Param)(StringComparer.OrdinalIgnoreCase)
        For Each a In args
            byName(a.Name) = a
        Next
        For Each d In SplitTop(TSql.Tokenize(If(decl, "")), 0, -1)
            If d.Count = 0 Then Continue For
            Dim name = d(0).Text
            Dim arg = byName.GetValueOrDefault(name)
            scope.Set(name, If(arg Is Nothing, Nothing, ToDb(arg.Value)), d(1).Text)
            If arg IsNot Nothing AndAlso arg.IsOutput Then outs.Add((arg, name))
        Next
        ExecuteBatch(sql, scope)
        For Each o In outs
            o.Item1.Value = scope.Vars(o.Item2)
        Next
        Return 0
    End Function

    Public Function ExecuteProcedure(name As String, args As List(Of Param)) As Integer
        Return CallProcedure(TSql.ObjectName(name), args)
    End Function

    Public Sub BeginTran()
        If _tranCount = 0 Then Exec("BEGIN IMMEDIATE") : _tds.TransactionChanged(8)
        _tranCount += 1
    End Sub

    Public Sub CommitTran()
        If _tranCount = 0 Then Throw New TdsError(3902, "The COMMIT TRANSACTION request has no corresponding BEGIN TRANSACTION.")
        _tranCount -= 1
        If _tranCount = 0 Then Exec("COMMIT") : _tds.TransactionChanged(9)
    End Sub

    Public Sub RollbackTran()
        If _tranCount = 0 Then Throw New TdsError(3903, "The ROLLBACK TRANSACTION request has no corresponding BEGIN TRANSACTION.")
        _tranCount = 0
        Exec("ROLLBACK") : _tds.TransactionChanged(10)
    End Sub

    ' ---- interpreter ----

    Private Sub RunList(list As List(Of Stmt))
        For Each s In list
            Run(s)
        Next
    End Sub

    Private Sub Run(s As Stmt)
        Select Case s.Kind
            Case "BLOCK" : RunList(s.Body)
            Case "IF"
                If Condition(s.Toks) Then
                    Run(s.ThenBody)
                ElseIf s.ElseBody IsNot Nothing Then
                    Run(s.ElseBody)
                End If
            Case Else : Simple(s.Toks)
        End Select
    End Sub

    Private Function Condition(toks As List(Of Tok)) As Boolean
        Return CLng(If(Scalar("SELECT CASE WHEN " & Translate(toks, 0, toks.Count) & " THEN 1 ELSE 0 END"), 0L)) = 1
    End Function

    Private Sub Simple(t As List(Of Tok))
        If t.Count = 0 Then Return
        If t(0).Is("SELECT") OrElse t(0).Is("INSERT") Then t = AliasColumns(t)
        Select Case t(0).Upper
            Case "SELECT" : SelectStmt(t)
            Case "INSERT"
                Dim sql = Translate(t, 1, t.Count)
                Dml("INSERT " & If(t(1).Is("INTO"), "", "INTO ") & sql)
            Case "UPDATE" : UpdateStmt(t)
            Case "DELETE" : DeleteStmt(t)
            Case "DECLARE" : DeclareStmt(t)
            Case "SET" : SetStmt(t)
            Case "EXEC", "EXECUTE" : ExecStmt(t)
            Case "RETURN"
                Throw New ReturnSignal With {.Value = If(t.Count > 1, Evaluate(t, 1, t.Count), Nothing)}
            Case "CREATE", "DROP" : Ddl(t)
            ' Statements beginning with any other word, such as ALTER, TRUNCATE or MERGE, fail
            ' here with error 156, though SQL Server runs them.
            Case Else : Throw New TdsError(156, "Incorrect syntax near '" & t(0).Text & "' (not supported by the stand-in).")
        End Select
    End Sub

    Private Sub SelectStmt(t As List(Of Tok))
        Dim k = 1
        If t.Count > k AndAlso (t(k).Is("DISTINCT") OrElse t(k).Is("ALL")) Then k += 1
        If t.Count > k + 1 AndAlso t(k).Kind = TK.Var AndAlso t(k + 1).Is("=") Then
            ' SELECT @a = x, @b = y FROM ...: assigns the last row
            Dim endList = ClauseEnd(t, k)
            Dim items = SplitTop(t, k, endList)
            Dim sel As New List(Of Tok)(t.GetRange(0, k))
            For i = 0 To items.Count - 1
                If i > 0 Then sel.Add(New Tok(TK.Sym, ","))
                sel.AddRange(items(i).Skip(2))
            Next
            sel.AddRange(t.Skip(endList))
            Dim got = Rows(Translate(sel, 0, sel.Count))
            For Each r In got
                For i = 0 To items.Count - 1
                    _scope.Set(items(i)(0).Text, If(TypeOf r(i) Is DBNull, Nothing, r(i)))
                Next
            Next
            _rowCount = got.Count
            Return
        End If
        Dim hints As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For Each item In SplitTop(t, k, ClauseEnd(t, k))
            If item.Count >= 2 AndAlso item.Count <= 3 AndAlso item(0).Kind = TK.Num Then hints(item(item.Count - 1).Text) = If(item(0).Text.Contains("."), "decimal", "int")
            If item.Count < 4 OrElse Not item(1).Is("(") OrElse Match(item, 1) = item.Count - 1 Then Continue For
            If item(0).Is("CAST") OrElse item(0).Is("CONVERT") Then
                Dim typeAt = If(item(0).Is("CAST"), LastTopAs(item, 2, Match(item, 1)) + 1, 2)
                hints(item(item.Count - 1).Text) = item(typeAt).Text.ToLowerInvariant()
            ElseIf {"ISNULL", "COALESCE", "MAX", "MIN"}.Contains(item(0).Upper) AndAlso Not item(3).Is("(") Then
                ' ISNULL(x.Col, ...) and MAX(Col) keep the declared type of Col
                Dim type As String = Nothing
                If ColumnTypes().TryGetValue(If(item(3).Is("."), item(4), item(2)).Text, type) AndAlso type <> "" Then hints(item(item.Count - 1).Text) = type
            End If
        Next
        Query(Translate(t, 0, t.Count), hints)
    End Sub

    Private Shared ReadOnly SchemaTypes As New Concurrent.ConcurrentDictionary(Of String, Dictionary(Of String, String))(StringComparer.OrdinalIgnoreCase)

    ''' <summary>Declared type of each column name in the database ("" where tables disagree).</summary>
    Private Function ColumnTypes() As Dictionary(Of String, String)
        Return SchemaTypes.GetOrAdd(Db, Function(k)
                                            Dim d As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                                            For Each r In Rows("SELECT p.name, lower(p.type) FROM main.sqlite_master m, pragma_table_info(m.name) p WHERE m.type = 'table'")
                                                Dim old As String = Nothing
                                                d(CStr(r(0))) = If(d.TryGetValue(CStr(r(0)), old) AndAlso old <> CStr(r(1)), "", CStr(r(1)))
                                            Next
                                            Return d
                                        End Function)
    End Function

    Private Sub UpdateStmt(t As List(Of Tok))
        Dim s = FindTop(t, 1, "SET"), f = FindTop(t, s + 1, "FROM"), w = FindTop(t, s + 1, "WHERE")
        Dim setEnd = If(f > 0, f, If(w > 0, w, t.Count))
        Dim sets As New List(Of String)
        For Each a In SplitTop(t, s + 1, setEnd)
            Dim st = If(a.Count > 2 AndAlso a(1).Is("."), 2, 0)
            If a(st).Kind = TK.Var Then Throw New TdsError(156, "UPDATE ... SET @variable is not supported by the stand-in.")
            sets.Add(Translate(a, st, a.Count))
        Next
        Dim where = If(w > 0, Translate(t, w + 1, t.Count), Nothing)
        If f < 0 Then
            Dml("UPDATE " & Translate(t, 1, s) & " SET " & String.Join(", ", sets) & If(where Is Nothing, "", " WHERE " & where))
        Else
            Dim target = t(s - 1).Text
            Dim fromEnd = If(w > 0, w, t.Count)
            Dim table = ResolveAlias(t, f + 1, fromEnd, target)
            Dml("UPDATE " & Q(table) & " AS ""__t"" SET " & String.Join(", ", sets) & " FROM " & Translate(t, f + 1, fromEnd) &
                " WHERE ""__t"".rowid = " & Q(target) & ".rowid" & If(where Is Nothing, "", " AND (" & where & ")"))
        End If
    End Sub

    Private Sub DeleteStmt(t As List(Of Tok))
        Dim k = If(t(1).Is("FROM"), 2, 1)
        Dim f = FindTop(t, k + 1, "FROM")
        If f < 0 Then
            Dml("DELETE FROM " & Translate(t, k, t.Count))
        Else
            Dim target = t(f - 1).Text
            Dim w = FindTop(t, f + 1, "WHERE")
            Dim table = ResolveAlias(t, f + 1, If(w > 0, w, t.Count), target)
            Dml("DELETE FROM " & Q(table) & " WHERE rowid IN (SELECT " & Q(target) & ".rowid FROM " & Translate(t, f + 1, t.Count) & ")")
        End If
    End Sub

    ''' <summary>
    ''' Gives each select-list item of the form x.Col the alias Col, so that ORDER BY Col means that
    ''' output column (as on SQL Server) and not an ambiguous table column.
    ''' </summary>
    Private Shared Function AliasColumns(t As List(Of Tok)) As List(Of Tok)
        Dim r As New List(Of Tok)(t)
        For s = r.Count - 1 To 0 Step -1
            If Not r(s).Is("SELECT") Then Continue For
            Dim i = s + 1
            If i < r.Count AndAlso (r(i).Is("DISTINCT") OrElse r(i).Is("ALL")) Then i += 1
            Dim items As New List(Of Integer) From {i}
            Dim depth = 0
            While i < r.Count
                If r(i).Is("(") Then depth += 1
                If r(i).Is(")") Then depth -= 1
                If depth < 0 OrElse depth = 0 AndAlso {"FROM", "WHERE", "GROUP", "ORDER", "UNION", "INTO", "HAVING", "EXCEPT", "INTERSECT"}.Contains(r(i).Upper) Then Exit While
                If depth = 0 AndAlso r(i).Is(",") Then items.Add(i + 1)
                i += 1
            End While
            items.Add(i + 1)
            For k = items.Count - 2 To 0 Step -1
                Dim a = items(k), b = items(k + 1) - 1
                If b - a = 3 AndAlso r(a).Kind <> TK.Sym AndAlso r(a).Kind <> TK.Var AndAlso r(a + 1).Is(".") AndAlso (r(a + 2).Kind = TK.Word OrElse r(a + 2).Kind = TK.Quoted) Then
                    r.InsertRange(b, {New Tok(TK.Word, "AS"), New Tok(TK.Quoted, r(a + 2).Text)})
                End If
            Next
        Next
        Return r
    End Function

    ''' <summary>Finds the table behind an alias (or name) among FROM-clause tokens.</summary>
    Private Shared Function ResolveAlias(all As List(Of Tok), a As Integer, b As Integer, target As String) As String
        Dim t = all.GetRange(a, b - a).Where(Function(x, k) Not (x.Is("dbo") OrElse x.Is(".") AndAlso k > 0 AndAlso all(a + k - 1).Is("dbo"))).ToList()
        For i = 0 To t.Count - 1
            If t(i).Kind <> TK.Quoted AndAlso (t(i).Kind <> TK.Word OrElse IsKeyword(t(i))) OrElse i > 0 AndAlso t(i - 1).Is(".") Then Continue For
            Dim n = i + 1
            If n < t.Count AndAlso t(n).Is("AS") Then n += 1
            Dim aliasName = If(n < t.Count AndAlso (t(n).Kind = TK.Quoted OrElse t(n).Kind = TK.Word AndAlso Not IsKeyword(t(n))), t(n).Text, Nothing)
            If String.Equals(aliasName, target, StringComparison.OrdinalIgnoreCase) OrElse String.Equals(t(i).Text, target, StringComparison.OrdinalIgnoreCase) Then Return t(i).Text
        Next
        Return target
    End Function

    Private Shared ReadOnly Keywords As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "INNER", "LEFT", "RIGHT", "FULL", "OUTER", "CROSS", "JOIN", "ON", "WHERE", "AS", "AND", "OR", "NOT", "SELECT", "FROM",
        "GROUP", "ORDER", "HAVING", "UNION", "SET", "WITH", "dbo"}

    Private Shared Function IsKeyword(t As Tok) As Boolean
        Return t.Kind = TK.Word AndAlso Keywords.Contains(t.Text)
    End Function

    Private Sub DeclareStmt(t As List(Of Tok))
        For Each d In SplitTop(t, 1, t.Count)
            Dim name = d(0).Text
            If d.Count > 1 AndAlso (d(1).Is("TABLE") OrElse d(1).Is("AS") AndAlso d(2).Is("TABLE")) Then
                Dim temp = "__tv" & Threading.Interlocked.Increment(_tableVarCounter) & "_" & name.Substring(1)
                Dim open = d.FindIndex(Function(x) x.Is("("))
                Exec("CREATE TEMP TABLE " & Q(temp) & " (" & ColumnDefs(d, open) & ")")
                _scope.TableVars(name) = temp
                Continue For
            End If
            Dim eq = d.FindIndex(Function(x) x.Is("="))
            _scope.Set(name, If(eq > 0, Evaluate(d, eq + 1, d.Count), Nothing), d(If(d(1).Is("AS"), 2, 1)).Text)
        Next
    End Sub

    Private Sub SetStmt(t As List(Of Tok))
        ' SET NOCOUNT, SET XACT_ABORT and other option settings are accepted and ignored, unlike
        ' SQL Server, which applies them.
        If t.Count < 3 OrElse t(1).Kind <> TK.Var Then Return ' SET NOCOUNT ON and other options
        Dim name = t(1).Text
        If Not _scope.Vars.ContainsKey(name) Then Throw New TdsError(137, "Must declare the scalar variable """ & name & """.")
        Dim v = Evaluate(t, If(t(2).Is("="), 3, 4), t.Count)
        ' Only += and -= combine with the old value. With *=, /= or any other compound operator
        ' the variable just gets the right-hand value: with @x = 5, SET @x *= 2 leaves 2 here and
        ' 10 on SQL Server.
        Select Case t(2).Text
            Case "+" : v = Scalar(If(_scope.IsText(name), "SELECT @a || @b", "SELECT @a + @b"), _scope.Vars(name), v)
            Case "-" : v = Scalar("SELECT @a - @b", _scope.Vars(name), v)
        End Select
        _scope.Set(name, v)
        _rowCount = 1
    End Sub

    Private Sub ExecStmt(t As List(Of Tok))
        Dim k = 1
        If t(k).Is("(") Then
            ExecuteBatch(Convert.ToString(Evaluate(t, k, t.Count), Inv), Nothing)
            Return
        End If
        Dim retVar As String = Nothing
        If t(k).Kind = TK.Var AndAlso t(k + 1).Is("=") Then retVar = t(k).Text : k += 2
        Dim nameEnd = k
        While nameEnd + 1 < t.Count AndAlso t(nameEnd + 1).Is(".") : nameEnd += 2 : End While
        Dim name = t(nameEnd).Text
        Dim args As New List(Of Param)
        Dim outVars As New Dictionary(Of Param, String)
        For Each a In SplitTop(t, nameEnd + 1, t.Count)
            Dim p As New Param()
            Dim st = 0
            If a.Count > 2 AndAlso a(0).Kind = TK.Var AndAlso a(1).Is("=") Then p.Name = a(0).Text : st = 2
            Dim en = a.Count
            If a(en - 1).Is("OUTPUT") OrElse a(en - 1).Is("OUT") Then
                en -= 1 : p.IsOutput = True : outVars(p) = a(st).Text
            End If
            p.Value = If(en - st = 1 AndAlso a(st).Kind = TK.Word AndAlso Not a(st).Is("NULL"), a(st).Text, Evaluate(a, st, en))
            args.Add(p)
        Next
        Dim status As Integer
        If name.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) Then
            status = ExecuteSql(CStr(args(0).Value), If(args.Count > 1, CStr(args(1).Value), ""), args.Skip(2).ToList())
        Else
            status = CallProcedure(name, args)
        End If
        For Each kv In outVars
            _scope.Set(kv.Value, ToDb(kv.Key.Value))
        Next
        If retVar IsNot Nothing Then _scope.Vars(retVar) = status
    End Sub

    ' ---- routines ----

    Private Function LoadRoutine(name As String, kind As String) As List(Of Tok)
        Dim body = Scalar("SELECT body FROM __routines WHERE name = @a AND kind = @b", name, kind)
        If body Is Nothing Then
            Throw New TdsError(2812, "Could not find " & If(kind = "P", "stored procedure", "function") & " '" & name & "'.")
        End If
        Return TSql.Tokenize(CStr(body))
    End Function

    ''' <summary>Binds the declared parameters (@p type [= default] [OUTPUT]) of a routine; returns the index after them.</summary>
    Private Function BindParams(t As List(Of Tok), name As String, args As List(Of Param), outs As List(Of (Param, String))) As Integer
        Dim i = 2
        While i + 1 < t.Count AndAlso t(i + 1).Is(".") : i += 2 : End While
        i += 1
        If i < t.Count AndAlso t(i).Is("(") Then i += 1
        Dim position = 0
        While i < t.Count AndAlso t(i).Kind = TK.Var
            Dim pname = t(i).Text
            Dim j = i + 1, depth = 0
            Dim defaultAt = -1, isOut = False
            While j < t.Count
                If t(j).Is("(") Then depth += 1
                If t(j).Is(")") Then
                    If depth = 0 Then Exit While
                    depth -= 1
                End If
                If depth = 0 AndAlso (t(j).Is(",") OrElse t(j).Is("AS") OrElse t(j).Is("RETURNS")) Then Exit While
                If depth = 0 AndAlso t(j).Is("=") Then defaultAt = j + 1
                If t(j).Is("OUTPUT") OrElse t(j).Is("OUT") Then isOut = True
                j += 1
            End While
            Dim arg = args.FirstOrDefault(Function(a) String.Equals(a.Name, pname, StringComparison.OrdinalIgnoreCase))
            If arg Is Nothing AndAlso position < args.Count AndAlso String.IsNullOrEmpty(args(position).Name) Then arg = args(position)
            If arg IsNot Nothing AndAlso Not (TypeOf arg.Value Is String AndAlso CStr(arg.Value).Equals("DEFAULT", StringComparison.OrdinalIgnoreCase) AndAlso defaultAt > 0) Then
                _scope.Set(pname, ToDb(arg.Value), t(i + 1).Text)
                If isOut AndAlso arg.IsOutput Then outs.Add((arg, pname))
            ElseIf defaultAt > 0 Then
                Dim en = j
                While en > defaultAt AndAlso (t(en - 1).Is("OUTPUT") OrElse t(en - 1).Is("OUT") OrElse t(en - 1).Is("READONLY")) : en -= 1 : End While
                _scope.Set(pname, Evaluate(t, defaultAt, en), t(i + 1).Text)
            Else
                Throw New TdsError(201, "Procedure or function '" & name & "' expects parameter '" & pname & "', which was not supplied.")
            End If
            position += 1
            i = j
            If i < t.Count AndAlso t(i).Is(",") Then i += 1
        End While
        If i < t.Count AndAlso t(i).Is(")") Then i += 1
        Return i
    End Function

    Private Function CallProcedure(name As String, args As List(Of Param)) As Integer
        Dim saved = _scope
        _scope = New Scope()
        Try
            Dim t = LoadRoutine(name, "P")
            Dim outs As New List(Of (Param, String))
            Dim i = BindParams(t, name, args, outs)
            While i < t.Count AndAlso Not t(i).Is("AS") : i += 1 : End While
            Dim status = 0
            Try
                RunList(TSql.Parse(t.GetRange(i + 1, t.Count - i - 1)))
            Catch r As ReturnSignal
                If r.Value IsNot Nothing Then status = CInt(Convert.ToInt64(r.Value, Inv))
            Finally
                DropTableVars()
            End Try
            For Each o In outs
                o.Item1.Value = _scope.Vars(o.Item2)
            Next
            Return status
        Finally
            _scope = saved
        End Try
    End Function

    Private Function CallFunction(name As String, values As Object()) As Object
        Dim saved = _scope, savedRows = _rowCount
        _scope = New Scope()
        Try
            Dim t = LoadRoutine(name, "FN")
            Dim args = values.Select(Function(v) New Param With {.Value = v}).ToList()
            Dim i = BindParams(t, name, args, New List(Of (Param, String)))
            While i < t.Count AndAlso Not t(i).Is("AS") : i += 1 : End While
            Try
                RunList(TSql.Parse(t.GetRange(i + 1, t.Count - i - 1)))
            Catch r As ReturnSignal
                Return If(r.Value, DBNull.Value)
            End Try
            Return DBNull.Value
        Finally
            DropTableVars()
            _scope = saved : _rowCount = savedRows
        End Try
    End Function

    Private Shared Function Unparse(t As IEnumerable(Of Tok)) As String
        Return String.Join(" ", t.Select(Function(x) If(x.Kind = TK.Quoted, "[" & x.Text.Replace("]", "]]") & "]",
            If(x.Kind = TK.Str, "N'" & x.Text.Replace("'", "''") & "'", x.Text))))
    End Function

    ' ---- DDL ----

    Private Sub Ddl(t As List(Of Tok))
        Dim verb = t(0).Upper, what = t(1).Upper
        SchemaTypes.Clear()
        If what = "PROC" Then what = "PROCEDURE"
        Select Case verb & " " & what
            Case "CREATE TABLE"
                Dim open = t.FindIndex(Function(x) x.Is("("))
                Exec("CREATE TABLE " & Q(NameAt(t, 2)) & " (" & ColumnDefs(t, open) & ")")
            Case "CREATE DATABASE"
                Dim name = NameAt(t, 2)
                If DbExists(name) Then Throw New TdsError(1801, "Database '" & name & "' already exists. Choose a different database name.")
                Using c As New SqliteConnection("Data Source=" & FileOf(name) & ";Pooling=False")
                    c.Open()
                    Using cmd = c.CreateCommand()
                        cmd.CommandText = "CREATE TABLE __routines (name TEXT PRIMARY KEY COLLATE NOCASE, kind TEXT, body TEXT)"
                        cmd.ExecuteNonQuery()
                    End Using
                End Using
            Case "CREATE PROCEDURE", "CREATE FUNCTION"
                Dim name = NameAt(t, 2)
                Dim kind = If(what = "PROCEDURE", "P", "FN")
                Dim exists = Scalar("SELECT count(*) FROM ""sys.objects"" WHERE name = @a", name)
                If CLng(exists) > 0 Then Throw New TdsError(2714, "There is already an object named '" & name & "' in the database.")
                Exec("INSERT INTO __routines (name, kind, body) VALUES (@a, @b, @c)", name, kind, Unparse(t))
                If kind = "FN" Then RegisterFunction(name) : Threading.Interlocked.Increment(FunctionGeneration)
            Case Else
                ' CREATE VIEW, CREATE INDEX, CREATE TRIGGER and every other CREATE form except
                ' TABLE, DATABASE, PROCEDURE and FUNCTION fail here with error 156, though SQL
                ' Server supports them.
                If verb <> "DROP" Then Throw New TdsError(156, "Incorrect syntax near '" & t(1).Text & "' (not supported by the stand-in).")
                Dim k = 2
                Dim ifExists = t.Count > 3 AndAlso t(2).Is("IF") AndAlso t(3).Is("EXISTS")
                If ifExists Then k = 4
                For Each n In SplitTop(t, k, t.Count)
                    Dim name = NameAt(n, 0)
                    ' DROP of any other kind of object, such as a view, an index or a database,
                    ' does nothing and raises no error, unlike SQL Server.
                    Select Case what
                        Case "TABLE"
                            Exec("DROP TABLE" & If(ifExists, " IF EXISTS ", " ") & Q(name))
                        Case "PROCEDURE", "FUNCTION"
                            If Exec("DELETE FROM __routines WHERE name = @a", name) = 0 AndAlso Not ifExists Then
                                Throw New TdsError(3701, "Cannot drop the " & what.ToLowerInvariant() & " '" & name & "', because it does not exist or you do not have permission.")
                            End If
                    End Select
                Next
        End Select
    End Sub

    ''' <summary>The last part of a possibly dotted name starting at index i.</summary>
    Private Shared Function NameAt(t As List(Of Tok), i As Integer) As String
        While i + 2 < t.Count AndAlso t(i + 1).Is(".") : i += 2 : End While
        Return t(i).Text
    End Function

    ''' <summary>Translates the column list of CREATE TABLE / DECLARE TABLE that opens at index open.</summary>
    Private Function ColumnDefs(t As List(Of Tok), open As Integer) As String
        Dim defs As New List(Of String)
        For Each item In SplitTop(t, open + 1, Match(t, open))
            Dim k = If(item(0).Is("CONSTRAINT"), 2, 0)
            Dim f = item(k).Upper
            If f = "PRIMARY" OrElse f = "UNIQUE" Then
                Dim o = item.FindIndex(Function(x) x.Is("("))
                Dim cols = SplitTop(item, o + 1, Match(item, o)).Select(Function(c) Q(c(0).Text))
                defs.Add(If(f = "PRIMARY", "PRIMARY KEY", "UNIQUE") & " (" & String.Join(", ", cols) & ")")
            ElseIf f <> "FOREIGN" AndAlso f <> "CHECK" AndAlso f <> "INDEX" Then
                defs.Add(ColumnDef(item))
            End If
        Next
        Return String.Join(", ", defs)
    End Function

    Private Function ColumnDef(c As List(Of Tok)) As String
        Dim type = c(1).Text.ToLowerInvariant()
        Dim sb As New StringBuilder(Q(c(0).Text) & " " & type)
        Dim i = 2
        ' The length or precision after the type is skipped. A value longer than a varchar(10)
        ' column allows is stored whole, where SQL Server fails with a truncation error.
        If i < c.Count AndAlso c(i).Is("(") Then i = Match(c, i) + 1
        While i < c.Count
            Select Case c(i).Upper
                Case "NOT" : sb.Append(" NOT NULL") : i += 2
                Case "DEFAULT"
                    Dim e = If(c(i + 1).Is("("), Match(c, i + 1) + 1, If(c(i + 1).Is("-"), i + 3, i + 2))
                    sb.Append(" DEFAULT (" & Translate(c, i + 1, e) & ")") : i = e
                Case "PRIMARY" : sb.Append(" PRIMARY KEY") : i += 2
                Case "UNIQUE" : sb.Append(" UNIQUE") : i += 1
                Case "CONSTRAINT", "COLLATE" : i += 2
                Case "IDENTITY"
                    ' The IDENTITY clause with its seed and increment is dropped, so the column
                    ' gets no generated values from it, unlike on SQL Server.
                    If i + 1 < c.Count AndAlso c(i + 1).Is("(") Then i = Match(c, i + 1) + 1 Else i += 1
                ' A column's REFERENCES or CHECK clause and everything after it are skipped, so
                ' those rules are not enforced either.
                Case "REFERENCES", "CHECK" : Exit While
                Case Else : i += 1
            End Select
        End While
        If {"nvarchar", "varchar", "nchar", "char", "ntext", "text", "uniqueidentifier", "sysname"}.Contains(type) Then sb.Append(" COLLATE NOCASE")
        Return sb.ToString()
    End Function

    Private Sub DropTableVars()
        For Each tv In _scope.TableVars.Values
            Exec("DROP TABLE IF EXISTS temp." & Q(tv))
        Next
        _scope.TableVars.Clear()
    End Sub

    ' ---- translation to SQLite ----

    Public Shared Function Q(name As String) As String
        Return """" & name.Replace("""", """""") & """"
    End Function

    Private Shared Function Lit(s As String) As String
        Return "'" & s.Replace("'", "''") & "'"
    End Function

    Private Shared Function ParamName(var As String) As String
        Return "@v_" & Regex.Replace(var.Substring(1).ToLowerInvariant(), "[^a-z0-9_]", "_")
    End Function

    Private Shared Function SqliteType(type As String) As String
        Select Case type.ToLowerInvariant()
            Case "int", "bigint", "smallint", "tinyint", "bit", "integer" : Return "INTEGER"
            Case "decimal", "numeric", "money", "smallmoney", "float", "real" : Return "REAL"
            Case "varbinary", "binary", "image" : Return "BLOB"
            Case Else : Return "TEXT"
        End Select
    End Function

    ''' <summary>Index of the parenthesis that closes the one at index open.</summary>
    Private Shared Function Match(t As List(Of Tok), open As Integer) As Integer
        Dim depth = 0
        For i = open To t.Count - 1
            If t(i).Is("(") Then depth += 1
            If t(i).Is(")") Then
                depth -= 1
                If depth = 0 Then Return i
            End If
        Next
        Throw New TdsError(102, "Incorrect syntax: missing ')'.")
    End Function

    Private Shared Function FindTop(t As List(Of Tok), from As Integer, word As String) As Integer
        Dim depth = 0
        For i = from To t.Count - 1
            If t(i).Is("(") Then depth += 1
            If t(i).Is(")") Then depth -= 1
            If depth = 0 AndAlso t(i).Is(word) Then Return i
        Next
        Return -1
    End Function

    Private Shared Function LastTopAs(t As List(Of Tok), a As Integer, b As Integer) As Integer
        Dim depth = 0, r = -1
        For i = a To b - 1
            If t(i).Is("(") Then depth += 1
            If t(i).Is(")") Then depth -= 1
            If depth = 0 AndAlso t(i).Is("AS") Then r = i
        Next
        Return r
    End Function

    ''' <summary>End of a select list: the first top-level FROM/WHERE/GROUP/ORDER/UNION/INTO, or the end.</summary>
    Private Shared Function ClauseEnd(t As List(Of Tok), from As Integer) As Integer
        Dim depth = 0
        For i = from To t.Count - 1
            If t(i).Is("(") Then depth += 1
            If t(i).Is(")") Then depth -= 1
            If depth = 0 AndAlso (t(i).Is("FROM") OrElse t(i).Is("WHERE") OrElse t(i).Is("GROUP") OrElse t(i).Is("ORDER") OrElse
                t(i).Is("UNION") OrElse t(i).Is("INTO") OrElse t(i).Is("HAVING")) Then Return i
        Next
        Return t.Count
    End Function

    ''' <summary>Splits t(a..b) at top-level commas (b = -1: the end).</summary>
    Private Shared Function SplitTop(t As List(Of Tok), a As Integer, b As Integer) As List(Of List(Of Tok))
        If b < 0 Then b = t.Count
        Dim r As New List(Of List(Of Tok))
        Dim cur As New List(Of Tok)
        Dim depth = 0
        For i = a To b - 1
            If t(i).Is("(") Then depth += 1
            If t(i).Is(")") Then depth -= 1
            If depth = 0 AndAlso t(i).Is(",") Then r.Add(cur) : cur = New List(Of Tok) : Continue For
            cur.Add(t(i))
        Next
        If cur.Count > 0 Then r.Add(cur)
        Return r
    End Function

    ''' <summary>Translates tokens a..b-1 of a T-SQL statement or expression into SQLite SQL.</summary>
    Private Function Translate(t As List(Of Tok), a As Integer, b As Integer) As String
        Dim sb As New StringBuilder()
        Dim depth = 0
        Dim onSeen As New Dictionary(Of Integer, Boolean)
        Dim i = a
        While i < b
            Dim cur = t(i)
            Dim nx = If(i + 1 < b, t(i + 1), New Tok(TK.Sym, ""))
            Dim emit As String = cur.Text
            Select Case cur.Kind
                Case TK.Word, TK.Quoted
                    Dim u = cur.Text.ToUpperInvariant()
                    If u = "DBO" AndAlso nx.Is(".") Then i += 2 : Continue While
                    If cur.Kind = TK.Quoted Then
                        emit = Q(cur.Text)
                    ElseIf nx.Is("(") Then
                        Dim j = Match(t, i + 1)
                        Select Case u
                            Case "CAST"
                                Dim k = LastTopAs(t, i + 2, j)
                                ' The length in a target such as varchar(3) is lost when mapping
                                ' to the SQLite type, so this cast does not truncate the way SQL
                                ' Server's does.
                                Dim st = SqliteType(t(k + 1).Text)
                                emit = "CAST(" & Translate(t, i + 2, k) & " AS " & st & ")"
                                If t(k + 1).Is("uniqueidentifier") Then emit = "lower(" & emit & ")"
                                i = j + 1 : sb.Append(emit).Append(" "c) : Continue While
                            Case "CONVERT"
                                Dim parts = SplitTop(t, i + 2, j)
                                ' CONVERT's third (style) argument is ignored, so dates and
                                ' numbers keep their stored text form instead of the format SQL
                                ' Server would apply for that style.
                                emit = "CAST(" & Translate(parts(1), 0, parts(1).Count) & " AS " & SqliteType(parts(0)(0).Text) & ")"
                                i = j + 1 : sb.Append(emit).Append(" "c) : Continue While
                            Case "OBJECT_ID"
                                ' Only the name argument is used. A second, object-type argument
                                ' is ignored, whereas SQL Server returns NULL when the object is
                                ' of another type.
                                emit = "(SELECT object_id FROM ""sys.objects"" WHERE name = " & Lit(TSql.ObjectName(t(i + 2).Text)) & ")"
                                i = j + 1 : sb.Append(emit).Append(" "c) : Continue While
                            Case "DB_ID"
                                ' DB_ID gives 1 for every existing database and NULL otherwise,
                                ' unlike SQL Server, which returns each database's own id.
                                emit = If(DbExists(t(i + 2).Text), "1", "NULL")
                                i = j + 1 : sb.Append(emit).Append(" "c) : Continue While
                            Case "ISNULL" : emit = "ifnull"
                        End Select
                    End If
                    If u = "JOIN" OrElse u = "WHERE" OrElse u = "FROM" Then
                        onSeen(depth) = False
                    ElseIf u = "ON" AndAlso cur.Kind = TK.Word Then
                        Dim seen As Boolean
                        If onSeen.TryGetValue(depth, seen) AndAlso seen Then emit = "AND"
                        onSeen(depth) = True
                    End If
                Case TK.Str : emit = Lit(cur.Text)
                Case TK.Var
                    Dim temp As String = Nothing
                    If _scope.TableVars.TryGetValue(cur.Text, temp) Then
                        emit = "temp." & Q(temp)
                    Else
                        If Not _scope.Vars.ContainsKey(cur.Text) Then Throw New TdsError(137, "Must declare the scalar variable """ & cur.Text & """.")
                        emit = ParamName(cur.Text)
                    End If
                Case TK.SysVar
                    Select Case cur.Text.ToUpperInvariant()
                        Case "@@ROWCOUNT" : emit = _rowCount.ToString()
                        ' Every system variable except @@ROWCOUNT gives NULL here, for instance
                        ' @@TRANCOUNT, @@IDENTITY and @@ERROR, whereas SQL Server returns their
                        ' current values.
                        Case Else : emit = "NULL"
                    End Select
                Case TK.Sym
                    If cur.Is("(") Then depth += 1
                    If cur.Is(")") Then depth -= 1
                    ' Plus becomes concatenation only when a neighbouring operand is a string
                    ' literal, a text variable or a text function. Two text columns joined with +
                    ' are therefore added as numbers by SQLite, where SQL Server concatenates
                    ' them.
                    If cur.Is("+") AndAlso (IsTextOperand(t, i + 1, True) OrElse (i > a AndAlso IsTextOperand(t, i - 1, False))) Then emit = "||"
            End Select
            sb.Append(emit).Append(" "c)
            i += 1
        End While
        Return sb.ToString()
    End Function

    Private Shared ReadOnly TextFunctions As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "LTRIM", "RTRIM", "SUBSTRING", "REPLACE", "UPPER", "LOWER", "LEFT", "RIGHT", "CONCAT", "STRING_AGG", "CAST", "CONVERT"}

    ''' <summary>Whether the operand of + that ends (backward) or starts (forward) at index i is text.</summary>
    Private Function IsTextOperand(t As List(Of Tok), i As Integer, forward As Boolean) As Boolean
        If i < 0 OrElse i >= t.Count Then Return False
        Dim x = t(i)
        If x.Kind = TK.Str Then Return True
        If x.Kind = TK.Var Then Return _scope.IsText(x.Text)
        Dim fn = -1
        If forward AndAlso x.Kind = TK.Word AndAlso i + 1 < t.Count AndAlso t(i + 1).Is("(") Then fn = i
        If Not forward AndAlso x.Is(")") Then
            Dim depth = 0
            For k = i To 0 Step -1
                If t(k).Is(")") Then depth += 1
                If t(k).Is("(") Then depth -= 1
                If depth = 0 Then fn = k - 1 : Exit For
            Next
        End If
        If fn < 0 OrElse Not TextFunctions.Contains(t(fn).Text) Then Return False
        If Not t(fn).Is("CAST") AndAlso Not t(fn).Is("CONVERT") Then Return True
        Dim close = Match(t, fn + 1)
        Dim typeTok = If(t(fn).Is("CAST"), t(LastTopAs(t, fn + 2, close) + 1), t(fn + 2))
        Return typeTok.Text.ToLowerInvariant().Contains("char")
    End Function

    ' ---- running SQLite ----

    Private Function Command(sql As String, args As Object()) As SqliteCommand
        Dim cmd = _conn.CreateCommand()
        cmd.CommandText = sql
        If args IsNot Nothing AndAlso args.Length > 0 Then
            For k = 0 To args.Length - 1
                cmd.Parameters.AddWithValue("@" & ChrW(AscW("a"c) + k), If(ToDb(args(k)), DBNull.Value))
            Next
        Else
            For Each m As Match In Regex.Matches(sql, "@v_[a-z0-9_]+")
                If cmd.Parameters.Contains(m.Value) Then Continue For
                Dim key = _scope.Names.GetValueOrDefault(m.Value)
                cmd.Parameters.AddWithValue(m.Value, If(key Is Nothing, DBNull.Value, If(ToDb(_scope.Vars(key)), DBNull.Value)))
            Next
        End If
        Return cmd
    End Function

    Private Function Exec(sql As String, ParamArray args As Object()) As Integer
        Using cmd = Command(sql, args)
            Return Guard(Function() cmd.ExecuteNonQuery(), sql)
        End Using
    End Function

    Private Sub Dml(sql As String)
        _rowCount = Exec(sql)
        _tds.StatementDone(_rowCount, False)
    End Sub

    Private Function Scalar(sql As String, ParamArray args As Object()) As Object
        Dim r = Rows(sql, args)
        If r.Count = 0 OrElse TypeOf r(0)(0) Is DBNull Then Return Nothing
        Return r(0)(0)
    End Function

    Private Function Evaluate(t As List(Of Tok), a As Integer, b As Integer) As Object
        Return Scalar("SELECT " & Translate(t, a, b))
    End Function

    Private Function Rows(sql As String, ParamArray args As Object()) As List(Of Object())
        Dim list As New List(Of Object())
        Using cmd = Command(sql, args)
            Guard(Function()
                    Using r = cmd.ExecuteReader()
                        While r.Read()
                            Dim v(r.FieldCount - 1) As Object
                            r.GetValues(v)
                            list.Add(v)
                        End While
                    End Using
                    Return 0
                End Function, sql)
        End Using
        Return list
    End Function

    ''' <summary>Runs a SELECT and sends its typed result set to the client.</summary>
    Private Sub Query(sql As String, hints As Dictionary(Of String, String))
        Dim cols As New List(Of ColInfo)
        Dim rows As New List(Of Object())
        Using cmd = Command(sql, Nothing)
            Guard(Function()
                    Using r = cmd.ExecuteReader()
                        Dim decl(r.FieldCount - 1) As String
                        For i = 0 To r.FieldCount - 1
                            decl(i) = ""
                            Try
                                decl(i) = r.GetDataTypeName(i)
                            Catch
                            End Try
                            cols.Add(New ColInfo(r.GetName(i), ""))
                        Next
                        While r.Read()
                            Dim v(r.FieldCount - 1) As Object
                            r.GetValues(v)
                            rows.Add(v)
                        End While
                        For i = 0 To cols.Count - 1
                            Dim hint As String = Nothing
                            If hints.TryGetValue(cols(i).Name, hint) Then decl(i) = hint
                            Dim ii = i
                            cols(i).Type = ColumnType(decl(i), rows.Select(Function(x) x(ii)).Where(Function(x) Not TypeOf x Is DBNull).ToList())
                        Next
                    End Using
                    Return 0
                End Function, sql)
        End Using
        For Each row In rows
            For i = 0 To cols.Count - 1
                row(i) = ToClr(row(i), cols(i).Type)
            Next
        Next
        _rowCount = rows.Count
        _tds.ResultSet(cols, rows)
    End Sub

    Private Shared ReadOnly GuidPattern As New Regex("^[0-9a-fA-F]{8}-[0-9a-fA-F]{4}-[0-9a-fA-F]{4}-[0-9a-fA-F]{4}-[0-9a-fA-F]{12}$")
    Private Shared ReadOnly DatePattern As New Regex("^\d{4}-\d\d-\d\d \d\d:\d\d:\d\d(\.\d+)?$")

    ''' <summary>The T-SQL type of a result column, from its declared type or, for expressions, its values.</summary>
    Private Shared Function ColumnType(decl As String, values As List(Of Object)) As String
        If Not {"INTEGER", "REAL", "TEXT", "BLOB"}.Contains(decl) Then decl = decl.ToLowerInvariant()
        Select Case decl
            Case "int", "bigint", "smallint", "tinyint", "bit", "float", "real", "datetime", "uniqueidentifier" : Return decl
            Case "decimal", "numeric", "money", "smallmoney" : Return "decimal"
            Case "datetime2", "smalldatetime", "date" : Return "datetime"
            Case "integer" : Return "int"
            Case "varbinary", "binary", "image"
                Return If(values.Any(Function(v) TypeOf v Is Byte() AndAlso CType(v, Byte()).Length > 8000), "varbinary(max)", "varbinary")
            Case "INTEGER", "REAL", "TEXT", "BLOB", ""
                ' An expression column has no declared type, so its type is guessed from its
                ' values. With no non-null values it falls back to int, float or nvarchar by
                ' storage class, and strings shaped like GUIDs or dates are reported as
                ' uniqueidentifier or datetime. SQL Server instead reports the expression's own
                ' type whatever the rows hold.
                If values.Count = 0 Then Return If(decl = "INTEGER", "int", If(decl = "REAL", "float", "nvarchar"))
                If values.All(Function(v) TypeOf v Is Long) Then
                    Return If(values.All(Function(v) CLng(v) >= Integer.MinValue AndAlso CLng(v) <= Integer.MaxValue), "int", "bigint")
                End If
                If values.All(Function(v) TypeOf v Is Long OrElse TypeOf v Is Double) Then Return "float"
                If values.All(Function(v) TypeOf v Is Byte()) Then Return ColumnType("varbinary", values)
                If values.All(Function(v) TypeOf v Is String AndAlso GuidPattern.IsMatch(CStr(v))) Then Return "uniqueidentifier"
                If values.All(Function(v) TypeOf v Is String AndAlso DatePattern.IsMatch(CStr(v))) Then Return "datetime"
        End Select
        Return If(values.Any(Function(v) Convert.ToString(v, Inv).Length > 4000), "nvarchar(max)", "nvarchar")
    End Function

    ''' <summary>A stored SQLite value as the .NET value of a T-SQL type.</summary>
    Public Shared Function ToClr(v As Object, type As String) As Object
        If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
        Try
            Select Case type
                Case "int" : Return Convert.ToInt32(v, Inv)
                Case "bigint" : Return Convert.ToInt64(v, Inv)
                Case "smallint" : Return Convert.ToInt16(v, Inv)
                Case "tinyint" : Return Convert.ToByte(v, Inv)
                Case "bit"
                    If TypeOf v Is String Then Return CStr(v) = "1" OrElse CStr(v).Equals("true", StringComparison.OrdinalIgnoreCase)
                    Return Convert.ToDouble(v, Inv) <> 0
                Case "float" : Return Convert.ToDouble(v, Inv)
                Case "real" : Return Convert.ToSingle(v, Inv)
                Case "decimal" : Return Convert.ToDecimal(v, Inv)
                Case "datetime" : Return If(TypeOf v Is DateTime, v, ParseDate(Convert.ToString(v, Inv)))
                Case "uniqueidentifier"
                    If TypeOf v Is Guid Then Return v
                    If TypeOf v Is Byte() Then Return New Guid(CType(v, Byte()))
                    Return Guid.Parse(CStr(v))
                Case "varbinary", "varbinary(max)" : Return If(TypeOf v Is Byte(), v, Encoding.UTF8.GetBytes(Convert.ToString(v, Inv)))
                Case Else
                    If TypeOf v Is Byte() Then Return Encoding.UTF8.GetString(CType(v, Byte()))
                    If TypeOf v Is Double Then Return CDbl(v).ToString("R", Inv)
                    Return Convert.ToString(v, Inv)
            End Select
        Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is InvalidCastException OrElse TypeOf ex Is OverflowException
            Throw New TdsError(245, "Conversion failed when converting the value '" & Convert.ToString(v, Inv) & "' to data type " & type & ".")
        End Try
    End Function

    ''' <summary>A client value as stored in SQLite (GUIDs and dates as text, bits as 0/1).</summary>
    Public Shared Function ToDb(v As Object) As Object
        If v Is Nothing OrElse TypeOf v Is DBNull Then Return Nothing
        If TypeOf v Is Guid Then Return v.ToString()
        If TypeOf v Is DateTime Then Return CDate(v).ToString(DateFormat, Inv)
        If TypeOf v Is Boolean Then Return If(CBool(v), 1L, 0L)
        If TypeOf v Is Decimal Then Return CDbl(v)
        If TypeOf v Is Integer OrElse TypeOf v Is Short OrElse TypeOf v Is Byte Then Return CLng(v)
        Return v
    End Function

    ''' <summary>Runs a SQLite call, turning its errors into SQL Server errors.</summary>
    Private Shared Function Guard(f As Func(Of Integer), sql As String) As Integer
        Try
            Return f()
        Catch ex As SqliteException
            Console.Error.WriteLine(ex.Message & " in: " & sql)
            Dim msg = Regex.Replace(Regex.Replace(ex.Message, "^.*no such table: (?:\w+\.)?(.*?)'?\.?$", "Invalid object name '$1'."),
                                    "^.*no such column: (.*?)'?\.?$", "Invalid column name '$1'.")
            Dim number = 50000
            If msg.Contains("UNIQUE constraint") OrElse msg.Contains("PRIMARY KEY") Then number = 2627
            If msg.StartsWith("Invalid object") Then number = 208
            If msg.StartsWith("Invalid column") Then number = 207
            If msg.Contains("already exists") Then number = 2714
            If msg.Contains("NOT NULL constraint") Then number = 515
            If msg.Contains("syntax error") Then number = 102
            Throw New TdsError(number, msg)
        End Try
    End Function

End Class
