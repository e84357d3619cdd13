Imports Cyvofen.MELVAVEL
Imports TorreTo.Data
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Text
Imports TorreTo.Data.Connectivity

''' <summary>
''' Maintains settings for override item tax. 
''' </summary>
Public Class ItemOverrideTax
    Inherits SettingObject

#Region "Private - Members"

    ''' <summary>
    ''' Fields backing the override. Every constructor starts them as Guid.Empty or False.
    ''' </summary>
    Private m_TaxTierID As Guid
    Private m_ItemID As Guid
    Private m_Override As Boolean
    Private m_TaxFlag As Boolean

#End Region

#Region "Private - Static"

    Private Shared m_QueryBuilder As QueryBuilder = Nothing

#End Region

#Region "Properties"

    ''' <summary>
    ''' The id of the tax tier that owns this setting
    ''' </summary>
    <DataObjectListParentIdAttribute()> _
    <Description("ID of the Tax Tier that this setting applies to")> _
    <Browsable(True)> _
    <Category("Default")> _
    Public Property TaxTierID() As Guid
        Get
            Return m_TaxTierID
        End Get
        Set(ByVal value As Guid)
            m_TaxTierID = value
        End Set
    End Property

    ''' <summary>
    ''' The id of the item which owns this override
    ''' </summary>
    <Browsable(True)> _
    <Description("ID of the item that this Tax applies to")> _
    <Category("Default")> _
    Public Property ItemID() As Guid
        Get
            Return m_ItemID
        End Get
        Set(ByVal value As Guid)
            m_ItemID = value
        End Set
    End Property

    ''' <summary>
    ''' Enables the tax override
    ''' </summary>
    <Browsable(True), _
      Category("Default"), _
      Description("Enables the tax override for an item in the tax tier")> _
    Public Property [Override]() As Boolean
        Get
            Return m_Override
        End Get
        Set(ByVal value As Boolean)
            m_Override = value
        End Set
    End Property

    ''' <summary>
    ''' Stored in the UseTaxRules column.
    ''' </summary>
    <Category("Default"), _
     Browsable(True), _
     Description("Use Tax Rules flag")> _
    Public Property TaxFlag() As Boolean
        Get
            Return m_TaxFlag
        End Get
        Set(ByVal value As Boolean)
            m_TaxFlag = value
        End Set
    End Property

#End Region

#Region "Constructors"

    ''' <summary>
    ''' Creates a new <see cref="ItemOverrideTax">ItemOverrideTax</see>
    ''' </summary>
    Sub New()

        m_TaxTierID = Guid.Empty
        m_ItemID = Guid.Empty
        m_Override = False
        m_TaxFlag = False

    End Sub

    ''' <summary>
    ''' Creates a initialized instance of the ItemOverrideTax
    ''' </summary>
    Sub New(ByVal taxTierId As Guid, ByVal itemId As Guid, ByVal taxNumber As Integer, ByVal override As Boolean, ByVal taxFlag As Boolean)

        ' Fields are reset first and then set through the properties, so the arguments always
        ' win.
        m_TaxTierID = Guid.Empty
        m_ItemID = Guid.Empty
        m_Override = False
        m_TaxFlag = False

        Me.TaxTierID = taxTierId
        Me.ItemID = itemId
        ' The tax number lives in the inherited Number property and is written to the
        ' TaxNumber column.
        Me.Number = taxNumber
        Me.Override = override
        Me.TaxFlag = taxFlag

    End Sub

    ''' <summary>
    ''' Copies all of the properites from SourceTax
    ''' </summary>
    ''' <param name="SourceTax">The <see cref="ItemOverrideTax">item override tax</see> to replicate </param>
    Sub New(ByVal SourceTax As ItemOverrideTax)

        m_TaxTierID = Guid.Empty
        m_ItemID = Guid.Empty
        m_Override = False
        m_TaxFlag = False

        Copy(SourceTax)

    End Sub

#End Region

