' Wizard page that lets the user choose how a modifier is routed to prep printers, picking one of
' three RoutingOption values on the ButtonProperties object held in the frame session. On entering
' the page it fills in titles and option texts, copies the stored option into the radio buttons,
' and then works out the next page. While that copy runs, LoadingPage keeps the shared change
' handler from acting. On leaving the page it writes the checked option back. The next page
' depends on the chosen option, on whether the concept has prep sequences, and on the kind of
' button in the session.
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Wizard

<System.ComponentModel.ToolboxItem(False)> _
Public Class ButtonChooseOptionRouting
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

#Region " Properties "

    ''' <summary>
    ''' This is True only while WizardPageEnter copies the stored option into the radios, so
    ''' CheckChanged skips recomputing NextPage for each intermediate state.
    ''' </summary>
    Private m_LoadingPage As Boolean = False

    Private ReadOnly Property Concept() As Concept
        Get
            Return Me.Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

    ''' <summary>
    ''' The name comes from ButtonRef when the session has one, and otherwise from ScreenButtonRef,
    ''' so the header works for both kinds of button.
    ''' </summary>
    Private ReadOnly Property ButtonName() As String
        Get
            If Me.Frame.GetSession(Of Button)("ButtonRef") Is Nothing Then
                Return Me.Frame.GetSession(Of ScreenButton)("ScreenButtonRef").Name
            Else
                Return Me.Frame.GetSession(Of Button)("ButtonRef").Name
            End If
        End Get
    End Property
    Private ReadOnly Property ButtonProperties() As ButtonProperties
        Get
            Return Me.Frame.GetSession(Of ButtonProperties)("ButtonPropertiesRef")
        End Get
    End Property

    Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
    End Property

    Private Property LoadingPage() As Boolean
        Get
            Return m_LoadingPage
        End Get
        Set(ByVal value As Boolean)
            m_LoadingPage = value
        End Set
    End Property
#End Region

#Region " Event Handlers "

    Private Sub ButtonChooseOptionRouting_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
    End Sub

    Private Sub ButtonChooseOptionRouting_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Cursor.Current = Cursors.WaitCursor

        SetPropertiesFromResource()

        ' Each Checked assignment below can raise CheckChanged; with the flag set the handler does
        ' nothing, and SetNextPage runs once afterwards on the final state.
        Me.LoadingPage = True

        ' If RoutingOption matches none of the three values, all three radios end unchecked, and
        ' SetNextPage sends the user to the prep category page because the main item option is not
        ' checked.
        Me.optRouteMainItem.Checked = Me.ButtonProperties.RoutingOption = ButtonProperties.RoutingOptions.MainItem
        Me.optRouteOwnPrep.Checked = Me.ButtonProperties.RoutingOption = ButtonProperties.RoutingOptions.OwnPrepItem
        Me.optRouteAdditionalPrep.Checked = Me.ButtonProperties.RoutingOption = ButtonProperties.RoutingOptions.MainItemAdditionalPrep

        Me.LoadingPage = False

        Me.SetNextPage()

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub ButtonChooseOptionRouting_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        ' If no option is checked, RoutingOption keeps the value it already had.
        If Me.optRouteMainItem.Checked Then
            Me.ButtonProperties.RoutingOption = ButtonProperties.RoutingOptions.MainItem
        ElseIf Me.optRouteOwnPrep.Checked Then
            Me.ButtonProperties.RoutingOption = ButtonProperties.RoutingOptions.OwnPrepItem
        ElseIf Me.optRouteAdditionalPrep.Checked Then
            Me.ButtonProperties.RoutingOption = ButtonProperties.RoutingOptions.MainItemAdditionalPrep
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all three radios, so the next page follows every change the user makes,
    ''' but not the changes made while loading.
    ''' </summary>
    Private Sub optRouteMainItem_CheckChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optRouteAdditionalPrep.CheckChanged, optRouteOwnPrep.CheckChanged, optRouteMainItem.CheckChanged
        If Not Me.LoadingPage Then
            SetNextPage()
        End If
    End Sub

    Private Sub linkWhatShouldIDo_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
        Me.Frame.HelpDialog.Show()
    End Sub
