<System.ComponentModel.ToolboxItem(False)> _
Public Class MultRecChangeButtonSelectType

#Region "Private Properties"

    Private ReadOnly Property WizardController() As MultiRecChangeWizardController
        Get
            ' Holds whatever Load stored under "WizardController", so the click handlers depend on
            ' Load having run.
            Return Frame.GetSession(Of MultiRecChangeWizardController)("WizardController")
        End Get
    End Property

    Private ReadOnly Property Concept() As DataObjects.Concept
        Get
            Return Frame.GetSession(Of DataObjects.Concept)("ConceptRef")
        End Get
    End Property

#End Region

#Region "Event Handlers"

    Private Sub MultRecChangeButtonSelectType_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dock = DockStyle.Fill

        '//-- This will check to see if a concept reference has been set.
        If Concept IsNot Nothing Then

            ' Keeps a controller already in the session, so earlier choices survive when this page
            ' loads again.
            If Not Me.Frame.WizardSession.Contains("WizardController") Then

                '//-- Create a controller for the multi record change wizard.
                Me.Frame.WizardSession.Add("WizardController", New MultiRecChangeWizardController(Me.Frame))

            End If

        Else
            ' The page needs "ConceptRef" in the session before it loads, or loading throws.
            Throw New NullReferenceException("You must set the concept reference before loading this wizard")
        End If
    End Sub

    ''' <summary>
    ''' Modifiers starts disabled in the designer and becomes clickable only here; Functions and
    ''' Function Modifiers stay disabled.
    ''' </summary>
    Private Sub MultRecChangeButtonSelectType_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageEnter
        cmdSalesItems.Enabled = True
        cmdModifiers.Enabled = True

        ' Titles, help text and images are reapplied on every entry, since the help dialog belongs
        ' to the shared frame.
        SetPropertiesFromResources()
    End Sub

    '//-- Events fired when the various button types are selected.
#Region "Related Button Types"

    Private Sub cmdSellButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalesItems.Click
        WizardController.ButtonType = DataObjects.Button.ButtonTypes.SalesItems
        CreateButton()
    End Sub

    Private Sub cmdModifyButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModifiers.Click
        WizardController.ButtonType = DataObjects.Button.ButtonTypes.Modifiers
        CreateButton()
    End Sub

    Private Sub cmdSpecialFunctionButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFunctions.Click
        WizardController.ButtonType = DataObjects.Button.ButtonTypes.Functions
        CreateButton()
    End Sub

    Private Sub cmdFunctionModifiers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFunctionModifiers.Click
        WizardController.ButtonType = DataObjects.Button.ButtonTypes.FunctionModifiers
        CreateButton()
    End Sub
#End Region

    '//-- This method actually creates our button.
    Private Sub CreateButton()
        ' Each click makes a new button and replaces the controller's Button and ButtonProperties.
        ' The click handlers set ButtonType first, because it is copied onto the new button before
        ' the page moves on.
        With WizardController

            '//-- Set a reference to the new button.
            .Button = .Concept.CreateButton("Multi Record Change")

            '//-- Set a reference to our new buttons properites.
            .ButtonProperties = .Button.Properties

            '//-- Once the user has that information, associate it with our newly created Button.
            .Button.ButtonType = .ButtonType

            '//-- Move on to the specific button options page
            'We only go to the next page once the button is created.
            Frame.Go(.GetNextPage(Me))

        End With
    End Sub

#Region "Help"
    '//-- This event handler will initialize the wizard level help button.
    Private Sub linkWhatShouldIDo_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkWhatShouldIDo.LinkClicked
        Frame.HelpDialog.Show()
    End Sub

#End Region

#End Region

#Region "Methods"
    '//-- This method sets all the pages properties via the resource file 
    Private Sub SetPropertiesFromResources()

        '//-- This function is used to set all the page and frame properites with the correct text values.
        '//-- This function use the resource object form the common resources dll for the States and Buttons text.
        Me.Title = "What type of button(s) do you want to change?"
        linkWhatShouldIDo.Text = Resources.Generic.Text.HelpLinkText_WhatShouldIDo

        ' The help title copies the link text, so it must come after the link text is set.
        Me.Frame.HelpDialog.Title = linkWhatShouldIDo.Text
        Me.Frame.HelpDialog.HelpText = Resources.Buttons.Text.ButtonSelectType_HelpText

        '//-- Set command button properites.
        Me.cmdSalesItems.Image = Resources.ButtonBlue.Button_Blue_Blue_Right_48x48

        Me.cmdModifiers.Image = Resources.ButtonGreen.Button_Green_Blue_Right_48x48

        Me.cmdFunctions.Image = Resources.ButtonRed.Button_Red_Blue_Right_48x48

        ' Function Modifiers uses the same green image as Modifiers.
        Me.cmdFunctionModifiers.Image = Resources.ButtonGreen.Button_Green_Blue_Right_48x48
    End Sub
#End Region

End Class
