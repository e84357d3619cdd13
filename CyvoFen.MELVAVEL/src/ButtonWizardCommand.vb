' Opens the button wizard as a modal dialog at a chosen start page and seeds its session
' beforehand. Several private launchers pick a start page, and some also pick a header image and
' button type. They all feed LaunchWizard. LaunchWizard writes flags into the wizard session
' before the first page is entered: clear-type, redirect mode, the button type and whether to skip
' type selection. It attaches the current concept, or routes through concept selection when none
' is current. After an OK result it reassigns the current concept.
Imports System.Drawing
Imports CyvoFen.MELVAVEL.Wizards
Imports CyvoFen.MELVAVEL.Wizards.WizardUtilities
Imports TorreTo.CompositeUI
Imports TorreTo.CompositeUI.Commands
Imports TorreTo.Shell
Imports TorreTo.Shell.Wizard


Public Class ButtonWizardCommand
    Inherits ReflectionCommand

#Region "Constants"

    ''' <summary>
    ''' The Launch* constants below hold strings equal to the names of the private launch methods in
    ''' this class, so keep each pair in step when renaming.
    ''' </summary>
    Public Const ButtonWizard As String = "Wizard.Buttons"
    Public Const ButtonWizardSales As String = "Wizard.Buttons.Sales"
    Public Const ButtonWizardModifier As String = "Wizard.Buttons.Modifiers"
    Public Const ButtonWizardFunction As String = "Wizard.Buttons.Functions"
    Public Const ButtonWizardModifierFunction As String = "Wizard.Buttons.ModifierFunctions"
    Public Const ButtonModifyWizard As String = "Wizard.Buttons.Modify"
    Public Const ButtonAddWizard As String = "Wizard.Buttons.Add"

    Public Const LaunchButtonWizardModule As String = "LaunchButtonWizard"

    Public Const ButtonWizardModifyCommand As String = "LaunchButtonWizardModify"
    Public Const ButtonWizardAddCommand As String = "LaunchButtonWizardAdd"
    Public Const SalesButtonWizardCommand As String = "LaunchSalesButtonWizard"
    Public Const ModifiersButtonWizardCommand As String = "LaunchModifiersButtonWizard"
    Public Const FunctionsButtonWizardCommand As String = "LaunchFunctionsButtonWizard"
    Public Const ModifierFunctionsButtonWizardCommand As String = "LaunchModifierFunctionsButtonWizard"

#End Region

#Region " Constructor(s) "


    Public Sub New(ByVal CommandName As String, ByVal WorkItem As WorkItem)
        MyBase.New(CommandName, WorkItem)
    End Sub

#End Region

#Region " Wizard Launching "

    ''' <summary>
    ''' The typed launchers fix the button type, so LaunchWizard stores it and sets SkipTypeSelect
    ''' to True. The Functions and ModifierFunctions launchers pass the same red image.
    ''' </summary>
    Private Sub LaunchSalesButtonWizard()
        LaunchWizard(GetType(ButtonSelectAction), Resources.ButtonBlue.Button_Blue_48x48, Cyvofen.MELVAVEL.DataObjects.Button.ButtonTypes.Sales)
    End Sub

    Private Sub LaunchModifiersButtonWizard()
        LaunchWizard(GetType(ButtonSelectAction), Resources.ButtonGreen.Button_Green_48x48, Cyvofen.MELVAVEL.DataObjects.Button.ButtonTypes.Modifiers)
    End Sub

    Private Sub LaunchFunctionsButtonWizard()
        LaunchWizard(GetType(ButtonSelectAction), Resources.ButtonRed.Button_Red_48x48, Cyvofen.MELVAVEL.DataObjects.Button.ButtonTypes.Functions)
    End Sub

    Private Sub LaunchModifierFunctionsButtonWizard()
        LaunchWizard(GetType(ButtonSelectAction), Resources.ButtonRed.Button_Red_48x48, Cyvofen.MELVAVEL.DataObjects.Button.ButtonTypes.ModifierFunctions)
    End Sub
    ''' <summary>
    ''' Passes no image and no type. The header falls back to the blue image, and ButtonType stays
    ''' None, so only SkipTypeSelect=False is written.
    ''' </summary>
    Private Sub LaunchButtonWizard()

        LaunchWizard(GetType(ButtonSelectAction))
    End Sub

    Private Sub LaunchButtonWizardModify()

        LaunchWizard(GetType(ButtonSelectButton))
    End Sub

    Private Sub LaunchButtonWizardAdd()

        LaunchWizard(GetType(ButtonSelectCreateAction))

    End Sub

    ''' <summary>
    ''' HeaderImage and ButtonType are optional. Nothing means the blue image, and None means no
    ''' type is stored. The Using block disposes the wizard once ShowDialog returns, so every
    ''' session value is set before the dialog is shown.
    ''' </summary>
    Friend Sub LaunchWizard(ByVal StartPage As Type, Optional ByVal HeaderImage As Image = Nothing, Optional ByVal ButtonType As Cyvofen.MELVAVEL.DataObjects.Button.ButtonTypes = Cyvofen.MELVAVEL.DataObjects.Button.ButtonTypes.None)
        Using aero As New AeroWizard
            With aero
                .Title = "Button"

                If HeaderImage IsNot Nothing Then
                    .HeaderImage = HeaderImage
                Else
                    .HeaderImage = Resources.ButtonBlue.Button_Blue_48x48
                End If

                ' Indicates that we will clear the current session settings for button types and categories later in the wizard
                If StartPage Is GetType(ButtonSelectButton) Then .Frame.WizardSession.Item("ClearButtonType") = True

                ' Redirect mode is set only for the ButtonSelectAction and ButtonSelectButton
                ' start pages, and ButtonSelectCreateAction leaves it unset. Is compares exact
                ' Type objects, so a subclass of these pages would not match.
                If StartPage Is GetType(ButtonSelectAction) OrElse StartPage Is GetType(ButtonSelectButton) Then .Frame.WizardSession.Item("WizardMode") = WizardMode.Redirect

                ' The type is stored only when its value is above None. Otherwise SkipTypeSelect
                ' is still written, as False, so the session always holds that key.
                If ButtonType > Cyvofen.MELVAVEL.DataObjects.Button.ButtonTypes.None Then
                    .Frame.WizardSession("ButtonType") = ButtonType
                    .Frame.WizardSession("SkipTypeSelect") = True
                Else
                    .Frame.WizardSession("SkipTypeSelect") = False
                End If

                ' With a current concept, it goes into ConceptRef and the wizard opens at
                ' StartPage. Without one, StartPage is kept under NextPage and the wizard opens on
                ' concept selection instead.
                If WorkItem.Services.Get(Of ConceptService)().CurrentConcept IsNot Nothing Then
                    .Frame.SetSession("ConceptRef", WorkItem.Services.Get(Of ConceptService)().CurrentConcept)
                    .Frame.Go(StartPage)
                Else
                    .Frame.SetSession("NextPage", StartPage)
                    .Frame.Go(GetType(ConceptSelectConcept))
                End If

                ' Only an OK result touches the concept service, so a cancelled wizard leaves the
                ' current concept as it was.
                If .ShowDialog(TorreTo.Shell.Common.Functions.ParentForm) = DialogResult.OK Then
                    WorkItem.Services.Get(Of ConceptService)().CurrentConcept = WorkItem.Services.Get(Of ConceptService)().CurrentConcept    ' refresh view
                End If

            End With
        End Using

    End Sub

#End Region

End Class
