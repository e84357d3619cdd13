' A wizard page for choosing whether a gift card button activates a new card or reloads an
' existing one. Entering the page sets its titles and option texts, checks the radio button
' matching the shared ButtonProperties FunctionType, and sets the next page; leaving it writes the
' checked option back to FunctionType. The next page depends only on the concept's prep categories
' and prep sequences, not on which option is chosen. The ButtonNextPage session entry is set to
' the advanced options page on every call to SetNextPage. Every value is read from the wizard
' frame's session each time a property is accessed.
Imports System.ComponentModel.Design
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Data
Imports TorreTo.Shell
Imports TorreTo.Shell.Wizard

Public Class ButtonFunctionChooseGiftCardOptions
    Inherits SegoeUIWizardPage


    Private ReadOnly Property Concept() As Concept
        Get
            Return Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

    Private ReadOnly Property ButtonProperties() As ButtonProperties
        Get
            Return Frame.GetSession(Of ButtonProperties)("ButtonPropertiesRef")
        End Get
    End Property

    Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
    End Property

    ''' <summary>
    ''' May be Nothing; SetPropertiesFromResource then uses ScreenButton for the header name.
    ''' </summary>
    Private ReadOnly Property Button() As Cyvofen.MELVAVEL.DataObjects.Button
        Get
            Return Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Button)("ButtonRef")
        End Get
    End Property

    ''' <summary>
    ''' Read only when ButtonRef is Nothing; if both entries are Nothing, the header lines raise an
    ''' exception on Name.
    ''' </summary>
    Private ReadOnly Property ScreenButton() As ScreenButton
        Get
            Return Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.ScreenButton)("ScreenButtonRef")
        End Get
    End Property

    Private Sub ButtonFunctionChooseGiftCardOptions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
        ' Turns on form validation for this page; the rule lives in ValidateForm.
        Me.MustValidateForm = True
    End Sub

    Private Sub ButtonFunctionChooseGiftCardOptions_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageEnter
        Cursor.Current = Cursors.WaitCursor

        SetPropertiesFromResource()

        ' Set selected state of radio buttons based on button's current function type
        optActivateGiftCard.Checked = (Me.ButtonProperties.FunctionType = DataObjects.ButtonProperties.FunctionTypes.GiftCardActivate)
        optReloadGiftCard.Checked = (Me.ButtonProperties.FunctionType = DataObjects.ButtonProperties.FunctionTypes.GiftCardReload)

        ' The next page does not depend on the radio states just set, so their order relative to
        ' this call does not matter.
        SetNextPage()

        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' With neither option checked, FunctionType keeps its previous value.
    ''' </summary>
    Private Sub ButtonFunctionChooseGiftCardOptions_WizardPageLeave(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageLeave
        ' Set the button function type based on the selected radio button
        If optActivateGiftCard.Checked Then
            Me.ButtonProperties.FunctionType = DataObjects.ButtonProperties.FunctionTypes.GiftCardActivate

        ElseIf optReloadGiftCard.Checked Then
            Me.ButtonProperties.FunctionType = DataObjects.ButtonProperties.FunctionTypes.GiftCardReload

        End If

    End Sub

    ''' <summary>
    ''' Checks prep categories first, then prep sequences, then falls back to project selection; for
    ''' example, 0 categories and 2 sequences gives ButtonSelectPrepSequence, while 1 category skips
    ''' the sequence check entirely.
    ''' </summary>
    Private Sub SetNextPage()
        ' Store the next page
        Me.Frame.WizardSession("ButtonNextPage") = GetType(ButtonFunctionSelectAdvancedOptions)

        If CType(Concept.PrepCategories, List(Of PrepCategory)).Count > 0 Then
            ' Prep Category selection page
            Me.NextPage = GetType(ButtonSelectPrepCategory)
        ElseIf CType(Concept.PrepSequences, List(Of PrepSequence)).Count > 0 Then
            ' Prep Sequence selection page
            Me.NextPage = GetType(ButtonSelectPrepSequence)
        Else
            ' Project selection page 
            Me.NextPage = GetType(ButtonSelectProject)
        End If
    End Sub


    '---------------------------------------------------------------------------
    ' SetPropertiesFromResource
    ' Sets wizard page properties from resource (strings, images, etc.) values
    '     
    '---------------------------------------------------------------------------
    Private Sub SetPropertiesFromResource()
        ' Set wizard page header
        Me.Title = "Select the type of gift card function you want this button to perform"

        ' Any mode other than WizardModify uses "Adding"; for example, WizardModify with no Button
        ' and a ScreenButton named Card gives "Managing 'Card'".
        Select Case Me.WizardMode
            Case WizardUtilities.WizardMode.WizardModify
                ' Button takes precedence over ScreenButton for the name shown in the header.
                If Button IsNot Nothing Then
                    Me.HeaderTitle = String.Format("Managing '{0}'", Button.Name)
                Else
                    Me.HeaderTitle = String.Format("Managing '{0}'", Me.ScreenButton.Name)
                End If

            Case Else
                If Button IsNot Nothing Then
                    Me.HeaderTitle = String.Format("Adding '{0}'", Button.Name)
                Else
                    Me.HeaderTitle = String.Format("Adding '{0}'", Me.ScreenButton.Name)
                End If

        End Select


        With optActivateGiftCard
            .ImageType = VistaRadioButton.ImageTypes.Custom
            .Image = Global.CyvoFen.MELVAVEL.Wizards.Resources.ButtonRed.Button_Red_Blue_Right_48x48
            .Text = "Activate a gift card"
            .Description = "This  button will activate a new gift card."
        End With

        With optReloadGiftCard
            .ImageType = VistaRadioButton.ImageTypes.Custom
            .Image = Global.CyvoFen.MELVAVEL.Wizards.Resources.ButtonRed.Button_Red_Blue_Right_48x48
            .Text = "Reload a gift card"
            .Description = "This button will apply additional funds to a previously activated gift card."
        End With
    End Sub

    ''' <summary>
    ''' Returns True only when activate or reload is checked; with neither checked the page reports
    ''' invalid.
    ''' </summary>
    Public Overrides Function ValidateForm() As Boolean
        Dim valid As Boolean = False

        If optActivateGiftCard.Checked OrElse optReloadGiftCard.Checked Then
            valid = True
        End If
        Return valid
    End Function


End Class
