' Holds one row of the MELVAVEL.Buttons.Modifiers.Buttons link table, which ties a button and a
' button modifier to a modifier group and one of that group's buttons. It also carries flags that
' decide how the row is saved. UpdateButtonModifierButton turns a list of these objects into a
' batch of INSERT and DELETE statements that share the button, modifier and group IDs passed in.
' For new entries it looks up the group-button ID through GetModifierGroupButtonId.
' GetButtonUsedByModifierGroup is a separate read path that runs a stored procedure over its own
' SqlConnection and returns the raw DataSet. The save method works only from its arguments, never
' from the fields of the object it is called on.
Imports TorreTo.Data
Imports TorreTo.Data.Connectivity
Imports System.Data.SqlClient
Imports System.ComponentModel

Public Class ButtonModifierButton
    Inherits UniqueObject



#Region "Constructors"
    Public Sub New()
        MyBase.New()
    End Sub
    Public Sub New(ByVal ObjectID As System.Guid)
        MyBase.new(ObjectID)
    End Sub
    Public Sub New(ByVal row As System.Data.DataRow)
        MyBase.New()
        Fill(row)
    End Sub
    ''' <summary>
    ''' Sets only the button and modifier IDs. Every other field keeps its default.
    ''' </summary>
    Public Sub New(ByVal bId As System.Guid, ByVal bmId As System.Guid)
        MyBase.new()
        m_ButtonId = bId
        m_ButtonModifierId = bmId
    End Sub
    ''' <summary>
    ''' This is the only constructor that sets ButtonName, which has no setter, so every other
    ''' instance keeps an empty name. The No argument is stored as UniqueNo.
    ''' </summary>
    Public Sub New(ByVal bName As String, ByVal bId As System.Guid, ByVal mgbId As System.Guid, ByVal mgbbid As System.Guid, ByVal bmId As System.Guid, ByVal flgActive As Boolean, ByVal flgNew As Boolean, ByVal No As Integer, ByVal flgOriginal As Boolean)
        MyBase.new()
        m_ButtonName = bName
        m_ButtonId = bId
        m_ModifierGroupButtonId = mgbId
        m_mgbButtonId = mgbbid
        m_ButtonModifierId = bmId
        m_IsActive = flgActive
        m_IsNew = flgNew
        m_UniqueNo = No
        m_FlagOriginal = flgOriginal
    End Sub
    ''' <summary>
    ''' ModifierCount is converted with CInt, so non-numeric text throws InvalidCastException.
    ''' Fractional text is rounded to even, so "2.5" gives 2.
    ''' </summary>
    Public Sub New(ByVal ModifierCount As String, ByVal ModGroupId As System.Guid)
        MyBase.new()
        m_UniqueNo = CInt(ModifierCount)
        m_ModifierGroupId = ModGroupId
    End Sub
#End Region

#Region "Public Members"

    Private m_ButtonId As System.Guid = System.Guid.Empty
    Public Property ButtonId() As System.Guid
        Get
            Return m_ButtonId
        End Get
        Set(ByVal value As System.Guid)
            m_ButtonId = value
        End Set
    End Property
    Private m_ButtonName As String = ""
    Public ReadOnly Property ButtonName() As String
        Get
            Return m_ButtonName
        End Get
    End Property
    Private m_ModifierGroupId As New System.Guid
    Public Property ModifierGroupId() As System.Guid
        Get
            Return m_ModifierGroupId
        End Get
        Set(ByVal Value As System.Guid)
            m_ModifierGroupId = Value
        End Set
    End Property
    Private m_ButtonModifierId As System.Guid = System.Guid.Empty
    Public Property ButtonModifierId() As System.Guid
        Get
            Return m_ButtonModifierId
        End Get
        Set(ByVal value As System.Guid)
            m_ButtonModifierId = value
        End Set
    End Property
    Private m_ModifierGroupButtonId As System.Guid = System.Guid.Empty
    Public Property ModifierGroupButtonId() As System.Guid
        Get
            Return m_ModifierGroupButtonId
        End Get
        Set(ByVal value As System.Guid)
            m_ModifierGroupButtonId = value
        End Set
    End Property
    ''' <summary>
    ''' Holds a button ID within the modifier group. For new entries it is combined with the group
    ''' ID to look up ModifierGroupButtonId, and it is not written itself.
    ''' </summary>
    Private m_mgbButtonId As System.Guid = System.Guid.Empty
    Public Property mgbButtonId() As System.Guid
        Get
            Return m_mgbButtonId
        End Get
        Set(ByVal value As System.Guid)
            m_mgbButtonId = value
        End Set
    End Property
    Private m_IsActive As Boolean = False
    Public Property IsActive() As Boolean
        Get
            Return m_IsActive
        End Get
        Set(ByVal value As Boolean)
            m_IsActive = value
        End Set
    End Property
    ''' <summary>
    ''' Together with IsActive, this flag decides which statement an item produces in
    ''' UpdateButtonModifierButton.
    ''' </summary>
    Private m_IsNew As Boolean = False
    Public Property IsAddNew() As Boolean
        Get
            Return m_IsNew
        End Get
        Set(ByVal value As Boolean)
            m_IsNew = value
        End Set
    End Property
    Private m_UniqueNo As Integer = 0
    Public Property UniqueNo() As Integer
        Get
            Return m_UniqueNo
        End Get
        Set(ByVal value As Integer)
            m_UniqueNo = value
        End Set
    End Property
    Private m_FlagOriginal As Boolean = False
    Public Property FlagOriginal() As Boolean
        Get
            Return m_FlagOriginal
        End Get
        Set(ByVal value As Boolean)
            m_FlagOriginal = value
        End Set
    End Property
    Public Sub UpdateButtonModifierButton(ByVal lst As List(Of ButtonModifierButton), ByVal pModifierGroupId As Guid, ByVal pButtonId As Guid, ByVal pButtonModifierId As Guid)
        Dim lSaveSQL As New List(Of String)
        Dim lParameters As New List(Of SqlClient.SqlParameter)
        lParameters.Add(New SqlClient.SqlParameter("@ModifierGroupId", pModifierGroupId))
        lParameters.Add(New SqlClient.SqlParameter("@ButtonId", pButtonId))
        lParameters.Add(New SqlClient.SqlParameter("@ButtonModifierId", pButtonModifierId))

        Dim i As Integer = 0
        For Each lButtonModifierButton As ButtonModifierButton In lst
            i = i + 1
            If lButtonModifierButton.IsActive = True Then
                ' New entries take their group-button ID from the lookup. When no matching row
                ' exists, Guid.Empty is what gets inserted.
                If lButtonModifierButton.IsAddNew = True Then
                    lSaveSQL.Add("INSERT INTO [MELVAVEL.Buttons.Modifiers.Buttons] (ButtonId, ButtonModifierId, ModifierGroupId, ModifierGroupButtonId)  " & _
                                 "VALUES (@ButtonId, @ButtonModifierId, @ModifierGroupId, @ModifierGroupButtonId" & CStr(i) & ")")
                    lParameters.Add(New SqlClient.SqlParameter("@ModifierGroupButtonId" & CStr(i), GetModifierGroupButtonId(lButtonModifierButton.mgbButtonId, pModifierGroupId)))
                Else
                    lSaveSQL.Add("INSERT INTO [MELVAVEL.Buttons.Modifiers.Buttons] (ButtonId, ButtonModifierId, ModifierGroupId, ModifierGroupButtonId)  " & _
                                 "VALUES (@ButtonId, @ButtonModifierId, @ModifierGroupId, @ModifierGroupButtonId" & CStr(i) & ")")
                    lParameters.Add(New SqlClient.SqlParameter("@ModifierGroupButtonId" & CStr(i), lButtonModifierButton.ModifierGroupButtonId))
                End If
            Else
                ' Inactive items delete only the row that matches all four IDs and never add a
                ' row.
                lSaveSQL.Add("DELETE FROM [MELVAVEL.Buttons.Modifiers.Buttons] Where ModifierGroupId = @ModifierGroupId and ButtonId = @ButtonId and ButtonModifierId = @ButtonModifierId " & _
                            " And ModifierGroupButtonId = @ModifierGroupButtonId" & CStr(i))
                lParameters.Add(New SqlClient.SqlParameter("@ModifierGroupButtonId" & CStr(i), lButtonModifierButton.ModifierGroupButtonId))
            End If

        Next
        ' All statements and all parameters go into one ExecuteTransaction call, in list order.
        Connection.ExecuteTransaction(lSaveSQL, lParameters.ToArray)
    End Sub
    ''' <summary>
    ''' Returns Guid.Empty when either ID is empty or no row matches. If several rows match, only
    ''' the first returned row's value is used.
    ''' </summary>
    Private Function GetModifierGroupButtonId(ByVal btnId As Guid, ByVal mgId As Guid) As Guid
        Dim ModifierGroupButtonID As Guid = System.Guid.Empty
        If btnId <> System.Guid.Empty And mgId <> System.Guid.Empty Then
            Dim lSQL As String = String.Empty
            Dim lParameters As New List(Of SqlParameter)

            lSQL = "Select ModifierGroupButtonId From [MELVAVEL.ModifierGroups.Buttons] Where ButtonId = @ButtonId and ModifierGroupId = @ModifierGroupId "
            lParameters.Add(New SqlClient.SqlParameter("@ButtonId", btnId))
            lParameters.Add(New SqlClient.SqlParameter("@ModifierGroupId", mgId))
            Using lTable As DataTable = Connection.ExecuteDataTable(lSQL, lParameters.ToArray)
                If lTable.Rows.Count > 0 Then
                    ModifierGroupButtonID = CType(lTable.Rows(0)("ModifierGroupButtonId"), System.Guid)
                End If
            End Using
        End If
        Return ModifierGroupButtonID
    End Function
    ''' <summary>
    ''' An empty ID returns a DataSet with no tables and opens no connection. Otherwise the
    ''' procedure's first result set is named Buttons and the second Default. Any further result
    ''' sets keep the adapter's default names, such as Table2.
    ''' </summary>
    Public Function GetButtonUsedByModifierGroup(ByVal ModifierGroupId As Guid) As DataSet
        Dim lDs As New DataSet
        If ModifierGroupId <> Guid.Empty Then
            Dim cn As New SqlConnection
            Dim cmd As New SqlCommand
            Dim da As New SqlDataAdapter
            ' The connection string and timeout come from the shared Connection, but the
            ' SqlConnection itself is created here.
            cn.ConnectionString = Connection.ConnectionString
            cmd.CommandTimeout = Connection.CommandTimeOut
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "[MELVAVEL.GetButtonUsedByModifierGroup]"
            cmd.Connection = cn
            cmd.Parameters.Add("@ModifierGroupId", SqlDbType.UniqueIdentifier).Value = ModifierGroupId
            da.SelectCommand = cmd
            ' The Finally block closes and disposes the connection, command and adapter even when
            ' Fill throws, and the exception still propagates to the caller.
            Try
                cn.Open()
                da.TableMappings.Add("Table", "Buttons")
                da.TableMappings.Add("Table1", "Default")
                da.Fill(lDs)
            Finally
                If Not cn Is Nothing Then
                    cn.Close()
                    cn.Dispose()
                    cn = Nothing
                End If
                If Not cmd Is Nothing Then
                    cmd.Dispose()
                    cmd = Nothing
                End If
                If Not da Is Nothing Then
                    da.Dispose()
                    da = Nothing
                End If
            End Try
        End If
        Return lDs
    End Function
#End Region
End Class
