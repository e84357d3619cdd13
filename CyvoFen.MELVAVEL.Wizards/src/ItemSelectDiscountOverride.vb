' Wizard page that stores a discount-override choice on the item held in the session under
' "ItemRef" and then moves on. Entering the page sets the title and a header naming the item. Each
' button writes UseDiscountOverrides before navigating, and the Yes path then branches on
' UseTaxOverrides.
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell
Imports TorreTo.Shell.Wizard

Public Class ItemSelectDiscountOverride
    ''' <summary>
    ''' Reads "ItemRef" from the wizard session on every access, so each use reflects whatever item
    ''' the session currently holds.
    ''' </summary>
    Private ReadOnly Property Item() As Item
        Get
            Return Me.Frame.GetSession(Of Item)("ItemRef")
        End Get
    End Property

    Private Sub ItemSelectDiscountOverride_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
    End Sub

    Private Sub ItemSelectDiscountOverride_WizardPageEnter(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Me.Title = "Do you want to use discount tiers for this item?"

        cmdYes.Image = Resources.Items.Images.items_shield_green_48x48
        cmdNo.Image = Resources.Items.Images.items_shield_yellow_48x48

        ' Only modify mode with a concept that already has items shows "Managing"; every other
        ' case shows "Adding".
        If Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardModify Then
            If Me.Frame.GetSession(Of Concept)("ConceptRef").Items.Count > 0 Then
                Me.HeaderTitle = String.Format("Managing '{0}'", CType(Item, TorreTo.Data.NamedObject).Name)
            Else
                Me.HeaderTitle = String.Format("Adding '{0}'", CType(Item, TorreTo.Data.NamedObject).Name)
            End If
        Else
            Me.HeaderTitle = String.Format("Adding '{0}'", CType(Item, TorreTo.Data.NamedObject).Name)
        End If
    End Sub

    Private Sub cmdYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdYes.Click
        Item.UseDiscountOverrides = False
        ' The item's existing tax-override flag decides whether the next page enters taxes or
        ' views tax tiers.
        If Item.UseTaxOverrides Then
            Me.Frame.Go(GetType(ItemEnterTaxes))
        Else
            Me.Frame.Go(GetType(ItemViewTaxTiers))
        End If
    End Sub

    Private Sub cmdNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNo.Click
        Item.UseDiscountOverrides = True
        Me.Frame.Go(GetType(ItemEnterDiscounts))
    End Sub
End Class
