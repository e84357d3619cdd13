' Turns a menu-item export file into item records for the importer's Concept, then writes them
' back. Import loads the file and the Concept's categories, items and price tiers, and has each
' menu item produce an Item. It sorts each Item into a new or an updated list, or records an error
' when its categories do not resolve. Save later persists both lists, so Import must run first.
' Errors and Warnings are cleared and refilled on each Import call.
Imports System.Data.SqlClient

Imports Cyvofen.MELVAVEL.DataObjects


Imports TorreTo.Shell.Common
Imports TorreTo.Data
Imports TorreTo.Shell.Interfaces
Imports ns = CyvoFen.MELVAVEL.DataObjects


Public Class ItemImport
    Inherits ImportExportObject

    Private m_Project As ns.Project = Nothing
    Private m_ImportTaxes As Boolean = False
    Private m_ImportDiscounts As Boolean = False
    Private m_EnforceItemRanges As Boolean = False

    ''' <summary>
    ''' Filled by Import and read by Save; the AddedItems and UpdatedItems properties return these
    ''' same list instances, so callers can edit what Save will write.
    ''' </summary>
    Private m_AddedItems As New List(Of ns.Item)
    Private m_UpdatedItems As New List(Of ns.Item)


    <System.ComponentModel.Description("Gets or Sets the Importer Project Object")> _
      <System.ComponentModel.Browsable(True)> _
      <System.ComponentModel.Category("Default")> _
    Public Property Project() As Cyvofen.MELVAVEL.DataObjects.Project
        Get
            Return Me.m_Project
        End Get
        Set(ByVal value As Cyvofen.MELVAVEL.DataObjects.Project)
            Me.m_Project = value
        End Set
    End Property

    <System.ComponentModel.Category("Default")> _
            <System.ComponentModel.Description("Gets or Sets the flag to Override Item Taxes From The Point of Sale")> _
            <System.ComponentModel.Browsable(True)> _
    Public Property ImportTaxes() As Boolean
        Get
            Return Me.m_ImportTaxes
        End Get
        Set(ByVal value As Boolean)
            Me.m_ImportTaxes = value
        End Set
    End Property

    <System.ComponentModel.Category("Default")> _
        <System.ComponentModel.Description("Gets or Sets the flag to Override Item Discounts From the Point Of Sales")> _
        <System.ComponentModel.Browsable(True)> _
        Public Property ImportDiscounts() As Boolean
        Get
            Return Me.m_ImportDiscounts
        End Get
        Set(ByVal value As Boolean)
            Me.m_ImportDiscounts = value
        End Set
    End Property

    <System.ComponentModel.Category("Default")> _
       <System.ComponentModel.Description("Gets or Sets the flag to Enforce Item Ranges in Major/Minor Categories")> _
       <System.ComponentModel.Browsable(True)> _
       Public Property EnforceItemRanges() As Boolean
        Get
            Return Me.m_EnforceItemRanges
        End Get
        Set(ByVal value As Boolean)
            Me.m_EnforceItemRanges = value
        End Set
    End Property

    <System.ComponentModel.Category("Default")> _
            <System.ComponentModel.Description("Gets a List of items being added to the system.")> _
            <System.ComponentModel.Browsable(True)> _
            Public ReadOnly Property AddedItems() As List(Of ns.Item)
        Get
            Return Me.m_AddedItems
        End Get
    End Property

    <System.ComponentModel.Description("Gets a List of items being updated in the system.")> _
    <System.ComponentModel.Browsable(True)> _
    <System.ComponentModel.Category("Default")> _
    Public ReadOnly Property UpdatedItems() As List(Of ns.Item)
        Get
            Return Me.m_UpdatedItems
        End Get
    End Property

    ''' <summary>
    ''' Parse the Export file into Item Values
    ''' </summary>
    Public Function Import() As Boolean
        Dim Result As Boolean = True
        ' Messages and both item lists start empty on each call, so running Import twice does not
        ' stack results from an earlier file.
        Me.Errors.Clear()
        Me.Warnings.Clear()

        Me.AddedItems.Clear()
        Me.UpdatedItems.Clear()

        If Me.Concept.PriceTierGroups.Count = 0 OrElse Me.Concept.PriceTierGroups(0).PriceTiers.Count = 0 Then
            Me.Warnings.Add("No Price Tiers are configured, Prices will not be imported.")
        End If

        ' Both override flags only add a notice in this method, placed before any per-item
        ' message.
        If Me.ImportDiscounts Then
            Me.Warnings.Add("User Specified to Override Discounts on all Items.")
        End If

        If Me.ImportTaxes Then
            Me.Warnings.Add("User Specified to Override Taxes on all Items.")
        End If

        If Me.Concept IsNot Nothing Then
            Try
                Dim PosiItems As New PosiMenuItems
                PosiItems.Load(Me.FileName)

                ' The Concept's categories, items and price tiers are loaded before the loop so
                ' SaveToItem can resolve categories and find existing items.
                Me.Concept.LoadMajorCategories(False)
                Me.Concept.LoadItems(False)
                Me.Concept.LoadPriceTierGroups(False)

                Dim Item As ns.Item
                For Each MenuItem As PosiMenuItem In PosiItems.MenuItems

                    ' The returned Item's ID shows whether it matched an existing record:
                    ' Guid.Empty means new.
                    Item = MenuItem.SaveToItem(Me.Concept, MenuItem.ItemNumber)

                    If Item.MajorCategory IsNot Nothing Then
                        If Item.MinorCategory IsNot Nothing Then

                            If Me.EnforceItemRanges Then
                                ' A range miss only records an error; the item is still queued
                                ' below. For example, with InventoryStart 100 and InventoryEnd
                                ' 199, item number 250 gets an error and still lands in AddedItems
                                ' or UpdatedItems.
                                If MenuItem.ItemNumber > Item.MinorCategory.InventoryEnd Or MenuItem.ItemNumber < Item.MinorCategory.InventoryStart Then
                                    Me.Errors.Add(String.Format("Item '{0}' ItemNumber {1} out of Specified Inventory Range of {2} to {3}", MenuItem.Description, MenuItem.ItemNumber, Item.MinorCategory.InventoryStart, Item.MinorCategory.InventoryEnd))
                                End If
                            End If

                            If Item.ID = Guid.Empty Then
                                Me.AddedItems.Add(Item)
                            Else
                                Me.Warnings.Add(String.Format("Updating Existing Item '{0}' with Item Number {1} '{2}'", Item.Name, MenuItem.ItemNumber, MenuItem.Description))
                                Me.UpdatedItems.Add(Item)
                            End If

                            ' Without a Project the item is still queued for saving, only
                            ' unlinked, with a warning.
                            If Me.Project IsNot Nothing Then
                                Item.Project = Me.Project
                            Else
                                Me.Warnings.Add(String.Format("Item '{0}' Not added to a project", MenuItem.Description))
                            End If

                        Else
                            ' An item with a major but no minor category is reported and never
                            ' queued, so Save skips it.
                            Me.Errors.Add(String.Format("Item Number {0} '{1}' Major Category '{2}' is missing Minor Category {3}", MenuItem.ItemNumber, MenuItem.Description, Item.MajorCategory.Name, MenuItem.MinorCategory))
                        End If
                    Else
                        Me.Errors.Add(String.Format("Item Number {0} '{1}' has an invalid Major Category of '{2}'", MenuItem.ItemNumber, MenuItem.Description, MenuItem.MajorCategory))
                    End If
                Next

            Catch ex As Exception
                ' The loop stops at the first exception, but items queued before it stay in the
                ' lists and Save will still write them.
                Me.Errors.Add(String.Format("System Error {0}", ex.Message))
                Result = False
            End Try
        Else
            Result = False
            Throw New NullReferenceException("Concept Can Not Be Null")
        End If

        ' Result is False only after the exception or a missing Concept; category and range errors
        ' leave it True, so callers must also check Errors.
        Return Result
    End Function

    Public Overrides Function Save() As Boolean
        Dim Result As Boolean = True

        ' Every item is attempted even after a failure. Added items are saved before updated ones,
        ' and any single failed Save(True) makes the whole call return False.
        For Each Item As ns.Item In Me.AddedItems
            If Not Item.Save(True) Then
                Result = False
            End If
        Next

        For Each Item As ns.Item In Me.UpdatedItems
            If Not Item.Save(True) Then
                Result = False
            End If
        Next

        Return Result
    End Function

    Public Overrides Function Save(ByVal Path As String) As Boolean
        ' The path is ignored; this saves the same lists as the parameterless overload.
        Return Save()
    End Function

    Public Overrides Function ToXML(ByVal SiteId As System.Guid) As String
        ' SiteId is not used; the result is the import file's raw text, unchanged.
        Return System.IO.File.ReadAllText(Me.FileName)
    End Function

End Class
