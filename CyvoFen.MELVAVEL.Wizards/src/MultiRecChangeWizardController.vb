' Drives a multi-record change wizard over a set of buttons or items. All of its shared state
' lives in the wizard frame's session dictionary under string keys, so pages hosted in the same
' frame read and write the same values through these properties. GetNextPage picks the next page
' type from the current page's type name. Each Update method takes the first selected button or
' item as a template named "Multiple Records", opens a separate AeroWizard dialog, seeds that
' dialog's session with the keys the properties use, and starts it at a fixed first page. Only
' UpdateProject reads anything back after its dialog closes.
Imports CyvoFen.MELVAVEL.DataObjects
Imports TorreTo.Shell
Imports TorreTo.Shell.Wizard
Imports TorreTo.Data
Imports CyvoFen.MELVAVEL.Wizards.ReportUtilities

Imports CyvoFen.MELVAVEL.DataObjects.DataObjectValidationMessage
Imports CyvoFen.MELVAVEL.Wizards.Deployment


Public Class MultiRecChangeWizardController

    ''' <summary>
    ''' The frame whose WizardSession backs every session property below; each getter and setter
    ''' dereferences it, so it must be set before any of them is used.
    ''' </summary>
    Public Property Frame As WizardFrame

    ''' <summary>
    ''' Frame is assigned first because the WizardMode setter writes through Frame.WizardSession;
    ''' swapping the two lines would dereference an unset Frame.
    ''' </summary>
    Public Sub New(ByRef WizardFrame As WizardFrame)
        Frame = WizardFrame
        WizardMode = WizardUtilities.WizardMode.WizardMultiRecordChange
    End Sub

#Region "Public Properties"

    ''' <summary>
    ''' Property for Concept
    ''' </summary>
    Public Property Concept As Concept
        Get
            ' The Update methods copy this value into each child dialog's session under the same
            ' "ConceptRef" key.
            Return Frame.GetSession(Of Concept)("ConceptRef")
        End Get
        Set(ByVal value As Concept)
            Frame.WizardSession("ConceptRef") = value

        End Set
    End Property

    ''' <summary>
    ''' Property for Button
    ''' </summary>
    Public Property Button As Button
        Get
            Return Frame.GetSession(Of Button)("ButtonRef")
        End Get
        Set(ByVal value As Button)
            Frame.WizardSession("ButtonRef") = value

        End Set
    End Property

    ''' <summary>
    ''' Property for Button Properties
    ''' </summary>
    Public Property ButtonProperties As ButtonProperties
        Get
            Return Frame.GetSession(Of ButtonProperties)("ButtonPropertiesRef")
        End Get
        Set(ByVal value As ButtonProperties)
            Frame.WizardSession("ButtonPropertiesRef") = value

        End Set
    End Property

    Public Property Buttons As Dictionary(Of Guid, Button)
        Get
            ' Lazily adds an empty dictionary on first read, so callers can enumerate Buttons
            ' without a null check; an empty dictionary makes the Update loops below skip building
            ' a template.
            If Not Frame.WizardSession.Contains("ButtonsRef") Then Frame.WizardSession.Add("ButtonsRef", New Dictionary(Of Guid, Button))
            Return Frame.GetSession(Of Dictionary(Of Guid, Button))("ButtonsRef")
        End Get
        Set(ByVal value As Dictionary(Of Guid, Button))
            Frame.WizardSession("ButtonsRef") = value
        End Set
    End Property

    Public Property Item As Item
        Get
            Return Frame.GetSession(Of Item)("ItemRef")
        End Get
        Set(ByVal value As Item)
            Frame.WizardSession("ItemRef") = value
        End Set
    End Property

    Public Property Status As UpdateStatus
        Get
            Return Frame.GetSession(Of UpdateStatus)("UpdateStatus")
        End Get
        Set(ByVal value As UpdateStatus)
            Frame.WizardSession("UpdateStatus") = value
        End Set
    End Property

    Public Property Items As Dictionary(Of Guid, Item)
        Get
            ' Same lazy creation as Buttons, under "ItemsRef".
            If Not Frame.WizardSession.Contains("ItemsRef") Then Frame.WizardSession.Add("ItemsRef", New Dictionary(Of Guid, Item))
            Return Frame.GetSession(Of Dictionary(Of Guid, Item))("ItemsRef")
        End Get
        Set(ByVal value As Dictionary(Of Guid, Item))
            Frame.WizardSession("ItemsRef") = value
        End Set
    End Property

    Public Property ButtonsSize() As ButtonProperties.ButtonSizes
        Get
            ' Reads the raw session value with CInt instead of GetSession, and the Integer result
            ' is converted implicitly to the ButtonSizes enum.
            Return CInt(Frame.WizardSession("ButtonsSizeRef"))
        End Get
        Set(ByVal value As ButtonProperties.ButtonSizes)
            Frame.WizardSession("ButtonsSizeRef") = value

        End Set
    End Property

#Region "WizardMode"
    Public Property WizardMode As WizardUtilities.WizardMode
        Get
            Return Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
        Set(ByVal value As WizardUtilities.WizardMode)
            Frame.WizardSession("WizardMode") = value

        End Set
    End Property

#End Region

    ''' <summary>
    ''' Property for Button Type
    ''' </summary>
    Public Property ButtonType As Button.ButtonTypes
        Get
            Return Frame.GetSession(Of Button.ButtonTypes)("ButtonType")
        End Get
        Set(ByVal value As Button.ButtonTypes)
            Frame.WizardSession("ButtonType") = value

        End Set
    End Property

    Public ReadOnly Property SelectOnly() As Boolean
        Get
            ' This class never writes the "SelectOnly" key; it only reads it.
            Return Frame.GetSession(Of Boolean)("SelectOnly")
        End Get
    End Property

