' A wizard page that lists the price tier groups of the concept in the session and starts work on
' one of them. On entry it sets the title from the wizard mode and removes the old buttons. It
' then reloads the concept's groups and adds one command button per group, with the group in its
' Tag. If there are no groups, it adds a single "add" button with an empty Tag. The click handler
' writes the chosen, copied or new group to "PriceTierGroupRef", which the later tier pages read,
' and moves to group naming or to the group modify action page.
Imports System.Data.SqlClient
Imports CyvoFen.MELVAVEL.DataObjects
Imports TorreTo.Shell
Imports TorreTo.Shell.Wizard
Imports TorreTo.Data

Public Class PriceTierSelectPriceTierGroup

#Region "Properties"
    ''' <summary>
    ''' Page entry and the click handler both use this value directly, so "ConceptRef" must be in
    ''' the session before the page is shown.
    ''' </summary>
    Public ReadOnly Property Concept() As Concept
        Get
            Return Me.Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property
    ''' <summary>
    ''' The group stored here is the one that later pages, such as tier selection and the rename
    ''' choice page, read back.
    ''' </summary>
    Public Property PriceTierGroup() As Cyvofen.MELVAVEL.DataObjects.PriceTierGroup
        Get
            Return CType(Me.Frame.WizardSession("PriceTierGroupRef"), Cyvofen.MELVAVEL.DataObjects.PriceTierGroup)
        End Get
        Set(ByVal value As Cyvofen.MELVAVEL.DataObjects.PriceTierGroup)
            Me.Frame.WizardSession("PriceTierGroupRef") = value
        End Set
    End Property
    Public Property PriceTier() As Cyvofen.MELVAVEL.DataObjects.PriceTier
        Get
            Return CType(Me.Frame.WizardSession("PriceTierRef"), Cyvofen.MELVAVEL.DataObjects.PriceTier)
        End Get
        Set(ByVal value As Cyvofen.MELVAVEL.DataObjects.PriceTier)
            Me.Frame.WizardSession("PriceTierRef") = value
        End Set
    End Property
    ''' <summary>
    ''' The session value is converted with CInt into the enum, so it must be numeric or convertible
    ''' to a number.
    ''' </summary>
    Public Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return CInt(Me.Frame.WizardSession("WizardMode"))
        End Get
        Set(ByVal value As WizardUtilities.WizardMode)
            Me.Frame.WizardSession("WizardMode") = value
        End Set
    End Property
#End Region

#Region "Form Events"
    Private Sub PriceTierSelectPriceTierGroup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '******************************************************************
        'Description: Set the dock property
        '******************************************************************
        Me.Dock = DockStyle.Fill
    End Sub
    Private Sub PriceTierSelectPriceTierGroup_WizardPageEnter(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageEnter
        '******************************************************************
        'Description: Update the properties of the Panel
        '******************************************************************

        Dim oCurrentConcept As Concept = Me.Concept

        Dim oPriceTierGroup As Cyvofen.MELVAVEL.DataObjects.PriceTierGroup

        ' The mode must be in the session before entry, because the title and the click routing
        ' both depend on it.
        If Me.WizardMode = WizardUtilities.WizardMode.WizardCopy Then
            Me.Title = "Select the price tier group you want to copy"
        Else
            Me.Title = "Select the price tier group you want to manage"
        End If

        'Create command buttons for each price tier in the oncept
        WizardUtilities.DisposeControls(Me.flpPriceTier)
        ' The previous buttons are disposed and cleared so that entering the page again does not
        ' add duplicates.
        Me.flpPriceTier.Controls.Clear()
        ' The groups are reloaded before Count is tested, so the count and the buttons reflect the
        ' same collection.
        oCurrentConcept.LoadPriceTierGroups(False)
        If oCurrentConcept.PriceTierGroups.Count > 0 Then
            For Each oPriceTierGroup In oCurrentConcept.PriceTierGroups
                'Show enabled tiers and disabled tiers
                If oPriceTierGroup.DISABLED = False Then
                    ' Disabled groups are still listed and can be selected; only their warning
                    ' image is different.
                    WizardUtilities.CreateCommandButton(oPriceTierGroup.Name, oPriceTierGroup.Description, oPriceTierGroup, _
                    Resources.PriceTiers.Images.price_blue_right_48x48, New EventHandler(AddressOf ClickHandler), Me.flpPriceTier)
                Else
                    WizardUtilities.CreateCommandButton(oPriceTierGroup.Name, oPriceTierGroup.Description, oPriceTierGroup, _
                        Resources.PriceTiers.Images.price_shield_warn_48x48, New EventHandler(AddressOf ClickHandler), Me.flpPriceTier)
                End If

            Next
        Else
            ' With no groups, the only button has a Nothing Tag, which ClickHandler reads as a
            ' request to create a group.
            Me.Title = "Add a new Price Tier Group"
            WizardUtilities.CreateCommandButton("Add a new Price Tier Group", "Create a new price tier group", Nothing, _
                Resources.PriceTiers.Images.price_add_48x48, New EventHandler(AddressOf ClickHandler), Me.flpPriceTier)
        End If

        ' Only the local reference is cleared; the concept itself stays in the session.
        oCurrentConcept = Nothing

    End Sub
    ''' <summary>
    ''' Routes by the button's Tag and the wizard mode. Each branch stores a group in the session
    ''' before calling Go, so the next page finds it.
    ''' </summary>
    Private Sub ClickHandler(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '******************************************************************
        'Description: Handles clicks for command buttons
        '******************************************************************

        If Not sender Is Nothing Then
            Dim btn As CommandButton = TryCast(sender, CommandButton)
            If Not btn Is Nothing Then
                If Not btn.Tag Is Nothing Then 'Open the price tier group
                    ' In copy mode the concept builds a new group from the selected one, and the
                    ' user names the copy next rather than editing the original.
                    If Me.WizardMode = WizardUtilities.WizardMode.WizardCopy Then
                        'copy price tier group, go to name
                        Me.PriceTierGroup = Me.Concept.CreatePriceTierGroup(CType(btn.Tag, Cyvofen.MELVAVEL.DataObjects.PriceTierGroup))
                        Me.Frame.Go(GetType(PriceTierEnterGroupName))
                    Else
                        'Open existing tier
                        Me.PriceTierGroup = CType(btn.Tag, Cyvofen.MELVAVEL.DataObjects.PriceTierGroup)
                        ' In other modes the selected group itself becomes current, and the user
                        ' picks what to change about it.
                        Me.Frame.Go(GetType(PriceTierSelectGroupModifyAction))
                    End If
                Else 'Create a new price tier group
                    'Create a new one
                    Me.PriceTierGroup = Me.Concept.CreatePriceTierGroup
                    ' A new group is created by the concept and named on the same page that copy
                    ' mode uses.
                    Me.Frame.Go(GetType(PriceTierEnterGroupName))
                End If
            End If
        End If
    End Sub
#End Region

End Class
