Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Reflection
Imports System.Text

Namespace Data

    ''' <summary>
    ''' Base of the table classes. Each class describes its table in BaseQueryBuilder; Load,
    ''' Save and Delete build their SQL from it and run it on Security.Connection.
    ''' </summary>
    Public Class DataObject
        Implements IDisposable, ICloneableObject

        Private Shared ReadOnly AuditColumns As New HashSet(Of String)(New String() {"CreatedDate", "CreatedBy", "ModifiedDate", "ModifiedBy"}, StringComparer.OrdinalIgnoreCase)
        Private Shared ReadOnly Properties As New Dictionary(Of String, PropertyInfo)
        Private Shared m_RootBuilder As QueryBuilder

        Private m_QueryBuilder As QueryBuilder
        Private m_IsLoaded As Boolean

        Public Sub New()
        End Sub

#Region " Properties "

        Public ReadOnly Property Connection() As Connectivity.Connection
            Get
                Return Authentication.Security.Connection
            End Get
        End Property

        ''' <summary>
        ''' This object's own copy of BaseQueryBuilder, made on first use.
        ''' </summary>
        Public ReadOnly Property QueryBuilder() As QueryBuilder
            Get
                If m_QueryBuilder Is Nothing Then m_QueryBuilder = New QueryBuilder(BaseQueryBuilder)
                Return m_QueryBuilder
            End Get
        End Property

        Protected Overridable ReadOnly Property BaseQueryBuilder() As QueryBuilder
            Get
                If m_RootBuilder Is Nothing Then m_RootBuilder = New QueryBuilder()
                Return m_RootBuilder
            End Get
        End Property

        Public ReadOnly Property IsLoaded() As Boolean
            Get
                Return m_IsLoaded
            End Get
        End Property

        ''' <summary>
        ''' True until the object was loaded or saved.
        ''' </summary>
        Protected Overridable ReadOnly Property IsNew() As Boolean
            Get
                Return Not m_IsLoaded
            End Get
        End Property

#End Region

#Region " Load "

        Public Overridable Function Load(Optional ByVal LoadAll As Boolean = False) As Boolean
            Dim qb As New QueryBuilder(BaseQueryBuilder)
            Dim parameters As New List(Of DbParameter)
            For Each r As DataRow In KeyRows(qb)
                Dim col As String = QueryBuilder.Unbracket(QueryBuilder.ColumnText(r))
                qb.AppendWhere(qb.GetQualifiedColumn(col) & " = @" & col)
                parameters.Add(New SqlParameter("@" & col, ParameterValue(GetValue(QueryBuilder.PropertyName(r)), True)))
            Next
            If parameters.Count = 0 Then Return False
            Using dt As DataTable = Connection.ExecuteDataTable(qb.GetSelectQuery(), parameters.ToArray())
                If dt.Rows.Count = 0 Then Return False
                Fill(dt.Rows(0), qb)
            End Using
            If LoadAll Then LoadAssociatedObjects()
            Return True
        End Function

        Public Overridable Sub LoadAssociatedObjects()
        End Sub

        ''' <summary>
        ''' Copies the mapped columns of the row into the properties and marks the object loaded.
        ''' An object whose own builder was never made reads through the class's one, uncopied.
        ''' </summary>
        Public Sub Fill(ByVal Row As DataRow)
            Fill(Row, If(m_QueryBuilder, BaseQueryBuilder))
        End Sub

        Friend Sub Fill(ByVal Row As DataRow, ByVal Builder As QueryBuilder)
            Dim columns As DataColumnCollection = Row.Table.Columns
            For Each pair As KeyValuePair(Of String, String) In Builder.ReadMap()
                If Not columns.Contains(pair.Value) Then Continue For
                Dim p As PropertyInfo = FindProperty(pair.Key)
                If p Is Nothing OrElse Not p.CanWrite Then Continue For
                p.SetValue(Me, ConvertValue(Row(pair.Value), p.PropertyType), Nothing)
            Next
            m_IsLoaded = True
        End Sub

#End Region