#End Region

#Region "Multi Record Change"
    Public Property SalesChangeType() As WizardUtilities.SalesMultipleRecordChangeType
        Get
            Return Frame.GetSession(Of WizardUtilities.SalesMultipleRecordChangeType)("SalesMultipleRecordChangeType")
        End Get
        Set(ByVal value As WizardUtilities.SalesMultipleRecordChangeType)
            Frame.WizardSession("SalesMultipleRecordChangeType") = value
        End Set
    End Property

    Public Property ItemChangeType() As WizardUtilities.ItemsMultipleRecordChangeType
        Get
            Return Frame.GetSession(Of WizardUtilities.ItemsMultipleRecordChangeType)("ItemChangeType")
        End Get
        Set(ByVal value As WizardUtilities.ItemsMultipleRecordChangeType)
            Frame.WizardSession("ItemChangeType") = value
        End Set
    End Property

#End Region

#Region "Items Prep Sequence Change"

    ''' <summary>
    ''' Property for prepsequence
    ''' </summary>
    Public Property PrepSequenceIdChange As Guid
        Get
            ' Checks for the key first, so an unset proposal returns the Guid default (Nothing)
            ' instead of calling GetSession on a missing entry.
            If Frame.WizardSession.Contains("ProposedNewMRCPrepSequenceId") Then
                Return (Frame.GetSession(Of Guid)("ProposedNewMRCPrepSequenceId"))
            Else
                Return Nothing
            End If
        End Get
        Set(Value As Guid)
            Frame.WizardSession("ProposedNewMRCPrepSequenceId") = Value
        End Set
    End Property
#End Region

#Region "Items Prep Category Change"

    ''' <summary>
    ''' Property for prepcategoryid
    ''' </summary>
    Public Property PrepCategoryIdChange As Guid
        Get
            ' Same guard as PrepSequenceIdChange, under its own key.
            If Frame.WizardSession.Contains("ProposedNewMRCPrepCategoryId") Then
                Return (Frame.GetSession(Of Guid)("ProposedNewMRCPrepCategoryId"))
            Else
                Return Nothing
            End If
        End Get
        Set(Value As Guid)
            Frame.WizardSession("ProposedNewMRCPrepCategoryId") = Value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Method to get the next page based on the current page
    ''' </summary>
    ''' <returns>Type</returns>
    Public Function GetNextPage(ByVal CurrentPage As TorreTo.Shell.Wizard.WizardPage) As Type
        ' Compares full type-name strings, not Type objects. For example, a
        ' MultiRecChangeButtonAdvanceOption2 page matches the third Case and yields
        ' MultiRecChangeButtonAdvanceOption3. The button advanced-option pages run 1, 2, 3, then
        ' save-and-exit.
        Select Case CurrentPage.GetType.ToString
            Case GetType(MultiRecChangeButtonSalesModifiersAdvanceOption1).ToString
                Return GetType(MultiRecChangeButtonSaveExit)
            Case GetType(MultiRecChangeButtonAdvanceOption1).ToString
                Return GetType(MultiRecChangeButtonAdvanceOption2)
            Case GetType(MultiRecChangeButtonAdvanceOption2).ToString
                Return GetType(MultiRecChangeButtonAdvanceOption3)
            Case GetType(MultiRecChangeButtonAdvanceOption3).ToString
                Return GetType(MultiRecChangeButtonSaveExit)
            Case GetType(MultiRecChangeItemAdvanceOption).ToString
                Return GetType(MultiRecChangeItemSaveExit)
            Case GetType(MultiRecChangeSelectItems).ToString
                Return GetType(MultiRecChangeItemSelectType)
            Case GetType(MultRecChangeButtonSelectType).ToString
                Return GetType(MultRecChangeSelectButtons)
            Case GetType(MultRecChangeSelectButtons).ToString
                ' Every ButtonType, including Case Else, leads to
                ' MultiRecChangeButtonSalesSelectType, so this branch has a single outcome.
                Select Case ButtonType
                    Case Button.ButtonTypes.Sales : Return GetType(MultiRecChangeButtonSalesSelectType)
                    Case Button.ButtonTypes.Payment : Return GetType(MultiRecChangeButtonSalesSelectType)
                    Case Button.ButtonTypes.Entertainment : Return GetType(MultiRecChangeButtonSalesSelectType)
                    Case Button.ButtonTypes.Retail : Return GetType(MultiRecChangeButtonSalesSelectType)
                    Case Button.ButtonTypes.Combo : Return GetType(MultiRecChangeButtonSalesSelectType)
                    Case Else : Return GetType(MultiRecChangeButtonSalesSelectType)
                End Select

            ' Any page not listed above falls back to MultRecChangeSelectButtons.
            Case Else
                Return GetType(MultRecChangeSelectButtons)
        End Select
    End Function

    ''' <summary>
    ''' Backing field for InDialogClickedCancel. Only UpdateProject assigns it, so it holds the last
    ''' project dialog's result and stays False until that method runs.
    ''' </summary>
    Private m_InDialogeClickedCancel As Boolean
    Public Property InDialogClickedCancel() As Boolean
        Get
            Return m_InDialogeClickedCancel
        End Get
        Set(ByVal value As Boolean)
            m_InDialogeClickedCancel = value
        End Set
    End Property


