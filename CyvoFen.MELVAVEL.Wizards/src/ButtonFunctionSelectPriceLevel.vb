' Wizard page that picks the price level used for a button's alternate sales price. On entry it
' fills the combo with the concept's price levels, preselects the level already stored in
' ButtonProperties (or the first one), and fixes the navigation targets. On leave, if validation
' passes, it stores the selection in ButtonProperties and replaces the item's prices on the edited
' Button, or on the ScreenButton's button when no Button is in session, with one price at the
' selected level. Validation requires a selection and shows any errors in a label.
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Wizard
Imports System.Text
Imports WizardUtilities

<System.ComponentModel.ToolboxItem(False)> _
Public Class ButtonFunctionSelectPriceLevel

    Private Sub ButtonFunctionSelectPriceLevel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
        Me.MustValidateForm = True
    End Sub

    Private Sub ButtonFunctionSelectPriceLevel_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Cursor.Current = Cursors.WaitCursor

        ' The error label is hidden on entry so a message from an earlier visit does not linger.
        lblErrorMessage.Visible = False

        SetPropertiesFromResources()

        ' Clearing before AddRange keeps repeated page entries from duplicating the levels;
        ' Items.Clear also resets SelectedIndex to -1.
        cmbPriceLevel.Items.Clear()
        cmbPriceLevel.Items.AddRange(Concept.PriceLevels.ToArray())

        If Not ButtonProperties.AltSalesPriceLevel Is Nothing Then
            For Each alternatePriceLevel As PriceLevel In Concept.PriceLevels
                ' The stored level's Name is compared with each level's ID as text, e.g. ID 3
                ' matches Name "3". If nothing matches, SelectedIndex stays -1 and validation
                ' fails on leave.
                If ButtonProperties.AltSalesPriceLevel.Name = alternatePriceLevel.ID.ToString() Then
                    cmbPriceLevel.SelectedIndex = cmbPriceLevel.Items.IndexOf(alternatePriceLevel)
                    Exit For
                End If
            Next
        Else
            cmbPriceLevel.SelectedIndex = 0
        End If

        ' Navigation is set on every entry, whatever level is selected.
        SetNextPage()

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub ButtonFunctionSelectPriceLevel_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        ' When validation fails, neither ButtonProperties nor the item's prices are changed.
        If ValidateForm() Then
            ButtonProperties.AltSalesPriceLevel = cmbPriceLevel.SelectedItem


            ' The Button from the session wins; the screen button's nested button is edited only
            ' when ButtonRef holds Nothing.
            If Button IsNot Nothing Then
                Button.Item.PriceType = CyvoFen.MELVAVEL.DataObjects.Item.PriceTypes.AsSelected
                ' Clear followed by Add leaves exactly one price: the selected level's PriceNumber
                ' on the first tier returned by GetAllPriceTiers.
                Button.Item.Prices.Clear()
                Button.Item.Prices.Add(New Price(1, cmbPriceLevel.SelectedItem.PriceNumber, Concept.GetAllPriceTiers(0).ID))
            Else
                ScreenButton.Button.Item.PriceType = CyvoFen.MELVAVEL.DataObjects.Item.PriceTypes.AsSelected
                ScreenButton.Button.Item.Prices.Clear()
                ScreenButton.Button.Item.Prices.Add(New Price(1, cmbPriceLevel.SelectedItem.PriceNumber, Concept.GetAllPriceTiers(0).ID))
            End If
        End If
    End Sub

#Region "Private Properties"

    Private ReadOnly Property Concept() As Concept
        Get
            Return Me.Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

    Private ReadOnly Property Button() As Cyvofen.MELVAVEL.DataObjects.Button
        Get
            Return Me.Frame.GetSession(Of CyvoFen.MELVAVEL.DataObjects.Button)("ButtonRef")
        End Get
    End Property

    Private ReadOnly Property ScreenButton() As CyvoFen.MELVAVEL.DataObjects.ScreenButton
        Get
            Return Me.Frame.GetSession(Of CyvoFen.MELVAVEL.DataObjects.ScreenButton)("ScreenButtonRef")
        End Get
    End Property

    Private ReadOnly Property ButtonName() As String
        Get
            If Button Is Nothing Then
                Return ScreenButton.Name
            Else
                Return Button.Name
            End If
        End Get
    End Property


    Private ReadOnly Property ButtonProperties() As ButtonProperties
        Get
            Return Me.Frame.GetSession(Of ButtonProperties)("ButtonPropertiesRef")
        End Get
    End Property

    Private ReadOnly Property WizardMode() As WizardMode
        Get
            Return Me.Frame.GetSession(Of WizardMode)("WizardMode")
        End Get
    End Property

#End Region

#Region "Helper Functions"

    ''' <summary>
    ''' Records ButtonSaveExit in the session under ButtonNextPage, while this page's own next page
    ''' is ButtonSelectProject.
    ''' </summary>
    Private Sub SetNextPage()
        Me.Frame.WizardSession("ButtonNextPage") = GetType(ButtonSaveExit)
        Me.NextPage = GetType(ButtonSelectProject)
    End Sub

    Private Sub SetPropertiesFromResources()
        Me.Title = "Set the price level for alternate sales price"
        Me.HeaderTitle = If(Me.WizardMode = WizardMode.WizardModify, _
                                          String.Format(Resources.Generic.Text.WizardHeader_Managing, ButtonName), _
                                          String.Format(Resources.Generic.Text.WizardHeader_Adding, ButtonName))
    End Sub

#End Region

    ''' <summary>
    ''' Builds the errors in a StringBuilder; the label is shown only when some text was added. For
    ''' example, SelectedIndex = -1 adds one message, moves focus to the combo and returns False.
    ''' </summary>
    Public Overrides Function ValidateForm() As Boolean
        Dim bolFormValid As Boolean = True
        Dim sbErrorMessage As New StringBuilder
        If cmbPriceLevel.SelectedIndex < 0 Then
            sbErrorMessage.AppendLine("* You must select a price level.")
            cmbPriceLevel.Focus()
            bolFormValid = False
        End If

        lblErrorMessage.Text = sbErrorMessage.ToString()
        lblErrorMessage.Visible = lblErrorMessage.Text.Length > 0

        Return bolFormValid

    End Function

End Class