#Region " Save "

        ''' <summary>
        ''' Writes this object in one transaction, then (SaveAll) its associated objects.
        ''' </summary>
        Public Overridable Function Save(Optional ByVal SaveAll As Boolean = True) As Boolean
            Dim qi As QueryInfo = GetSaveQueryInfo()
            If Not Connection.ExecuteTransaction(qi.Queries, qi.Parameters.ToArray()) Then Return False
            m_IsLoaded = True
            If SaveAll Then SaveAssociatedObjects()
            Return True
        End Function

        Public Overridable Sub SaveAssociatedObjects()
        End Sub

        ''' <summary>
        ''' INSERT for a new object (a unique object gets its new ID here); otherwise UPDATE by
        ''' key, followed by the INSERT when no row was there. Parameters are @Column + suffix.
        ''' </summary>
        Public Overridable Function GetSaveQueryInfo(Optional ByVal ParameterSuffix As String = "") As QueryInfo
            Dim qi As New QueryInfo
            Dim qb As QueryBuilder = BaseQueryBuilder
            If qb.Table.Length = 0 Then Return qi
            Dim isNewRow As Boolean = IsNew
            If isNewRow AndAlso TypeOf Me Is UniqueObject AndAlso DirectCast(Me, UniqueObject).ID = Guid.Empty Then
                DirectCast(Me, UniqueObject).ID = Guid.NewGuid()
            End If

            Dim keys As List(Of DataRow) = KeyRows(qb)
            Dim inserted As New List(Of String), updated As New List(Of String)
            Dim done As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            For Each r As DataRow In qb.Schema.Rows
                Dim text As String = QueryBuilder.ColumnText(r)
                Dim prop As String = QueryBuilder.PropertyName(r)
                If prop.Length = 0 OrElse Not QueryBuilder.IsPlainColumn(text) Then Continue For
                Dim col As String = QueryBuilder.Unbracket(text)
                Dim isKey As Boolean = keys.Contains(r)
                Dim flags As ColumnFlags = QueryBuilder.Flags(r)
                Dim audit As Boolean = AuditColumns.Contains(col)
                Dim written As Boolean = isKey OrElse (flags And ColumnFlags.Write) = ColumnFlags.Write OrElse _
                    ((flags And ColumnFlags.Key) = ColumnFlags.Key AndAlso Not audit)
                If Not written OrElse done.Contains(col) Then Continue For
                Dim p As PropertyInfo = FindProperty(prop)
                If p Is Nothing OrElse Not p.CanRead Then Continue For
                done.Add(col)
                inserted.Add(col)
                ' The created stamps are written with the row only.
                If Not isKey AndAlso Not (audit AndAlso col.StartsWith("Created", StringComparison.OrdinalIgnoreCase)) Then updated.Add(col)
                qi.Parameters.Add(New SqlParameter("@" & col & ParameterSuffix, ParameterValue(p.GetValue(Me, Nothing), isKey)))
            Next
            Dim insert As String = "INSERT INTO " & qb.QuotedTable & " (" & String.Join(", ", inserted.Select(Function(c) "[" & c & "]")) & _
                ") VALUES (" & String.Join(", ", inserted.Select(Function(c) "@" & c & ParameterSuffix)) & ")"
            If isNewRow OrElse keys.Count = 0 Then
                qi.Queries.Add(insert)
            Else
                If updated.Count = 0 Then updated.Add(QueryBuilder.Unbracket(QueryBuilder.ColumnText(keys(0))))
                qi.Queries.Add("UPDATE " & qb.QuotedTable & " SET " & String.Join(", ", updated.Select(Function(c) "[" & c & "]=@" & c & ParameterSuffix)) & _
                    " WHERE " & KeyCondition(keys, ParameterSuffix) & " IF @@ROWCOUNT=0 " & insert)
            End If
            Return qi
        End Function

#End Region

#Region " Delete "

        ''' <summary>
        ''' Deletes the associated objects (DeleteAll), then this row, then calls OnDeleted.
        ''' </summary>
        Public Overridable Function Delete(Optional ByVal DeleteAll As Boolean = True) As Boolean
            If DeleteAll Then DeleteAssociatedObjects()
            Dim qi As QueryInfo = GetDeleteQueryInfo()
            If qi.Queries.Count > 0 AndAlso Not Connection.ExecuteTransaction(qi.Queries, qi.Parameters.ToArray()) Then Return False
            OnDeleted()
            Return True
        End Function

        Public Overridable Sub DeleteAssociatedObjects()
        End Sub

        Public Overridable Sub OnDeleted()
        End Sub

        ''' <summary>
        ''' DELETE FROM [Table] WHERE Key = @Key + suffix, with its parameters.
        ''' </summary>
        Public Overridable Function GetDeleteQueryInfo(Optional ByVal ParameterSuffix As String = "") As QueryInfo
            Dim qi As New QueryInfo
            Dim qb As QueryBuilder = BaseQueryBuilder
            Dim keys As List(Of DataRow) = KeyRows(qb)
            If qb.Table.Length = 0 OrElse keys.Count = 0 Then Return qi
            qi.Queries.Add("DELETE FROM " & qb.QuotedTable & " WHERE " & KeyCondition(keys, ParameterSuffix))
            For Each r As DataRow In keys
                Dim col As String = QueryBuilder.Unbracket(QueryBuilder.ColumnText(r))
                qi.Parameters.Add(New SqlParameter("@" & col & ParameterSuffix, ParameterValue(GetValue(QueryBuilder.PropertyName(r)), True)))
            Next
            Return qi
        End Function

#End Region

#Region " Helpers for the table classes "

        ''' <summary>
        ''' Adds a schema row for each property of this class marked DataFieldBinding.
        ''' </summary>
        Protected Sub BindAttributes(ByVal Builder As QueryBuilder)
            For Each p As PropertyInfo In Me.GetType().GetProperties(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                For Each a As DataFieldBindingAttribute In p.GetCustomAttributes(GetType(DataFieldBindingAttribute), True)
                    If Builder.Schema.Select("Column = '" & a.ColumnName.Replace("'", "''") & "' AND Property = '" & p.Name & "'").Length = 0 Then
                        Builder.Schema.Rows.Add(a.ColumnName, p.Name, ColumnFlags.Normal)
                    End If
                Next
            Next
        End Sub

        ''' <summary>
        ''' The table classes copy their own fields; the base keeps nothing to copy.
        ''' </summary>
        Protected Sub Copy(ByVal SourceObject As DataObject, Optional ByVal CopyAll As Boolean = True)
        End Sub

        Public Overridable Function DumpObject(Optional ByVal Indent As Integer = 0) As String
            Return New String(" "c, Math.Max(Indent, 0)) & Me.GetType().Name & Environment.NewLine
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

#End Region

#Region " Mapping "

        ''' <summary>
        ''' Rows that find this object's row: for a unique object the row mapped to ID, else
        ''' (or when it maps no ID) the rows with the Key bit, the audit columns left out.
        ''' </summary>
        Private Function KeyRows(ByVal qb As QueryBuilder) As List(Of DataRow)
            Dim keys As New List(Of DataRow)
            For Each r As DataRow In qb.Schema.Rows
                If TypeOf Me Is UniqueObject AndAlso QueryBuilder.IsPlainColumn(QueryBuilder.ColumnText(r)) AndAlso _
                    String.Equals(QueryBuilder.PropertyName(r), "ID", StringComparison.OrdinalIgnoreCase) Then
                    keys.Add(r)
                    Return keys
                End If
            Next
            For Each r As DataRow In qb.Schema.Rows
                Dim text As String = QueryBuilder.ColumnText(r)
                If Not QueryBuilder.IsPlainColumn(text) Then Continue For
                Dim prop As String = QueryBuilder.PropertyName(r)
                If prop.Length > 0 AndAlso (QueryBuilder.Flags(r) And ColumnFlags.Key) = ColumnFlags.Key AndAlso _
                    Not AuditColumns.Contains(QueryBuilder.Unbracket(text)) AndAlso _
                    Not keys.Exists(Function(k) String.Equals(QueryBuilder.ColumnText(k), text, StringComparison.OrdinalIgnoreCase)) Then
                    keys.Add(r)
                End If
            Next
            Return keys
        End Function

        Private Shared Function KeyCondition(ByVal Keys As List(Of DataRow), ByVal Suffix As String) As String
            Return String.Join(" AND ", Keys.Select(Function(r) "[" & QueryBuilder.Unbracket(QueryBuilder.ColumnText(r)) & "]=@" & _
                QueryBuilder.Unbracket(QueryBuilder.ColumnText(r)) & Suffix))
        End Function

        Private Function GetValue(ByVal PropertyName As String) As Object
            Dim p As PropertyInfo = FindProperty(PropertyName)
            If p Is Nothing Then Return Nothing
            Return p.GetValue(Me, Nothing)
        End Function

        ''' <summary>
        ''' The property of this name (any case, public or not) without index parameters.
        ''' </summary>
        Private Function FindProperty(ByVal Name As String) As PropertyInfo
            Dim key As String = Me.GetType().FullName & "|" & Name.ToLowerInvariant()
            SyncLock Properties
                Dim found As PropertyInfo = Nothing
                If Properties.TryGetValue(key, found) Then Return found
                Dim t As Type = Me.GetType()
                Do While t IsNot Nothing AndAlso found Is Nothing
                    For Each p As PropertyInfo In t.GetProperties(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly)
                        If String.Equals(p.Name, Name, StringComparison.OrdinalIgnoreCase) AndAlso p.GetIndexParameters().Length = 0 Then
                            found = p
                            Exit For
                        End If
                    Next
                    t = t.BaseType
                Loop
                Properties(key) = found
                Return found
            End SyncLock
        End Function

        ''' <summary>
        ''' Value for a parameter: enums as numbers; an empty Guid or date is NULL except in a key.
        ''' </summary>
        Private Shared Function ParameterValue(ByVal Value As Object, ByVal IsKey As Boolean) As Object
            If Value Is Nothing Then Return DBNull.Value
            If TypeOf Value Is [Enum] Then Return Convert.ToInt32(Value)
            If Not IsKey AndAlso TypeOf Value Is Guid AndAlso CType(Value, Guid) = Guid.Empty Then Return DBNull.Value
            If TypeOf Value Is Date AndAlso CDate(Value) = Date.MinValue Then Return DBNull.Value
            Return Value
        End Function

        Private Shared Function ConvertValue(ByVal Value As Object, ByVal Target As Type) As Object
            Dim t As Type = If(Nullable.GetUnderlyingType(Target), Target)
            If Value Is Nothing OrElse Value Is DBNull.Value Then
                If Target Is GetType(String) Then Return String.Empty
                If Target.IsValueType AndAlso Nullable.GetUnderlyingType(Target) Is Nothing Then Return Activator.CreateInstance(Target)
                Return Nothing
            End If
            If t.IsInstanceOfType(Value) Then Return Value
            If t.IsEnum Then Return [Enum].ToObject(t, Convert.ToInt64(Value))
            If t Is GetType(Guid) Then Return New Guid(Value.ToString())
            If t Is GetType(Object) Then Return Value
            Return Convert.ChangeType(Value, t, Globalization.CultureInfo.InvariantCulture)
        End Function

#End Region

    End Class

    ''' <summary>
    ''' A data object with a Guid ID; Guid.Empty means not saved yet.
    ''' </summary>
    Public Class UniqueObject
        Inherits DataObject

        Protected m_ID As Guid = Guid.Empty

        Public Sub New()
        End Sub

        Public Sub New(ByVal ID As Guid)
            m_ID = ID
        End Sub

        Public Property ID() As Guid
            Get
                Return m_ID
            End Get
            Set(ByVal value As Guid)
                m_ID = value
            End Set
        End Property

        Protected Overrides ReadOnly Property IsNew() As Boolean
            Get
                Return m_ID = Guid.Empty
            End Get
        End Property

        ''' <summary>
        ''' A saved object equals any instance of its class with its ID, so lists, dictionaries and
        ''' combo boxes find it again after a reload; an unsaved one equals only itself.
        ''' </summary>
        Public Overrides Function Equals(ByVal obj As Object) As Boolean
            Dim other As UniqueObject = TryCast(obj, UniqueObject)
            Return other Is Me OrElse (other IsNot Nothing AndAlso other.GetType() Is Me.GetType() AndAlso m_ID <> Guid.Empty AndAlso other.m_ID = m_ID)
        End Function

        ''' <summary>By class only: an object gets its ID when first saved, maybe while a dictionary holds it.</summary>
        Public Overrides Function GetHashCode() As Integer
            Return Me.GetType().GetHashCode()
        End Function

    End Class

    ''' <summary>
    ''' A unique object with a name.
    ''' </summary>
    Public Class NamedObject
        Inherits UniqueObject

        Private m_Name As String = String.Empty

        Public Sub New()
        End Sub

        Public Sub New(ByVal ID As Guid)
            MyBase.New(ID)
        End Sub

        Public Sub New(ByVal Name As String)
            m_Name = Name
        End Sub

        Public Property Name() As String
            Get
                Return m_Name
            End Get
            Set(ByVal value As String)
                m_Name = If(value, String.Empty)
            End Set
        End Property

        ''' <summary>
        ''' Copies the name, prefixed "Copy of " unless SuppressCopyOf; the ID is not copied.
        ''' </summary>
        Protected Overloads Sub Copy(ByVal SourceObject As NamedObject, Optional ByVal CopyAll As Boolean = True, Optional ByVal SuppressCopyOf As Boolean = False)
            MyBase.Copy(SourceObject, CopyAll)
            If SourceObject Is Nothing Then Return
            Name = If(SuppressCopyOf, SourceObject.Name, "Copy of " & SourceObject.Name)
        End Sub

        Public Overrides Function ToString() As String
            Return Name
        End Function

    End Class

End Namespace
