' Copies a string for use in SQL text, wrapping each *, %, [, ], { and } in square brackets and
' doubling each single quote.
Imports System
Imports System.Text
Public Class StringUtilities

    Public Shared Function GetSQLSafeString(ByVal strSQL As String)
        Dim sbblr As New StringBuilder
        Dim chr As Char
        Dim i As Integer

        ' Example: 50%'s becomes 50[%]''s; an empty string returns empty.
        For i = 0 To strSQL.Length - 1
            chr = strSQL(i)

            If chr = "*" Or chr = "%" Or chr = "[" Or chr = "]" Or chr = "{" Or chr = "}" Then
                sbblr.Append("[").Append(chr).Append("]")
            ElseIf chr = "'" Then
                sbblr.Append("''")
            Else
                sbblr.Append(chr)
            End If
        Next i

        Return sbblr.ToString
    End Function

End Class
