' Collects the prices of one item under one price tier in a dictionary keyed by integer. The
' dictionary is never read from the database here, so callers fill Prices themselves. Save copies
' the owner's IDs into each price and saves each price on its own. Delete removes every stored
' price row for the pair and drops the cached dictionary. IsDirty is only stored, and nothing in
' this class reads it.
Imports TorreTo.Data

''' <summary>
''' ItemPrices is actually only two columns of prices in the database, this object loads a dictionary of prices into one generic object
''' </summary>
''' <remarks></remarks>
Public Class ItemPrices
    Inherits DataObject

#Region "Variables"
    Private m_ItemID As Guid
    Private m_PriceTierID As Guid
    ''' <summary>
    ''' Created empty on the first read of Prices. Delete resets it to Nothing.
    ''' </summary>
    Private m_Prices As DataObjectDictionary(Of Integer, Price)
    Private m_IsDirty As Boolean
#End Region

#Region "Public Properties"
    <System.ComponentModel.Category("Default"), System.ComponentModel.Browsable(True), System.ComponentModel.Description("ID of the Item")> _
    Public Property ItemID() As Guid
        Get
            Return m_ItemID
        End Get

        Set(ByVal Value As Guid)
            m_ItemID = Value
        End Set
    End Property

    <System.ComponentModel.Category("Default"), System.ComponentModel.Browsable(True), System.ComponentModel.Description("ID of the Price Tier")> _
    Public Property PriceTierID() As Guid
        Get
            Return m_PriceTierID
        End Get

        Set(ByVal Value As Guid)
            m_PriceTierID = Value
        End Set
    End Property

    Public ReadOnly Property Prices() As DataObjectDictionary(Of Integer, Price)
        Get
            If (m_Prices Is Nothing) Then
                ' Created empty rather than loaded, so a new object reports no prices until the
                ' caller adds them.
                m_Prices = New DataObjectDictionary(Of Integer, Price)()
            End If
            Return m_Prices
        End Get
    End Property

    <System.ComponentModel.Category("Default"), System.ComponentModel.Browsable(True), System.ComponentModel.Description("Dirty Flag, signifys that the user has changed prices for this record, save will only save when this bit is high.")> _
    Public Property IsDirty() As Boolean
        Get
            Return m_IsDirty
        End Get

        Set(ByVal value As Boolean)
            m_IsDirty = value
        End Set
    End Property

#End Region

#Region "Construction, Finalization and Disposal"
    Public Sub New()
        MyBase.New()

        m_ItemID = Guid.Empty
        m_PriceTierID = Guid.Empty
        m_Prices = Nothing
        m_IsDirty = False
    End Sub

    Public Sub New(ByVal ThisPriceTierID As Guid, ByVal ThisItemID As Guid)
        Me.New()
        Me.PriceTierID = ThisPriceTierID
        Me.ItemID = ThisItemID
    End Sub

#End Region

#Region "Overriden methods"
    Public Overrides Function Load(Optional ByVal LoadAll As Boolean = False) As Boolean
        Diagnostics.Debug.Assert(False, "ItemPrices is not currently an object that can be loaded directly")
    End Function

    Public Overrides Function Save(Optional ByVal SaveAll As Boolean = True) As Boolean
        ' Each price takes this object's tier and item IDs before saving, so its key always
        ' matches the owner. The result is True only when every price saved.
        Dim Result As Boolean = True
        ' With no prices the loop does nothing and Save returns True. A failed save doesn't stop
        ' the loop, so later prices are still saved.
        For Each ItemPrice As Integer In Me.Prices.Keys
            Me.Prices(ItemPrice).PriceTierID = Me.PriceTierID
            Me.Prices(ItemPrice).ItemID = Me.ItemID
            If Not Me.Prices(ItemPrice).Save() Then Result = False
        Next
        Return Result
    End Function

    Public Overrides Function Delete(Optional ByVal DeleteAll As Boolean = True) As Boolean
        ' Reading Prices ensures the dictionary exists. It deletes every stored price for this
        ' item and tier in one transaction, including rows not in the dictionary.
        If Me.Prices IsNot Nothing Then
            Dim sqls As New List(Of String)
            Dim params As New List(Of Data.SqlClient.SqlParameter)
            Dim sb As New Text.StringBuilder()
            ' Both IDs are filtered on, so prices for the same item under other tiers are kept.
            sqls.Add("DELETE FROM [MELVAVEL.Items.Prices] WHERE ItemId = @ItemID AND PriceTierId = @PriceTierID")
            params.Add(New Data.SqlClient.SqlParameter("@ItemID", Me.ItemID))
            params.Add(New Data.SqlClient.SqlParameter("@PriceTierID", Me.PriceTierID))
            ' The values are bound by name to the @ parameters in the statement.
            Connection.ExecuteTransaction(sqls, params.ToArray())
            ' The next read of Prices then gives an empty dictionary, which matches the now-empty
            ' rows for this pair.
            Me.m_Prices = Nothing
            Return True
        End If
    End Function

    Public Overrides Function DumpObject(Optional ByVal Indent As Integer = 0) As String
        Dim sb As New Text.StringBuilder
        Dim Pad As String = String.Empty

        If Indent > 0 Then Pad = Pad.PadLeft(Indent)

        sb.AppendLine(Pad + "Price Tier ID: " + Me.PriceTierID.ToString())
        sb.AppendLine(Pad + "Item ID: " + Me.ItemID.ToString())
        ' The base dump is not included here. The prices nest four columns deeper than the IDs.
        sb.Append(Me.Prices.Dump("Prices:", Indent + 4))

        Return sb.ToString()
    End Function
#End Region

End Class
