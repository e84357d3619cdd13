''' <summary>
''' Wizard page for an item whose price is managed locally. It takes no price input and only sets
''' the title, header, next page and the manage-prices button. The header shows "Managing" only in
''' modify mode when the concept already has items, and "Adding" otherwise. The next page is the
''' save page for a prices-only run; otherwise the item's discount override flag chooses between
''' discount entry and the discount tier view. The leave handler is empty, so this page leaves the
''' item's prices unchanged.
''' </summary>
<System.ComponentModel.ToolboxItem(False)> _
Public Class ItemEnterPriceLocallyManaged
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage


#Region "Form Event Handlers"

    Private Sub ItemEnterPriceLocallyManaged_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
    End Sub

    Private Sub ItemEnterPriceLocallyManaged_WizardPageEnter(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageEnter
        Title = "Locally Managed Price"
        ' The error label starts hidden on each page enter.
        lblErrorMessage.Visible = False
        cmdManagePrices.Image = CyvoFen.MELVAVEL.Wizards.Resources.PNG_eVista_48x48.secure_yellow_48x48
        If Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardModify Then
            If Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef").Items.Count > 0 Then
                HeaderTitle = String.Format("Managing '{0}'", Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Item)("ItemRef").Name)
            Else
                HeaderTitle = String.Format("Adding '{0}'", Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Item)("ItemRef").Name)
            End If
        Else
            HeaderTitle = String.Format("Adding '{0}'", Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Item)("ItemRef").Name)
        End If

        'Set what next page will be
        If Frame.WizardSession("PricesOnly") = True Then
            NextPage = GetType(ItemSaveExit)
        ElseIf Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Item)("ItemRef").UseDiscountOverrides = True Then
            NextPage = GetType(ItemEnterDiscounts)
        Else
            NextPage = GetType(ItemViewDiscountTiers)
        End If

        ' In add mode the manage-prices button is hidden; in any other mode it stays visible with
        ' the yellow secure image.
        If Not Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardAdd Then
            cmdManagePrices.Image = CyvoFen.MELVAVEL.Wizards.Resources.PNG_eVista_48x48.secure_yellow_48x48
        Else
            cmdManagePrices.Visible = False
        End If
    End Sub

    Private Sub ItemEnterPriceLocallyManaged_WizardPageLeave(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageLeave

    End Sub

    Private Sub cmdManagePrices_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdManagePrices.Click
        ' Opens the ItemSelectPriceTierOption page so a different pricing model can be chosen.
        Frame.Go(GetType(ItemSelectPriceTierOption))
    End Sub

#End Region


End Class