#Region "Button"

    Public Sub UpdateModifiers(
       ByVal ParentForm As Form)

        ' Uses only the first button the dictionary yields as the template, since Exit For ends
        ' the loop after one pass; when Buttons is empty the loop does nothing and Button keeps
        ' whatever "ButtonRef" already holds.
        For Each btn In Buttons.Values
            ' Assigning through the Button property stores the new object under "ButtonRef" in
            ' this frame's session.
            Button = New Button(btn)
            Button.Modifiers.Clear(True)
            Button.Name = "Multiple Records"
            Exit For
        Next

        ' Each call builds a new AeroWizard and disposes it at End Using, so its session is filled
        ' afresh on every call.
        Using wizDialog As New AeroWizard
            With wizDialog
                .Frame.Dock = DockStyle.Fill
                .Title = "Rebuild Modifiers"
                .HeaderImage = Resources.ModifierGroup.Images.Modifier_48x48
                ' Stores ButtonSaveExit under "NextPage" in the child session before any page is
                ' shown.
                .Frame.SetSession(Of Type)("NextPage", GetType(ButtonSaveExit))

                ' Copies the controller's values into the child session under the same keys the
                ' property getters use, so pages in the child dialog can read them by those names.
                .Frame.WizardSession.Add("ConceptRef", Concept)
                .Frame.WizardSession.Add("ButtonRef", Button)
                .Frame.WizardSession.Add("ButtonsRef", Buttons)
                .Frame.WizardSession.Add("WizardMode", WizardMode)
                .Frame.WizardSession.Add("ButtonPropertiesRef", ButtonProperties)

                .Frame.WizardSession.Add("SalesMultipleRecordChangeType", SalesChangeType)
                ' Go selects the start page before ShowDialog; the dialog result is then ignored.
                .Frame.Go(GetType(ButtonModifierSelectAction))
                If .ShowDialog(ParentForm) = DialogResult.OK Then

                End If
            End With
        End Using

    End Sub

    Public Sub UpdateProject(
       ByVal ParentForm As Form)

        For Each btn In Buttons.Values
            Button = New Button(btn)
            Button.Name = "Multiple Records"
            ' Item and Project are assigned explicitly from the source button after it is
            ' constructed.
            Button.Item = btn.Item
            Button.Project = btn.Project
            Exit For
        Next

        Using wizDialog As New AeroWizard
            With wizDialog
                .Frame.Dock = DockStyle.Fill
                .Title = "Change Projects"
                .HeaderImage = Resources.Project.Images.product_in_proccess_48
                .Frame.SetSession(Of Type)("NextPage", GetType(ButtonSaveExit))

                .Frame.WizardSession.Add("ConceptRef", Concept)
                .Frame.WizardSession.Add("ButtonRef", Button)
                .Frame.WizardSession.Add("ButtonsRef", Buttons)
                .Frame.WizardSession.Add("WizardMode", WizardMode)

                .Frame.WizardSession.Add("SalesMultipleRecordChangeType", SalesChangeType)
                .Frame.Go(GetType(ButtonSelectProject))
                ' On OK the flag is cleared and the Project held by the child session's
                ' "ButtonRef" at close is copied onto this controller's Button; any other result
                ' sets InDialogClickedCancel to True.
                If .ShowDialog(ParentForm) = DialogResult.OK Then
                    m_InDialogeClickedCancel = False
                    Button.Project = .Frame.GetSession(Of Button)("ButtonRef").Project

                Else
                    m_InDialogeClickedCancel = True
                End If
            End With
        End Using

    End Sub


    Public Sub UpdateButtonAdvancedOption(ByVal ParentForm As Form)

        For Each btn In Buttons.Values
            Button = New Button(btn)
            Button.Name = "Multiple Records"
            ' A new ButtonProperties is built that keeps the first button's properties ID and
            ' copies only the listed flags; the setter stores it under "ButtonPropertiesRef".
            ButtonProperties = New DataObjects.ButtonProperties
            ButtonProperties.ID = btn.Properties.ID
            ButtonProperties.ExcludeFromServiceCharge = btn.Properties.ExcludeFromServiceCharge
            ButtonProperties.ExcludeFromServiceCharge2 = btn.Properties.ExcludeFromServiceCharge2
            ButtonProperties.ExcludeFromGratuity = btn.Properties.ExcludeFromGratuity
            ButtonProperties.CoversFromItemPrice = btn.Properties.CoversFromItemPrice
            ButtonProperties.NumberCustomers = btn.Properties.NumberCustomers
            ButtonProperties.Covers = btn.Properties.Covers
            ButtonProperties.ExcludeGuestCheckPrint = btn.Properties.ExcludeGuestCheckPrint
            ButtonProperties.PrintScaleLabel = btn.Properties.PrintScaleLabel
            ButtonProperties.RequiresSeatNumber = btn.Properties.RequiresSeatNumber
            ButtonProperties.ExcludeCoupons = btn.Properties.ExcludeCoupons
            ButtonProperties.HasReorder = btn.Properties.HasReorder
            ButtonProperties.RequiresManager = btn.Properties.RequiresManager
            ButtonProperties.HasSpecialTaxes = btn.Properties.HasSpecialTaxes

            Exit For
        Next

        Using wizDialog As New AeroWizard
            With wizDialog
                .Frame.Dock = DockStyle.Fill
                .Title = "Change Projects"
                .HeaderImage = Resources.Project.Images.product_in_proccess_48
                .Frame.SetSession(Of Type)("NextPage", GetType(ButtonSaveExit))

                .Frame.WizardSession.Add("ConceptRef", Concept)
                .Frame.WizardSession.Add("ButtonRef", Button)
                ' Unlike UpdateProject, this dialog also receives "ButtonPropertiesRef", the
                ' template just built.
                .Frame.WizardSession.Add("ButtonPropertiesRef", ButtonProperties)
                .Frame.WizardSession.Add("ButtonsRef", Buttons)
                .Frame.WizardSession.Add("WizardMode", WizardMode)

                .Frame.WizardSession.Add("SalesMultipleRecordChangeType", SalesChangeType)
                .Frame.Go(GetType(ButtonSelectAdvancedOptions))
                If .ShowDialog(ParentForm) = DialogResult.OK Then

                End If
            End With
        End Using

    End Sub


