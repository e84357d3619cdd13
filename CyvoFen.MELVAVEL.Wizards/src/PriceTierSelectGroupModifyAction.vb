' A wizard page that offers five actions for the price tier group already chosen in the wizard,
' each of them a button that opens a different follow-up page. The page keeps its state in the
' shared wizard session dictionary, under string keys that the other wizard pages read. On entry
' it sets the title and images, reloads the concept's price tier groups and resets the item price
' flag. Each button writes the mode and two flags to the session first, and only then calls
' Frame.Go, so the target page reads settled values.
Imports Cyvofen.MELVAVEL.DataObjects
Imports CyvoFen.MELVAVEL.Wizards.WizardUtilities
Imports TorreTo.Shell.Wizard


Public Class PriceTierSelectGroupModifyAction

    Public ReadOnly Property Concept() As Concept
        Get
            ' Read through the typed GetSession call, while the other properties cast the raw
            ' WizardSession entry themselves.
            Return Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

    ''' <summary>
    ''' An earlier page must store a group here before this page is entered, because the title is
    ''' built from its Name.
    ''' </summary>
    Public Property PriceTierGroup() As PriceTierGroup
        Get
            Return CType(Frame.WizardSession("PriceTierGroupRef"), PriceTierGroup)
        End Get
        Set(ByVal value As PriceTierGroup)
            Frame.WizardSession("PriceTierGroupRef") = value
        End Set
    End Property

    Public Property PriceTier() As PriceTier
        Get
            Return CType(Frame.WizardSession("PriceTierRef"), PriceTier)
        End Get
        Set(ByVal value As PriceTier)
            Frame.WizardSession("PriceTierRef") = value
        End Set
    End Property

    Public Property WizardMode As WizardMode
        Get
            ' The session value is returned without an explicit cast, so its conversion to
            ' WizardMode happens implicitly.
            Return Frame.WizardSession("WizardMode")
        End Get
        Set(ByVal value As WizardMode)
            Frame.WizardSession("WizardMode") = value
        End Set
    End Property

    Public Property ViewSubscriptionPage As Boolean
        Get
            Return Frame.WizardSession("ViewSubscriptionPage")
        End Get
        Set(ByVal value As Boolean)
            Frame.WizardSession("ViewSubscriptionPage") = value
        End Set
    End Property

    Public Property ChangeItemPrices As Boolean
        Get
            ' If reading or converting the session entry throws, the getter reports False instead
            ' of passing the exception on.
            Try
                Return Frame.WizardSession("ChangeItemPrices")
            Catch ex As Exception
                Return False
            End Try
        End Get
        Set(ByVal value As Boolean)
            Frame.WizardSession("ChangeItemPrices") = value
        End Set
    End Property


    Private Sub PriceTierSelectGroupModifyAction_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dock = DockStyle.Fill
    End Sub

    Private Sub PriceTierSelectGroupModifyAction_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageEnter

        SetPropertiesFromResources()

        ' Runs on every entry to the page, so the groups are reloaded each time the user comes
        ' back to it.
        Concept.LoadPriceTierGroups(False)
        ' A concept with zero sites disables the subscription button; one site or more enables it.
        cmdChangeSubscription.Enabled = Concept.Sites.Count > 0
        ' Clears any True left over from an earlier trip through the price-change path.
        ChangeItemPrices = False
    End Sub

    Private Sub PriceTierSelectGroupModifyAction_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave

    End Sub

    ''' <summary>
    ''' All five handlers write the same three session values, so no flag from a previous choice
    ''' carries into the next page.
    ''' </summary>
    Private Sub cmdChangeName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChangeName.Click
        WizardMode = WizardMode.WizardModify
        ViewSubscriptionPage = False
        ChangeItemPrices = False
        Frame.Go(GetType(PriceTierSelectGroupNameChangeAction))
    End Sub

    Private Sub cmdAddorTurnOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddorTurnOff.Click
        WizardMode = WizardMode.WizardModify
        ViewSubscriptionPage = False
        ChangeItemPrices = False
        Frame.Go(GetType(PriceTierSelectAction))
    End Sub

    Private Sub cmdChangeSubscription_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChangeSubscription.Click
        WizardMode = WizardMode.WizardModify
        ' This is the only handler that sets ViewSubscriptionPage to True.
        ViewSubscriptionPage = True
        ChangeItemPrices = False
        Frame.Go(GetType(PriceTierSelectSiteSubscription))
    End Sub

    Private Sub cmdSetCategoryPriceTierGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetCategoryPriceTierGroup.Click
        WizardMode = WizardMode.WizardModify
        ViewSubscriptionPage = False
        ChangeItemPrices = False
        Frame.Go(GetType(PriceTierChangeItemPriceTierGroup))
    End Sub

    Private Sub cmdChangePrices_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChangePrices.Click
        WizardMode = WizardMode.WizardModify
        ViewSubscriptionPage = False
        ' This is the only handler that sets ChangeItemPrices to True, so the price tier page can
        ' tell it was reached to change item prices.
        ChangeItemPrices = True
        Frame.Go(GetType(PriceTierSelectPriceTier))
    End Sub

    ''' <summary>
    ''' Runs on each page entry, so the title always names the group currently held in the session.
    ''' </summary>
    Private Sub SetPropertiesFromResources()

        ' A group named Happy Hour, for example, gives the title: What do you want to do with
        ' 'Happy Hour'?
        Title = String.Format("What do you want to do with '{0}'?", PriceTierGroup.Name)
        cmdChangeName.Image = Resources.PriceTiers.Images.price_edit_48x48
        cmdAddorTurnOff.Image = Resources.PriceTiers.Images.price_add_48x48
        cmdChangePrices.Image = Resources.Items.Images.barcode_48
        cmdSetCategoryPriceTierGroup.Image = Resources.Items.Images.items_blue_left_48x48
        cmdChangeSubscription.Image = Resources.PriceTiers.Images.price_multidb_48x48

    End Sub


End Class