#Region "Methods"

    Public Overloads Sub Copy(ByVal SourceTax As ItemOverrideTax, _
                              Optional ByVal CopyAll As Boolean = True)

        'Copy properties from the base property
        MyBase.Copy(SourceTax, CopyAll)

        'Copy the require properties
        If SourceTax IsNot Nothing Then

            With SourceTax

                ' Besides what the base copy handles, only ItemID, Number, Override and TaxFlag are
                ' copied at this level.
                ItemID = .ItemID
                Number = .Number
                [Override] = .Override
                TaxFlag = .TaxFlag

            End With

        End If

    End Sub

#End Region

#Region "Overridables"

    Protected Overrides ReadOnly Property BaseQueryBuilder() As QueryBuilder
        Get

            ' Built on first use and then shared by every ItemOverrideTax.
            If m_QueryBuilder Is Nothing Then
                m_QueryBuilder = CreatePrivateQueryBuilder()
            End If

            Return m_QueryBuilder

        End Get
    End Property

    Private Function CreatePrivateQueryBuilder() As QueryBuilder

        'Init the query with the table
        Dim q As New QueryBuilder(MyBase.BaseQueryBuilder)
        With q

            .Table = "MELVAVEL.TaxTier.Item.Override.Tax"

            ' The query builder keys rows on tier and item together, while Save and Delete
            ' below also match on TaxNumber.
            .Schema.Rows.Add("TaxTierId", "TaxTierID", ColumnFlags.PrimaryKey Or ColumnFlags.GuidId)
            .Schema.Rows.Add("ItemId", "ItemID", ColumnFlags.PrimaryKey Or ColumnFlags.GuidId)
            .Schema.Rows.Add("Override", "Override")
            .Schema.Rows.Add("TaxNumber", "Number")
            .Schema.Rows.Add("UseTaxRules", "TaxFlag")

        End With

        Return q

    End Function