#End Region

#Region "Item"

    Public Sub UpdatePricingModel(
   ByVal ParentForm As Form)

        For Each itm In Items.Values
            ' The template keeps the first item's ID and both its price tier group ID and object.
            Me.Item = New Item(itm.ID)
            Me.Item.Name = "Multiple Records"
            Me.Item.PriceTierGroupId = itm.PriceTierGroupId
            Me.Item.PriceTierGroup = itm.PriceTierGroup
            Exit For
        Next

        ' The item dialogs set no "NextPage" entry, unlike the button dialogs.
        Using wizDialog As New AeroWizard
            With wizDialog
                .Frame.Dock = DockStyle.Fill
                .Title = "Change Pricing Model"
                .HeaderImage = Resources.Project.Images.product_in_proccess_48
                .Frame.WizardSession.Add("ConceptRef", Concept)
                .Frame.WizardSession.Add("ItemRef", Me.Item)
                .Frame.WizardSession.Add("ItemsRef", Items)
                .Frame.WizardSession.Add("WizardMode", WizardMode)

                .Frame.WizardSession.Add("ItemChangeType", ItemChangeType)
                .Frame.Go(GetType(ItemSelectPriceTierGroup))
                If .ShowDialog(ParentForm) = DialogResult.OK Then
                End If
            End With
        End Using

    End Sub

    Public Sub UpdatePricingLocally(
    ByVal ParentForm As Form)

        For Each itm In Items.Values
            ' Only the ID and name are set on the template, and the dialog opens directly at
            ' ItemSaveExit with no selection page first.
            Me.Item = New Item(itm.ID)
            Me.Item.Name = "Multiple Records"
            Exit For
        Next

        Using wizDialog As New AeroWizard
            With wizDialog
                .Frame.Dock = DockStyle.Fill
                .Title = "Change Pricing Model"
                .HeaderImage = Resources.Project.Images.product_in_proccess_48
                .Frame.WizardSession.Add("ConceptRef", Concept)
                .Frame.WizardSession.Add("ItemRef", Me.Item)
                .Frame.WizardSession.Add("ItemsRef", Items)
                .Frame.WizardSession.Add("WizardMode", WizardMode)
                .Frame.WizardSession.Add("ItemChangeType", ItemChangeType)
                .Frame.Go(GetType(ItemSaveExit))
                If .ShowDialog(ParentForm) = DialogResult.OK Then

                End If
            End With
        End Using

    End Sub

    Public Sub UpdateItemAdvancedOption(
   ByVal ParentForm As Form)

        For Each itm In Items.Values
            ' Copies only the advanced fields listed, from the first item, onto a new Item that
            ' shares its ID.
            Me.Item = New Item(itm.ID)
            Me.Item.Name = "Multiple Records"
            Me.Item.Barcode = itm.Barcode
            Me.Item.MasterItemNumber = itm.MasterItemNumber
            Me.Item.PrepMinutes = itm.PrepMinutes
            Me.Item.FoodCostFromRecipe = itm.FoodCostFromRecipe
            Me.Item.FoodCost = itm.FoodCost
            Me.Item.Covers = itm.Covers
            Me.Item.Points = itm.Points
            Me.Item.BatchMultiplier = itm.BatchMultiplier
            Exit For
        Next

        Using wizDialog As New AeroWizard
            With wizDialog
                .Frame.Dock = DockStyle.Fill
                .Title = "Item Advanced Properties"
                .HeaderImage = Resources.Project.Images.product_in_proccess_48
                .Frame.WizardSession.Add("ConceptRef", Concept)
                ' Item is the same property as Me.Item, so the template just built is what goes
                ' into the child session.
                .Frame.WizardSession.Add("ItemRef", Item)
                .Frame.WizardSession.Add("ItemsRef", Items)
                .Frame.WizardSession.Add("WizardMode", WizardMode)

                .Frame.WizardSession.Add("ItemChangeType", ItemChangeType)
                .Frame.Go(GetType(ItemSelectAdvancedOptions))
                If .ShowDialog(ParentForm) = DialogResult.OK Then

                End If
            End With
        End Using

    End Sub

    Public Sub UpdateItemProject(ByVal ParentForm As Form)

        For Each itm In Items.Values
            ' Only Project is carried over, and the dialog opens at ItemSelectProject.
            Me.Item = New Item(itm.ID)
            Me.Item.Name = "Multiple Records"
            Me.Item.Project = itm.Project
            Exit For
        Next

        Using wizDialog As New AeroWizard
            With wizDialog
                .Frame.Dock = DockStyle.Fill
                .Title = "Item Advanced Properties"
                .HeaderImage = Resources.Project.Images.product_in_proccess_48
                .Frame.WizardSession.Add("ConceptRef", Concept)
                .Frame.WizardSession.Add("ItemRef", Item)
                .Frame.WizardSession.Add("ItemsRef", Items)
                .Frame.WizardSession.Add("WizardMode", WizardMode)

                .Frame.WizardSession.Add("ItemChangeType", ItemChangeType)
                .Frame.Go(GetType(ItemSelectProject))
                If .ShowDialog(ParentForm) = DialogResult.OK Then

                End If
            End With
        End Using

    End Sub

#End Region

End Class
