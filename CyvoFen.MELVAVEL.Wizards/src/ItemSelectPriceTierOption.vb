' A wizard page that asks whether an item uses price tiers, sharing its state with other pages
' through wizard session keys. On entry it sets "ChangePriceType" and fills the title, header,
' help text and button images. Yes and No store "UsePriceTiers" and both move to
' ItemSelectPriceLevelOption. The locally managed button asks for confirmation, then sets the
' session item's PriceType and picks the next page from WizardMode, "PricesOnly" and the item's
' UseDiscountOverrides. It relies on "ItemRef", "WizardMode" and "ConceptRef" being in the
' session.
Imports TorreTo.Data
Imports TorreTo.Shell.Wizard
Imports Cyvofen.MELVAVEL.DataObjects
Imports Cyvofen.MELVAVEL.Wizards.WizardUtilities
Imports System.Windows.Forms
Imports System.Drawing
Imports System
<System.ComponentModel.ToolboxItem(False)> _
Public Class ItemSelectPriceTierOption

#Region "Properties"
    ''' <summary>
    ''' Read from the "ItemRef" session key on every access, with no check that Frame is present.
    ''' </summary>
    Private ReadOnly Property Item() As Item
        Get
            Return Frame.GetSession(Of Item)("ItemRef")
        End Get
    End Property
    Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
        Get
            ' Without a Frame this returns None, so the routing check below falls through to the
            ' non-multi-record branches.
            If Frame IsNot Nothing Then
                Return Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
            Else
                Return WizardUtilities.WizardMode.None
            End If
        End Get
    End Property

#End Region

#Region "Methods"
    Private Sub ItemSelectPriceTierOption_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dock = DockStyle.Fill
        MustValidateForm = True
    End Sub


    Private Sub ItemSelectPriceTierOption_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        ' Set on every entry to the page, not only the first.
        Frame.WizardSession("ChangePriceType") = True
        SetPropertiesFromResources()
    End Sub
#End Region

    Private Sub cmdYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdYes.Click
        ' Yes and No lead to the same page and differ only in this flag.
        Frame.WizardSession("UsePriceTiers") = True
        Frame.Go(GetType(ItemSelectPriceLevelOption))
    End Sub

    Private Sub cmdNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNo.Click
        Frame.WizardSession("UsePriceTiers") = False
        Frame.Go(GetType(ItemSelectPriceLevelOption))
    End Sub

    Private Sub cmdManagedLocally_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdManagedLocally.Click
        ' PriceType becomes ManagedLocally only on Yes; No leaves the session item as it was.
        Select Case MsgBox("You are about to change from price tiers to locally managed pricing, do you want to proceed?", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, "Manage an item")
            Case Windows.Forms.DialogResult.Yes
                Item.PriceType = DataObjects.Item.PriceTypes.ManagedLocally
                ' Multi-record changes and prices-only runs both end at save and exit; otherwise
                ' the item's UseDiscountOverrides picks ItemEnterDiscounts when True and
                ' ItemViewDiscountTiers when False.
                If WizardMode = WizardUtilities.WizardMode.WizardMultiRecordChange Then
                    Frame.Go(GetType(ItemSaveExit))
                Else
                    If Frame.WizardSession("PricesOnly") = True Then
                        Frame.Go(GetType(ItemSaveExit))
                    Else
                        If Frame.GetSession(Of Item)("ItemRef").UseDiscountOverrides Then
                            Frame.Go(GetType(ItemEnterDiscounts))
                        Else
                            Frame.Go(GetType(ItemViewDiscountTiers))

                        End If
                    End If

                End If
            Case Windows.Forms.DialogResult.No

        End Select
    End Sub

    Private Sub lnkHelpLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelpLink.LinkClicked
        Frame.HelpDialog.Show()
    End Sub

    Private Sub SetPropertiesFromResources()
        Title = "Do you want to use price tiers for this item?"
        ' Only WizardModify with a concept holding items gets the Managing header. For example,
        ' WizardModify with three items gives Managing, while WizardModify with zero items or any
        ' other mode gives Adding.
        If Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardModify Then
            If Frame.GetSession(Of Concept)("ConceptRef").Items.Count > 0 Then
                HeaderTitle = String.Format(Resources.Generic.Text.WizardHeader_Managing, Item.Name)
            Else
                HeaderTitle = String.Format(Resources.Generic.Text.WizardHeader_Adding, Item.Name)
            End If
        Else
            HeaderTitle = String.Format(Resources.Generic.Text.WizardHeader_Adding, Item.Name)
        End If
        ' The dialog title is copied from the link text, so the dialog opened by the help link
        ' carries that link's caption.
        Frame.HelpDialog.Title = lnkHelpLink.Text
        Frame.HelpDialog.HelpText = Resources.Items.Text.ItemSelectPriceTierOption_HelpText

        cmdYes.Image = Resources.PriceTiers.Images.price_check_48x48
        cmdNo.Image = Resources.PriceTiers.Images.price_delete_48x48
        cmdManagedLocally.Image = Resources.Sites.Images.sites_locked_48x48
    End Sub
End Class
