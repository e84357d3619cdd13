' Wizard page that shows a timed item's price and, for a regular button, saves it as the item's
' only price. The Button, ScreenButton and Concept come from the frame session; with no Button,
' the ScreenButton's first price is displayed read-only and never written. On leaving,
' ValidateForm must return True before the item is set to timed pricing. The next page depends on
' whether the concept has prep categories or prep sequences.
Option Explicit On
Option Strict On
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Wizard
Imports System.Text


Public Class ButtonFunctionEnterTimedPrice
    Inherits SegoeUIWizardPage


    Private ReadOnly Property Concept As Concept
        Get
            Return Me.Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

    Private ReadOnly Property Button() As Button
        Get
            Return Me.Frame.GetSession(Of Button)("ButtonRef")
        End Get
    End Property

    Private ReadOnly Property ScreenButton() As ScreenButton
        Get
            Return Me.Frame.GetSession(Of ScreenButton)("ScreenButtonRef")
        End Get
    End Property

    Private ReadOnly Property ButtonProperties() As ButtonProperties
        Get
            Return Me.Frame.GetSession(Of ButtonProperties)("ButtonPropertiesRef")
        End Get
    End Property

    Private ReadOnly Property WizardMode As WizardUtilities.WizardMode
        Get
            Return Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
    End Property

    Private ReadOnly Property ButtonName As String
        Get
            If Button Is Nothing Then
                Return ScreenButton.Name
            Else
                Return Button.Name
            End If
        End Get
    End Property

    Private Sub ButtonFunctionEnterTimedPrice_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
        Me.MustValidateForm = True
    End Sub

    Private Sub ButtonFunctionEnterTimedPrice_WizardPageEnter(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Cursor.Current = Cursors.WaitCursor

        lblErrorMessage.Visible = False
        SetPropertiesFromResources()

        If Button IsNot Nothing Then
            If Button.Item.Prices.Count > 0 Then
                ' Only the first price entry is shown; any others are dropped when the page is
                ' left with a valid price.
                txtTimedPrice.Text = CStr(Button.Item.Prices.Item(0).Price)
            End If
        Else
            If (ScreenButton.Button.Item.Prices.Count > 0) Then
                txtTimedPrice.Text = CStr(ScreenButton.Button.Item.Prices.Item(0).Price)
            End If
            txtTimedPrice.ReadOnly = True
        End If

        SetNextPage()

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub ButtonFunctionEnterTimedPrice_WizardPageLeave(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        If ValidateForm() Then
            If Button IsNot Nothing Then
                Button.Item.PriceType = Item.PriceTypes.Timed
                Button.Item.Prices.Clear()
                ' The list is cleared and refilled with a single price numbered 1 on the concept's
                ' first tier. CDec parses the text directly, and ValidateForm has already checked
                ' that text first.
                Button.Item.Prices.Add(New Price(1, CDec(txtTimedPrice.Text), Concept.GetAllPriceTiers()(0).ID))
            End If
        End If
    End Sub

    Private Sub SetNextPage()
        ' The advanced-options page type is kept in the session under ButtonNextPage, while
        ' NextPage itself goes to the first applicable prep or project page.
        Me.Frame.WizardSession("ButtonNextPage") = GetType(ButtonFunctionSelectAdvancedOptions)

        ' Prep categories take priority over prep sequences: a concept with both goes to the
        ' category page, and one with neither goes straight to project selection.
        If Concept.PrepCategories.Count > 0 Then
            Me.NextPage = GetType(ButtonSelectPrepCategory)
        ElseIf Concept.PrepSequences.Count > 0 Then
            Me.NextPage = GetType(ButtonSelectPrepSequence)
        Else
            Me.NextPage = GetType(ButtonSelectProject)
        End If

    End Sub

    Private Sub SetPropertiesFromResources()
        Me.Title = "Timed price amount"

        If WizardMode = WizardUtilities.WizardMode.WizardModify Then
            Me.HeaderTitle = String.Format(Cyvofen.MELVAVEL.Wizards.Resources.Generic.Text.WizardHeader_Managing, ButtonName)
        Else
            Me.HeaderTitle = String.Format(Cyvofen.MELVAVEL.Wizards.Resources.Generic.Text.WizardHeader_Adding, ButtonName)
        End If

    End Sub

    ''' <summary>
    ''' Returns True for a screen button without checking. For a regular button the text must parse
    ''' as a double greater than zero, so 0 or -1.5 fail with one message and letters fail with
    ''' another.
    ''' </summary>
    Public Overrides Function ValidateForm() As Boolean
        Dim isValid As Boolean = True
        Dim priceAmount As Double = 0.0
        Dim errorMessage As New System.Text.StringBuilder


        If Button Is Nothing Then
            ' A screen button's price is display-only and is not stored, so it is not checked.
        ElseIf Not (Double.TryParse(txtTimedPrice.Text, priceAmount)) Then
            errorMessage.AppendLine("* Timed price amount must be a numeric value.")
            isValid = False
        Else
            If priceAmount <= 0.0 Then
                errorMessage.AppendLine("* Timed price amount must be greather than 0.0")
                isValid = False

            End If
        End If


        ' The label shows the collected messages and is hidden when there are none, so a passing
        ' form clears any earlier error.
        lblErrorMessage.Text = errorMessage.ToString()
        lblErrorMessage.Visible = (lblErrorMessage.Text.Length > 0)

        Return isValid
    End Function
End Class