#End Region

#Region " Private Functions "

    ''' <summary>
    ''' The order of the checks decides the result. For example, with the main item option chosen
    ''' and a concept with 2 prep sequences, the page is ButtonSelectPrepSequence whatever the
    ''' button type. Only the main item option with zero sequences reaches the button checks.
    ''' </summary>
    Private Sub SetNextPage()
        If Not Me.optRouteMainItem.Checked Then
            Me.NextPage = GetType(Cyvofen.MELVAVEL.Wizards.ButtonSelectPrepCategory)
        ElseIf Me.Concept.PrepSequences.Count > 0 Then
            Me.NextPage = GetType(Cyvofen.MELVAVEL.Wizards.ButtonSelectPrepSequence)
        ElseIf Me.Frame.GetSession(Of Button)("ButtonRef") Is Nothing Then
            ' A screen button goes to advanced options, as on the prep category and sequence pages.
            Me.NextPage = GetType(Cyvofen.MELVAVEL.Wizards.ButtonSelectAdvancedOptions)
        ElseIf Me.Frame.GetSession(Of Button)("ButtonRef").ButtonType = Button.ButtonTypes.SpecialFunction OrElse Me.Frame.GetSession(Of Button)("ButtonRef").ButtonType = Button.ButtonTypes.ItemLookup Then
            Me.NextPage = GetType(Cyvofen.MELVAVEL.Wizards.ButtonSelectProject)
        Else
            Me.NextPage = GetType(Cyvofen.MELVAVEL.Wizards.ButtonModifierSelectAction)
        End If
    End Sub


    Private Sub SetPropertiesFromResource()
        Me.Title = "Prep printer routing settings"
        ' The Managing header is used only in Modify mode; every other mode gets the Adding
        ' header.
        Select Case Me.WizardMode
            Case WizardUtilities.WizardMode.WizardModify
                Me.HeaderTitle = String.Format(CyvoFen.MELVAVEL.Wizards.Resources.Generic.Text.WizardHeader_Managing, Me.ButtonName)
            Case Else
                Me.HeaderTitle = String.Format(CyvoFen.MELVAVEL.Wizards.Resources.Generic.Text.WizardHeader_Adding, Me.ButtonName)
        End Select
        With Me.optRouteMainItem
            .ImageType = VistaRadioButton.ImageTypes.Custom
            .Image = CyvoFen.MELVAVEL.Wizards.Resources.ButtonGreen.Button_Green_Blue_Right_48x48
            .Text = "Follow the prep category of the sales item"
            .Description = "This modifier will print to the same prep category as the sales item."
        End With
        With Me.optRouteOwnPrep
            .ImageType = VistaRadioButton.ImageTypes.Custom
            .Image = CyvoFen.MELVAVEL.Wizards.Resources.ButtonGreen.Button_Green_Blue_Right_48x48
            .Text = "Use a different prep category"
            .Description = "This modifier will use a different prep category than the sales item."
        End With
        With Me.optRouteAdditionalPrep
            .ImageType = VistaRadioButton.ImageTypes.Custom
            .Image = CyvoFen.MELVAVEL.Wizards.Resources.ButtonGreen.Button_Green_Blue_Right_48x48
            .Text = "Follow the sales item and use a different prep category"
            .Description = "This modifier will print with the sales item and to a different prep category."
        End With
        ' The help dialog takes its title from the link label's text, so the two stay the same.
        Me.Frame.HelpDialog.Title = Me.lnkHelp.Text
        Me.Frame.HelpDialog.HelpText = CyvoFen.MELVAVEL.Wizards.Resources.Buttons.Text.ChooseOptionRouting_HelpText
    End Sub


#End Region

End Class
