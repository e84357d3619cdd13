''' <summary>
''' Wizard page that asks whether to rename the selected price tier group or to work on one of its
''' tiers. It shares all state with the other pages through the frame's WizardSession under string
''' keys. Entering the page titles it with the group's name, reloads the concept's groups and clears
''' both change flags. Each button sets modify mode, turns off the subscription page, raises its own
''' flag and navigates to the next page.
''' </summary>
Public Class PriceTierSelectGroupNameChangeAction
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

#Region " Wizard Session Properties "
    ''' <summary>
    ''' Read through the typed GetSession helper rather than by casting the raw session entry. This
    ''' page only reads it and never writes it.
    ''' </summary>
    Public ReadOnly Property [Concept] As Cyvofen.MELVAVEL.DataObjects.Concept
        Get
            Return Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef")
        End Get
    End Property

    ''' <summary>
    ''' Must be stored under "PriceTierGroupRef" before the page is entered, because the title is
    ''' built from its Name.
    ''' </summary>
    Public Property PriceTierGroup As Cyvofen.MELVAVEL.DataObjects.PriceTierGroup
        Get
            Return CType(Frame.WizardSession("PriceTierGroupRef"), Cyvofen.MELVAVEL.DataObjects.PriceTierGroup)
        End Get
        Set(value As Cyvofen.MELVAVEL.DataObjects.PriceTierGroup)
            Frame.WizardSession("PriceTierGroupRef") = value
        End Set
    End Property

    Public Property PriceTier As Cyvofen.MELVAVEL.DataObjects.PriceTier
        Get
            Return CType(Frame.WizardSession("PriceTierRef"), Cyvofen.MELVAVEL.DataObjects.PriceTier)
        End Get
        Set(value As Cyvofen.MELVAVEL.DataObjects.PriceTier)
            Frame.WizardSession("PriceTierRef") = value
        End Set
    End Property

    ''' <summary>
    ''' Both buttons store WizardModify here so the next page finds modify mode in the shared
    ''' session.
    ''' </summary>
    Public Property WizardMode As WizardUtilities.WizardMode
        Get
            Return CType(Frame.WizardSession("WizardMode"), WizardUtilities.WizardMode)
        End Get
        Set(value As WizardUtilities.WizardMode)
            Frame.WizardSession("WizardMode") = value
        End Set
    End Property

    Public Property ViewSubscriptionPage As Boolean
        Get
            Return CType(Frame.WizardSession("ViewSubscriptionPage"), Boolean)
        End Get
        Set(value As Boolean)
            Frame.WizardSession("ViewSubscriptionPage") = value
        End Set
    End Property

    ''' <summary>
    ''' Returns False when the session entry cannot be converted, so readers get False instead of an
    ''' exception.
    ''' </summary>
    Public Property ChangeGroupName As Boolean
        Get
            Try
                Return CType(Frame.WizardSession("ChangeGroupName"), Boolean)
            Catch ex As Exception
                Return False
            End Try
        End Get
        Set(value As Boolean)
            Frame.WizardSession("ChangeGroupName") = value
        End Set
    End Property

    ''' <summary>
    ''' Guarded the same way as ChangeGroupName, falling back to False if conversion fails.
    ''' </summary>
    Public Property ChangeTierName As Boolean
        Get
            Try
                Return CType(Frame.WizardSession("ChangeTierName"), Boolean)
            Catch ex As Exception
                Return False
            End Try
        End Get
        Set(value As Boolean)
            Frame.WizardSession("ChangeTierName") = value
        End Set
    End Property
#End Region

    Private Sub PriceTierSelectGroupNameChangeAction_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
    End Sub

#Region " Wizard Page Events "
    ''' <summary>
    ''' Runs on every entry, so both flags are cleared each time the user comes back here, and only
    ''' the clicked button sets one of them to True again.
    ''' </summary>
    Private Sub PriceTierSelectGroupNameChangeAction_WizardPageEnter(sender As Object, e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageEnter
        SetPropertiesFromResources()
        Concept.LoadPriceTierGroups(False)
        ChangeGroupName = False
        ChangeTierName = False
    End Sub

    Private Sub PriceTierSelectGroupNameChangeAction_WizardPageLeave(sender As Object, e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageLeave

    End Sub
#End Region

    Private Sub cmdChangeName_Click(sender As Object, e As EventArgs) Handles cmdChangeGroup.Click
        WizardMode = WizardUtilities.WizardMode.WizardModify
        ViewSubscriptionPage = False
        ' Set before Frame.Go so the target page can already read the flag when it is entered.
        ChangeGroupName = True
        Frame.Go(GetType(PriceTierEnterGroupName))
    End Sub

    Private Sub cmdChangePriceTier_Click(sender As Object, e As EventArgs) Handles cmdChangePriceTier.Click
        WizardMode = WizardUtilities.WizardMode.WizardModify
        ViewSubscriptionPage = False
        ChangeTierName = True
        ' Goes to tier selection with ChangeTierName set, while ChangeGroupName stays False from
        ' page entry.
        Frame.Go(GetType(PriceTierSelectPriceTier))
    End Sub

#Region " Methods "
    Private Sub SetPropertiesFromResources()
        ' Throws if PriceTierGroup is Nothing. The group name is quoted, so a group named Happy
        ' Hour gives the title "What do you want to do with 'Happy Hour'?".
        Me.Title = String.Format("What do you want to do with '{0}'?", PriceTierGroup.Name)

        cmdChangeGroup.Image = Resources.PriceTiers.Images.price_edit_48x48
        ' Both buttons share the same edit image.
        cmdChangePriceTier.Image = Resources.PriceTiers.Images.price_edit_48x48
    End Sub
#End Region

End Class