#Region "Save, Delete, Load"

    ''' <summary>
    ''' Saves the <see cref="ItemOverrideTax">ItemOverrideTax</see> to the server.
    ''' </summary>
    ''' <param name="SaveAll">Forces the saving of all the associated objects</param>
    ''' <returns>True indicates save succeeded.  False indicates save failed.</returns>
    ''' <remarks>There no distracting set of objects to save.  So for now, this 
    ''' parameter it not used.</remarks>
    Public Overrides Function Save(Optional ByVal SaveAll As Boolean = True) As Boolean

        ' Save is an upsert in one batch. It updates the row matching tier, item and tax
        ' number, and inserts a row only when none matched.
        Dim Sql As New List(Of String)
        Dim Parms As New List(Of SqlParameter)

        ' Build the Sql string and parameters
        Parms.Add(New SqlParameter("@TaxTierID", TaxTierID))
        Parms.Add(New SqlParameter("@ItemID", ItemID))
        Parms.Add(New SqlParameter("@Override", Override))
        Parms.Add(New SqlParameter("@TaxNumber", Number))
        Parms.Add(New SqlParameter("@UseTaxRules", m_TaxFlag))
        ' Each Date.Now call reads the local clock separately, so CreatedDate and ModifiedDate
        ' on an insert can differ slightly.
        Parms.Add(New SqlParameter("@CreatedDate", Date.Now))
        Parms.Add(New SqlParameter("@CreatedBy", MyBase.CurrentUserID))
        Parms.Add(New SqlParameter("@ModifiedDate", Date.Now))
        Parms.Add(New SqlParameter("@ModifiedBy", MyBase.CurrentUserID))

        Dim Builder As New StringBuilder()
        ' The UPDATE changes Override, UseTaxRules and the Modified columns. An existing row keeps
        ' its CreatedDate and CreatedBy.
        Builder.AppendLine("UPDATE")
        Builder.AppendLine("[MELVAVEL.TaxTier.Item.Override.Tax]")
        Builder.AppendLine("SET")
        Builder.AppendLine("[Override]=@Override")
        Builder.AppendLine(",[UseTaxRules]=@UseTaxRules")
        Builder.AppendLine(",[ModifiedDate]=@ModifiedDate")
        Builder.AppendLine(",[ModifiedBy]=@ModifiedBy")
        Builder.AppendLine("WHERE")
        Builder.AppendLine("[TaxTierID]=@TaxTierID")
        Builder.AppendLine("AND")
        Builder.AppendLine("[ItemID]=@ItemID")
        Builder.AppendLine("AND")
        Builder.AppendLine("[TaxNumber]=@TaxNumber")
        ' @@ROWCOUNT reports the UPDATE just above. No statement may be placed between the
        ' two, or the INSERT test would read the wrong count.
        Builder.AppendLine("IF @@ROWCOUNT=0")
        Builder.AppendLine("INSERT")
        Builder.AppendLine("INTO")
        Builder.AppendLine("[MELVAVEL.TaxTier.Item.Override.Tax]")
        Builder.AppendLine("(")
        Builder.AppendLine("[TaxTierID]")
        Builder.AppendLine(",[ItemID]")
        Builder.AppendLine(",[Override]")
        Builder.AppendLine(",[TaxNumber]")
        Builder.AppendLine(",[UseTaxRules]")
        Builder.AppendLine(",[CreatedDate]")
        Builder.AppendLine(",[CreatedBy]")
        Builder.AppendLine(",[ModifiedDate]")
        Builder.AppendLine(",[ModifiedBy]")
        Builder.AppendLine(")")
        Builder.AppendLine("VALUES")
        Builder.AppendLine("(")
        Builder.AppendLine("@TaxTierID")
        Builder.AppendLine(",@ItemID")
        Builder.AppendLine(",@Override")
        Builder.AppendLine(",@TaxNumber")
        Builder.AppendLine(",@UseTaxRules")
        Builder.AppendLine(",@CreatedDate")
        Builder.AppendLine(",@CreatedBy")
        Builder.AppendLine(",@ModifiedDate")
        Builder.AppendLine(",@ModifiedBy")
        Builder.AppendLine(")")
        Sql.Add(Builder.ToString())

        ' Both statements go as one string in one transaction and share the parameter array,
        ' so the update-or-insert is applied as a unit.
        Connection.ExecuteTransaction(Sql, Parms.ToArray())
        Return True

    End Function

    ''' <summary>
    ''' Deletes the <see cref="ItemOverrideTax">ItemOverrideTax</see> from the server.
    ''' </summary>
    ''' <param name="DeleteAll">If true, disassoicates associated objects in the server;
    ''' clears all associated objects collection.  If false, does neither. Defaults to true.</param>
    ''' <remarks>For ItemOverrideTax object, this parameter is not used.  There are no
    ''' allocated child objects.</remarks>
    Public Overrides Function Delete(Optional ByVal DeleteAll As Boolean = True) As Boolean

        ' Deletes the one row matching tier, item and tax number. If none matches, nothing is
        ' removed and the DELETE itself raises no error.
        Dim Sql As New List(Of String)
        Dim Parms As New List(Of SqlParameter)

        ' Build the Sql string and parameters
        Parms.Add(New SqlParameter("@TaxTierID", TaxTierID))
        Parms.Add(New SqlParameter("@ItemID", ItemID))
        Parms.Add(New SqlParameter("@TaxNumber", Number))

        Dim Builder As New StringBuilder()
        Builder.AppendLine("DELETE")
        Builder.AppendLine("FROM")
        Builder.AppendLine("[MELVAVEL.TaxTier.Item.Override.Tax]")
        Builder.AppendLine("WHERE")
        Builder.AppendLine("[TaxTierID]=@TaxTierID")
        Builder.AppendLine("AND")
        Builder.AppendLine("[ItemID]=@ItemID")
        Builder.AppendLine("AND")
        Builder.AppendLine("[TaxNumber]=@TaxNumber")
        Sql.Add(Builder.ToString())

        Connection.ExecuteTransaction(Sql, Parms.ToArray())
        Return True

    End Function

#End Region ' Save, Delete, Load

#End Region

End Class
