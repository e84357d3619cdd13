Imports System.Text
Imports System.Text.RegularExpressions

Namespace Data

    ''' <summary>
    ''' Builds SQL Server SELECT statements for a table from schema rows (column, property,
    ''' flags). Dotted table names are one bracketed identifier: [MELVAVEL.Items].
    ''' </summary>
    Public Class QueryBuilder

        Private Shared ReadOnly PlainColumn As New Regex("^\[?[A-Za-z_][A-Za-z0-9_]*\]?$")
        Private Shared ReadOnly AliasPattern As New Regex("(?:\s+AS\s+|\s)(?:'([^']+)'|\[([^\]]+)\]|([A-Za-z_][A-Za-z0-9_]*))\s*$", RegexOptions.IgnoreCase)

        Private m_Schema As DataTable
        Private m_Table As String = String.Empty
        Private m_TableAlias As String = String.Empty
        Private m_SelectJoin As String = String.Empty
        Private m_Joins As String = String.Empty
        Private m_Where As New List(Of String)
        Private m_OrderBy As String = String.Empty
        Private m_Distinct As Boolean

        Public Sub New()
            m_Schema = New DataTable("Schema")
            m_Schema.Columns.Add("Column", GetType(String))
            m_Schema.Columns.Add("Property", GetType(String))
            m_Schema.Columns.Add("Flags", GetType(ColumnFlags)).DefaultValue = ColumnFlags.Normal
        End Sub

        Public Sub New(ByVal Base As QueryBuilder)
            If Base Is Nothing Then
                m_Schema = New QueryBuilder().m_Schema
                Return
            End If
            m_Schema = Base.m_Schema.Copy()
            m_Table = Base.m_Table
            m_TableAlias = Base.m_TableAlias
            m_SelectJoin = Base.m_SelectJoin
            m_Joins = Base.m_Joins
            m_Where = New List(Of String)(Base.m_Where)
            m_OrderBy = Base.m_OrderBy
            m_Distinct = Base.m_Distinct
        End Sub

#Region " Properties "

        Public Property Table() As String
            Get
                Return m_Table
            End Get
            Set(ByVal value As String)
                m_Table = If(value, String.Empty)
            End Set
        End Property

        Public Property TableAlias() As String
            Get
                Return m_TableAlias
            End Get
            Set(ByVal value As String)
                m_TableAlias = If(value, String.Empty)
            End Set
        End Property

        Public ReadOnly Property Schema() As DataTable
            Get
                Return m_Schema
            End Get
        End Property

        Public Property SelectJoin() As String
            Get
                Return m_SelectJoin
            End Get
            Set(ByVal value As String)
                m_SelectJoin = If(value, String.Empty)
            End Set
        End Property

        ''' <summary>
        ''' The whole WHERE condition (without the keyword); AppendWhere adds to it with AND.
        ''' </summary>
        Public Property WhereClause() As String
            Get
                If m_Where.Count = 1 Then Return m_Where(0)
                Return String.Join(" AND ", m_Where.Select(Function(c) "(" & c & ")"))
            End Get
            Set(ByVal value As String)
                m_Where.Clear()
                If Not String.IsNullOrEmpty(value) Then m_Where.Add(value)
            End Set
        End Property

        Public Property OrderBy() As String
            Get
                Return m_OrderBy
            End Get
            Set(ByVal value As String)
                m_OrderBy = If(value, String.Empty)
            End Set
        End Property

        Public Property Distinct() As Boolean
            Get
                Return m_Distinct
            End Get
            Set(ByVal value As Boolean)
                m_Distinct = value
            End Set
        End Property

        ''' <summary>
        ''' The table as it stands in SQL: [MELVAVEL.Items]; names already bracketed or with a
        ''' dbo. prefix are kept.
        ''' </summary>
        Public ReadOnly Property QuotedTable() As String
            Get
                If m_Table.StartsWith("[") OrElse m_Table.StartsWith("dbo.", StringComparison.OrdinalIgnoreCase) Then Return m_Table
                Return "[" & m_Table & "]"
            End Get
        End Property

#End Region

#Region " Building "

        Public Sub AppendJoin(ByVal Join As String)
            m_Joins &= " " & Join
        End Sub

        Public Sub AppendWhere(ByVal Condition As String)
            If Not String.IsNullOrEmpty(Condition) Then m_Where.Add(Condition)
        End Sub

        Public Sub AppendOrderBy(ByVal Column As String)
            If m_OrderBy.Length > 0 Then m_OrderBy &= ", "
            m_OrderBy &= Column
        End Sub

        ''' <summary>
        ''' Column qualified with the alias (t.Col) or the table ([T].Col); input that is
        ''' already qualified or an expression is returned unchanged.
        ''' </summary>
        Public Function GetQualifiedColumn(ByVal Column As String) As String
            If Not IsPlainColumn(Column) Then Return Column
            If m_TableAlias.Length > 0 Then Return m_TableAlias & "." & Column
            Return QuotedTable & "." & Column
        End Function

        Public Function GetAliasedColumn(ByVal Column As String) As String
            Return GetQualifiedColumn(Column)
        End Function

        ''' <summary>
        ''' SELECT [DISTINCT] cols FROM [Table] alias joins WHERE ... ORDER BY ...; "" without
        ''' a table.
        ''' </summary>
        Public Function GetSelectQuery() As String
            If m_Table.Length = 0 Then Return String.Empty
            Dim sb As New StringBuilder("SELECT ")
            If m_Distinct Then sb.Append("DISTINCT ")
            Dim cols As New List(Of String)
            ' Only an object's own (property) columns are qualified; a bare column a query adds,
            ' such as a joined table's MajorCategoryName, stands as written.
            Dim mapped As New HashSet(Of String)(m_Schema.Rows.Cast(Of DataRow)().Where(Function(r) PropertyName(r).Length > 0).Select(Function(r) Unbracket(ColumnText(r))), StringComparer.OrdinalIgnoreCase)
            For Each pair As KeyValuePair(Of String, String) In SelectedColumns()
                cols.Add(If(IsPlainColumn(pair.Value) AndAlso mapped.Contains(Unbracket(pair.Value)), Qualify(pair.Value) & " AS [" & pair.Key & "]", pair.Value))
            Next
            If cols.Count = 0 Then cols.Add("*")
            sb.Append(String.Join(", ", cols))
            sb.Append(" FROM ").Append(QuotedTable)
            If m_TableAlias.Length > 0 Then sb.Append(" ").Append(m_TableAlias)
            If m_SelectJoin.Length > 0 Then sb.Append(" ").Append(m_SelectJoin.Trim())
            If m_Joins.Length > 0 Then sb.Append(" ").Append(m_Joins.Trim())
            If m_Where.Count > 0 Then sb.Append(" WHERE ").Append(WhereClause)
            If m_OrderBy.Length > 0 Then sb.Append(" ORDER BY ").Append(m_OrderBy)
            Return sb.ToString()
        End Function

        ''' <summary>
        ''' Copies the selected columns of the row into the mapped properties of the object.
        ''' </summary>
        Public Sub Fill(ByVal Target As DataObject, ByVal Row As DataRow)
            Target.Fill(Row, Me)
        End Sub

#End Region

#Region " Schema rules "

        Friend Shared Function IsPlainColumn(ByVal Column As String) As Boolean
            Return PlainColumn.IsMatch(Column)
        End Function

        Friend Shared Function Unbracket(ByVal Column As String) As String
            Return Column.Trim("["c, "]"c)
        End Function

        Private Function Qualify(ByVal Column As String) As String
            Dim c As String = "[" & Unbracket(Column) & "]"
            If m_TableAlias.Length > 0 Then Return m_TableAlias & "." & c
            Return QuotedTable & "." & c
        End Function

        ''' <summary>
        ''' The name a column has in the result: the alias of an expression, else the column.
        ''' </summary>
        Friend Shared Function OutputName(ByVal Column As String) As String
            If IsPlainColumn(Column) Then Return Unbracket(Column)
            Dim m As Match = AliasPattern.Match(Column)
            If m.Success AndAlso Not Column.TrimEnd().EndsWith(")") Then
                For g As Integer = 1 To 3
                    If m.Groups(g).Success Then Return m.Groups(g).Value
                Next
            End If
            Dim i As Integer = Column.LastIndexOf("."c)
            Return Unbracket(Column.Substring(i + 1).Trim())
        End Function

        Friend Shared Function Flags(ByVal Row As DataRow) As ColumnFlags
            If Row.IsNull("Flags") Then Return ColumnFlags.Normal
            Return CType(Row("Flags"), ColumnFlags)
        End Function

        Friend Shared Function PropertyName(ByVal Row As DataRow) As String
            If Row.IsNull("Property") Then Return String.Empty
            Return CStr(Row("Property"))
        End Function

        Friend Shared Function ColumnText(ByVal Row As DataRow) As String
            Return CStr(Row("Column")).Trim()
        End Function

        ''' <summary>
        ''' A row is read on load when it has the Select bit, has no property or maps the ID; an
        ''' expression is always read.
        ''' </summary>
        Friend Shared Function IsSelected(ByVal Row As DataRow) As Boolean
            If Not IsPlainColumn(ColumnText(Row)) Then Return True
            If PropertyName(Row).Length = 0 OrElse String.Equals(PropertyName(Row), "ID", StringComparison.OrdinalIgnoreCase) Then Return True
            Return (Flags(Row) And ColumnFlags.Select) = ColumnFlags.Select
        End Function

        ''' <summary>
        ''' Result names in order with the column text that gives each; an expression wins over
        ''' a plain column of the same name.
        ''' </summary>
        Private Function SelectedColumns() As Dictionary(Of String, String)
            Dim d As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            For Each r As DataRow In m_Schema.Rows
                If Not IsSelected(r) Then Continue For
                Dim col As String = ColumnText(r)
                Dim name As String = OutputName(col)
                If Not d.ContainsKey(name) Then
                    d.Add(name, col)
                ElseIf IsPlainColumn(d(name)) AndAlso Not IsPlainColumn(col) Then
                    d(name) = col
                End If
            Next
            Return d
        End Function

        ''' <summary>
        ''' Pairs of (property, result column) that Fill copies: selected rows with a property,
        ''' less plain columns shadowed by an expression of the same name.
        ''' </summary>
        Friend Function ReadMap() As List(Of KeyValuePair(Of String, String))
            Dim d As Dictionary(Of String, String) = SelectedColumns()
            Dim map As New List(Of KeyValuePair(Of String, String))
            For Each r As DataRow In m_Schema.Rows
                Dim prop As String = PropertyName(r)
                If prop.Length = 0 OrElse Not IsSelected(r) Then Continue For
                Dim col As String = ColumnText(r)
                Dim name As String = OutputName(col)
                If IsPlainColumn(col) AndAlso Not IsPlainColumn(d(name)) Then Continue For
                map.Add(New KeyValuePair(Of String, String)(prop, name))
            Next
            Return map
        End Function

#End Region

    End Class

End Namespace
