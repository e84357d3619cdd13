' Groups the per-menu taxes for one tax tier so they can be saved or deleted together. It has no
' table mapping of its own. Save pushes the tier and menu IDs into every MenuTax and saves each
' one, while Delete issues a direct SQL delete for the tier and menu pair. Taxes starts empty and
' is filled only by callers or by copying, never by a load.
Imports TorreTo.Data
Imports System.Text
Imports System.Data.SqlClient
Imports System.ComponentModel

''' <summary>
''' Base object that contains settings for a given Tax Tier that are
''' applied and embedded into Menu content for a specific tax tier's
''' printing.
''' </summary>
Public Class TaxTierMenu
    Inherits DataObject

#Region "Public Properties"
    ''' <summary>
    ''' Declared Friend, so only code in this assembly can read or set the tier. Save copies it into
    ''' every tax.
    ''' </summary>
    <Browsable(True), DataObjectListParentId()> _
    <Description("ID of the Tax Tier that this setting applies to"), Category("Default")> _
    Friend Property TaxTierID As Guid
        Get
            Return m_TaxTierID
        End Get
        Set(ByVal value As Guid)
            m_TaxTierID = value
        End Set
    End Property
    Private m_TaxTierID As Guid = Guid.Empty

    <Browsable(True), Description("ID of the Menu"), Category("Default")> _
    Friend Property MenuID As Guid
        Get
            Return m_MenuID
        End Get
        Set(ByVal value As Guid)
            m_MenuID = value
        End Set
    End Property
    Private m_MenuID As Guid = Guid.Empty

    ''' <summary>
    ''' This getter only creates an empty dictionary and never queries the database, unlike the
    ''' major-category class.
    ''' </summary>
    Public ReadOnly Property Taxes As DataObjectDictionary(Of Integer, MenuTax)
        Get
            If m_Taxes Is Nothing Then m_Taxes = New DataObjectDictionary(Of Integer, MenuTax)()
            Return m_Taxes
        End Get
    End Property
    Private m_Taxes As DataObjectDictionary(Of Integer, MenuTax) = Nothing
#End Region

#Region "Constructors"
    Public Sub New()
        ' Nothing needed here, just runs base object constructors
    End Sub

    Public Sub New(ByVal MyTaxTierID As Guid, ByVal MyMenuID As Guid)
        Me.TaxTierID = MyTaxTierID
        Me.MenuID = MyMenuID
    End Sub

    Public Sub New(ByVal SourceMenu As TaxTierMenu)
        Me.Copy(SourceMenu, True)
    End Sub
#End Region

#Region "Copy Methods"
    ''' <summary>
    ''' Only MenuID is assigned here. TaxTierID is not, so a copy keeps its own tier ID.
    ''' </summary>
    Public Sub Copy(ByVal SourceMenu As TaxTierMenu, Optional ByVal CopyAll As Boolean = True)
        MyBase.Copy(CType(SourceMenu, DataObject), CopyAll)

        If SourceMenu IsNot Nothing AndAlso TypeOf (SourceMenu) Is TaxTierMenu Then
            With SourceMenu
                Me.MenuID = .MenuID

                If CopyAll Then
                    CopyAssociatedObjects(SourceMenu)
                End If
            End With
        End If
    End Sub

    Public Sub CopyAssociatedObjects(ByVal SourceMenu As TaxTierMenu)
        If SourceMenu IsNot Nothing Then
            CopyTaxes(SourceMenu)
        End If
    End Sub

    ''' <summary>
    ''' Does not clear first, so the source's taxes are added to any already present, each keyed by
    ''' its Number.
    ''' </summary>
    Public Sub CopyTaxes(ByVal SourceMenu As TaxTierMenu)
        If SourceMenu IsNot Nothing Then
            For Each tax In SourceMenu.Taxes.Keys
                Me.Taxes.Add(SourceMenu.Taxes(tax).Number, New MenuTax(SourceMenu.Taxes(tax)))
            Next
        End If
    End Sub
#End Region

#Region "Database Interaction Implementation"
    ''' <summary>
    ''' Asserts in debug builds. The function result is never assigned, so it returns False.
    ''' </summary>
    Public Overrides Function Load(Optional ByVal LoadAll As Boolean = False) As Boolean
        System.Diagnostics.Debug.Assert(False, "TaxTierMenu is not currently an object that can be loaded directly")
    End Function

    ''' <summary>
    ''' Stamps each tax with this object's IDs before saving it. Because the Save call comes before
    ''' AndAlso, every tax is still saved after an earlier failure. The result is True only if all
    ''' saves succeed, and True for an empty collection.
    ''' </summary>
    Public Overrides Function Save(Optional ByVal SaveAll As Boolean = True) As Boolean
        Dim result As Boolean = True
        For Each tax In Me.Taxes.Keys
            Me.Taxes(tax).TaxTierID = Me.TaxTierID
            Me.Taxes(tax).MenuID = Me.MenuID
            result = Me.Taxes(tax).Save(True) AndAlso result
        Next
        Return result
    End Function

    Public Overrides Function Delete(Optional ByVal DeleteAll As Boolean = True) As Boolean
        ' The delete removes every tax row for this menu and tier, not just those in the
        ' collection.
        Dim querylist As List(Of String) = New List(Of String)
        Dim params As List(Of SqlParameter) = New List(Of SqlParameter)
        Dim sql As StringBuilder = New StringBuilder()

        querylist.Add("DELETE FROM [MELVAVEL.TaxTiers.Menu.Taxes] WHERE MenuId = @MenuID AND TaxTierId = @TaxTierID")
        params.Add(New SqlParameter("@MenuID", Me.MenuID))
        params.Add(New SqlParameter("@TaxTierID", Me.TaxTierID))
        ' The single statement runs inside a transaction, with both parameters bound by name.
        Me.Connection.ExecuteTransaction(querylist, params.ToArray)

        ' Dropping the collection makes the next Taxes read start from an empty dictionary. The
        ' function result is never assigned, so it returns False.
        m_Taxes = Nothing
    End Function
#End Region

#Region "Base Object Overrides"
    Public Overrides Function DumpObject(Optional ByVal Indent As Integer = 0) As String
        Dim sb As StringBuilder = New StringBuilder()
        Dim strIndent As String = String.Empty

        If Indent > 0 Then
            strIndent = strIndent.PadLeft(Indent)
        End If

        sb.AppendLine(strIndent & "Tax Tier ID: " & Me.TaxTierID.ToString())
        sb.AppendLine(strIndent & "Menu ID: " & Me.MenuID.ToString())
        sb.Append(Me.Taxes.Dump("Taxes:", Indent + 4))

        Return sb.ToString()
    End Function
#End Region
End Class
