' Stand-in for Microsoft SQL Server: the T-SQL tokenizer and the statement parser (blocks, IF/ELSE
' and plain statements found without semicolons).

Public Enum TK
    Word
    Quoted
    Str
    Num
    Var
    SysVar
    Sym
End Enum

Public Class Tok
    Public Kind As TK
    Public Text As String
    Public Sub New(kind As TK, text As String)
        Me.Kind = kind : Me.Text = text
    End Sub
    Public Function [Is](word As String) As Boolean
        Return (Kind = TK.Word OrElse Kind = TK.Sym) AndAlso String.Equals(Text, word, StringComparison.OrdinalIgnoreCase)
    End Function
    Public ReadOnly Property Upper As String
        Get
            Return If(Kind = TK.Word, Text.ToUpperInvariant(), "")
        End Get
    End Property
    Public Overrides Function ToString() As String
        Return Text
    End Function
End Class

Public Class Stmt
    Public Kind As String           ' SIMPLE, BLOCK, IF
    Public Toks As List(Of Tok)     ' statement tokens, or the condition
    Public Body As List(Of Stmt)
    Public ElseBody As Stmt
    Public ThenBody As Stmt
End Class

Public Module TSql

    Public Function Tokenize(s As String) As List(Of Tok)
        Dim r As New List(Of Tok)
        Dim i = 0
        While i < s.Length
            Dim c = s(i)
            If Char.IsWhiteSpace(c) Then
                i += 1
            ElseIf c = "-"c AndAlso i + 1 < s.Length AndAlso s(i + 1) = "-"c Then
                While i < s.Length AndAlso s(i) <> vbLf : i += 1 : End While
            ElseIf c = "/"c AndAlso i + 1 < s.Length AndAlso s(i + 1) = "*"c Then
                Dim e = s.IndexOf("*/", i + 2)
                i = If(e < 0, s.Length, e + 2)
            ElseIf c = "["c Then
                Dim sb As New StringBuilder()
                i += 1
                While i < s.Length
                    If s(i) = "]"c Then
                        If i + 1 < s.Length AndAlso s(i + 1) = "]"c Then sb.Append("]"c) : i += 2 : Continue While
                        Exit While
                    End If
                    sb.Append(s(i)) : i += 1
                End While
                i += 1
                r.Add(New Tok(TK.Quoted, sb.ToString()))
            ElseIf c = """"c Then
                ' Double quotes always make an identifier and end at the next double quote. In SQL
                ' Server a doubled quote inside stands for one quote, and with QUOTED_IDENTIFIER
                ' off, double quotes enclose a string.
                Dim e = s.IndexOf(""""c, i + 1)
                If e < 0 Then e = s.Length
                r.Add(New Tok(TK.Quoted, s.Substring(i + 1, e - i - 1)))
                i = e + 1
            ElseIf c = "'"c OrElse ((c = "N"c OrElse c = "n"c) AndAlso i + 1 < s.Length AndAlso s(i + 1) = "'"c) Then
                If c <> "'"c Then i += 1
                Dim sb As New StringBuilder()
                i += 1
                While i < s.Length
                    If s(i) = "'"c Then
                        If i + 1 < s.Length AndAlso s(i + 1) = "'"c Then sb.Append("'"c) : i += 2 : Continue While
                        Exit While
                    End If
                    sb.Append(s(i)) : i += 1
                End While
                i += 1
                r.Add(New Tok(TK.Str, sb.ToString()))
            ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso i + 1 < s.Length AndAlso Char.IsDigit(s(i + 1))) Then
                Dim st = i
                If c = "0"c AndAlso i + 1 < s.Length AndAlso (s(i + 1) = "x"c OrElse s(i + 1) = "X"c) Then
                    i += 2
                    While i < s.Length AndAlso Uri.IsHexDigit(s(i)) : i += 1 : End While
                    ' A 0x binary constant is passed on in SQLite's X'...' literal form, not in
                    ' its T-SQL spelling.
                    r.Add(New Tok(TK.Num, "X'" & s.Substring(st + 2, i - st - 2) & "'"))
                    Continue While
                End If
                While i < s.Length AndAlso (Char.IsDigit(s(i)) OrElse s(i) = "."c) : i += 1 : End While
                If i < s.Length AndAlso (s(i) = "e"c OrElse s(i) = "E"c) AndAlso i + 1 < s.Length AndAlso (Char.IsDigit(s(i + 1)) OrElse s(i + 1) = "-"c OrElse s(i + 1) = "+"c) Then
                    i += 2
                    While i < s.Length AndAlso Char.IsDigit(s(i)) : i += 1 : End While
                End If
                r.Add(New Tok(TK.Num, s.Substring(st, i - st)))
            ElseIf c = "@"c OrElse Char.IsLetter(c) OrElse c = "_"c OrElse c = "#"c Then
                Dim st = i
                Dim kind = TK.Word
                If c = "@"c Then
                    kind = TK.Var : i += 1
                    If i < s.Length AndAlso s(i) = "@"c Then kind = TK.SysVar : i += 1
                End If
                While i < s.Length AndAlso (Char.IsLetterOrDigit(s(i)) OrElse "_@#$".IndexOf(s(i)) >= 0) : i += 1 : End While
                r.Add(New Tok(kind, s.Substring(st, i - st)))
            Else
                Dim two = If(i + 1 < s.Length, s.Substring(i, 2), "")
                If two = "<>" OrElse two = "!=" OrElse two = ">=" OrElse two = "<=" OrElse two = "||" OrElse two = "!<" OrElse two = "!>" Then
                    r.Add(New Tok(TK.Sym, two)) : i += 2
                Else
                    r.Add(New Tok(TK.Sym, c.ToString())) : i += 1
                End If
            End If
        End While
        Return r
    End Function

    ''' <summary>
    ''' Only these keywords end a statement that has no semicolon. A following statement that starts
    ''' with another keyword, such as TRUNCATE, PRINT, ALTER or WITH, is joined onto the one before,
    ''' while SQL Server treats it as a statement of its own.
    ''' </summary>
    Private ReadOnly Starters As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "IF", "BEGIN", "DECLARE", "EXEC", "EXECUTE", "RETURN", "CREATE", "DROP",
        "INSERT", "DELETE", "UPDATE",
        "SELECT", "SET", "END", "ELSE"}

    ''' <summary>Parses a batch into statements.</summary>
    Public Function Parse(toks As List(Of Tok)) As List(Of Stmt)
        Dim p As New Parser With {.Toks = toks}
        Return p.List(False)
    End Function

    Private Class Parser
        Public Toks As List(Of Tok)
        Public Pos As Integer

        Private Function Cur(Optional ahead As Integer = 0) As Tok
            Return If(Pos + ahead < Toks.Count, Toks(Pos + ahead), New Tok(TK.Sym, ""))
        End Function

        Public Function List(inBlock As Boolean) As List(Of Stmt)
            Dim r As New List(Of Stmt)
            While Pos < Toks.Count
                If Cur().Is(";") Then Pos += 1 : Continue While
                If inBlock AndAlso Cur().Is("END") Then Exit While
                r.Add(Statement())
            End While
            Return r
        End Function

        Private Function Statement() As Stmt
            Dim t = Cur()
            While t.Is(";") : Pos += 1 : t = Cur() : End While
            ' A WHILE loop gets no structure of its own and is read as a plain statement that ends
            ' at the next starting keyword, unlike SQL Server, which parses WHILE as control flow
            ' as it does IF.
            Select Case t.Upper
                Case "IF"
                    Pos += 1
                    Dim s As New Stmt With {.Kind = t.Upper, .Toks = Until(True)}
                    s.ThenBody = Statement()
                    While Cur().Is(";") : Pos += 1 : End While
                    If Cur().Is("ELSE") Then Pos += 1 : s.ElseBody = Statement()
                    Return s
                Case "BEGIN"
                    Pos += 1
                    Dim s As New Stmt With {.Kind = "BLOCK", .Body = List(True)}
                    Pos += 1 ' END
                    Return s
                Case "CREATE"
                    Dim nx = Cur(1).Upper
                    If nx = "PROCEDURE" OrElse nx = "PROC" OrElse nx = "FUNCTION" Then
                        Dim s As New Stmt With {.Kind = "SIMPLE", .Toks = Toks.GetRange(Pos, Toks.Count - Pos)}
                        Pos = Toks.Count
                        Return s
                    End If
            End Select
            Return New Stmt With {.Kind = "SIMPLE", .Toks = Until(False)}
        End Function

        ''' <summary>Reads tokens until the next statement starts (a condition when cond is set).</summary>
        Private Function Until(cond As Boolean) As List(Of Tok)
            Dim r As New List(Of Tok)
            Dim depth = 0, caseDepth = 0
            Dim first = If(cond, "", Cur().Upper)
            Dim seenSet = False, seenSelect = False
            While Pos < Toks.Count
                Dim t = Cur()
                If depth = 0 AndAlso caseDepth = 0 AndAlso (r.Count > 0 OrElse cond) Then
                    If t.Is(";") Then
                        If Not cond Then Pos += 1
                        Exit While
                    End If
                    If t.Kind = TK.Word AndAlso Starters.Contains(t.Text) Then
                        Dim prev = If(r.Count > 0, r(r.Count - 1).Upper, "")
                        Dim u = t.Upper
                        Dim belongs = False
                        If prev = "ON" OrElse (prev = "DELETE" OrElse prev = "UPDATE") AndAlso u = "SET" Then belongs = True
                        If u = "IF" AndAlso first = "DROP" Then belongs = True
                        If u = "SELECT" AndAlso (prev = "UNION" OrElse prev = "ALL" OrElse prev = "EXCEPT" OrElse prev = "INTERSECT" OrElse prev = "FOR" OrElse
                            (first = "INSERT" AndAlso Not seenSelect)) Then belongs = True
                        If u = "SET" AndAlso ((first = "UPDATE" AndAlso Not seenSet) OrElse first = "ALTER") Then belongs = True
                        If (u = "END" OrElse u = "ELSE") AndAlso cond Then belongs = False
                        If Not belongs Then Exit While
                        If u = "SET" Then seenSet = True
                        If u = "SELECT" Then seenSelect = True
                    End If
                    If first = "INSERT" AndAlso t.Is("VALUES") Then seenSelect = True
                End If
                If t.Is("(") Then depth += 1
                If t.Is(")") Then depth -= 1
                If t.Is("CASE") Then caseDepth += 1
                If t.Is("END") AndAlso caseDepth > 0 Then caseDepth -= 1
                r.Add(t)
                Pos += 1
            End While
            Return r
        End Function
    End Class

    ''' <summary>Normalizes an object name given as text ('[dbo].[X]', 'dbo.X', '[X]') to X.</summary>
    Public Function ObjectName(text As String) As String
        Dim parts = Tokenize(text).Where(Function(t) Not t.Is(".")).Select(Function(t) t.Text).ToList()
        Return If(parts.Count = 0, text, parts(parts.Count - 1))
    End Function

End Module
