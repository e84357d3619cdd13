' Wizard page that shows a memo item's validation file number and, for a regular button, writes it
' back into the item's price list. The objects it works on come from the frame session: when the
' session holds a Button the number is editable, otherwise the ScreenButton's button is only
' displayed read-only. On entering, the page fills the text box from the price numbered 10. On
' leaving, ValidateForm must pass before the item is switched to memo pricing and its prices are
' rebuilt. The next page is always ButtonChooseModifierType.
Option Explicit On
Option Strict On
Imports TorreTo.Shell.Wizard
Imports Cyvofen.MELVAVEL.DataObjects
Public Class ButtonFunctionEnterMemoValidationNumber
    Inherits SegoeUIWizardPage


    ''' <summary>
    ''' These properties read from the frame session on every access, so the page keeps no fields of
    ''' its own; Concept supplies the price tier used when prices are rebuilt.
    ''' </summary>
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

    ''' <summary>
    ''' The session holds either a Button or a ScreenButton for this page, and the header uses
    ''' whichever name is present.
    ''' </summary>
    Private ReadOnly Property ButtonName As String
        Get
            If Button Is Nothing Then
                Return ScreenButton.Name
            Else
                Return Button.Name
            End If
        End Get
    End Property

    Private Sub ButtonFunctionEnterMemoValidationNumber_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
        Me.MustValidateForm = True
    End Sub

    Private Sub ButtonFunctionEnterMemoValidationNumber_WizardPageEnter(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Cursor.Current = Cursors.WaitCursor

        lblErrorMessage.Visible = False
        SetPropertiesFromResources()

        ' The validation number is kept as the price numbered 10. If no such price exists,
        ' FirstOrDefault yields Nothing, reading its Price throws, and the catch shows 0 instead.
        If Button IsNot Nothing Then
            If Button.Item.Prices.Count > 0 Then
                Try
                    txtMemoValidationNumber.Text = CStr(Convert.ToInt32(Button.Item.Prices.Where(Function(x) x.Number = 10).ToList().FirstOrDefault().Price))
                Catch ex As Exception
                    txtMemoValidationNumber.Text = CStr(0)
                End Try

            End If
        Else
            If (ScreenButton.Button.Item.Prices.Count > 0) Then
                Try
                    txtMemoValidationNumber.Text = CStr(Convert.ToInt32(ScreenButton.Button.Item.Prices.Where(Function(x) x.Number = 10).ToList().FirstOrDefault().Price))
                Catch ex As Exception
                    txtMemoValidationNumber.Text = CStr(0)
                End Try
            End If
            ' Screen buttons are only shown, so the box is locked and nothing is saved on leave.
            txtMemoValidationNumber.ReadOnly = True
        End If

        SetNextPage()

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub ButtonFunctionEnterMemoValidationNumber_WizardPageLeave(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        If ValidateForm() Then
            If Button IsNot Nothing Then
                Button.Item.PriceType = Item.PriceTypes.Memo
                Button.Item.Prices.Clear()
                ' Memo pricing stores nine zero-valued prices numbered 1 to 9 ahead of the number
                ' itself, all on the concept's first price tier.
                For i As Integer = 1 To 9
                    Button.Item.Prices.Add(New Price(i, 0, Concept.GetAllPriceTiers()(0).ID))
                Next
                ' The text is parsed as a double and rounded to an integer before storing, so 7.6
                ' is saved as 8 and 2.5 as 2.
                Button.Item.Prices.Add(New Price(10, CDec(CInt(Double.Parse(txtMemoValidationNumber.Text))), Concept.GetAllPriceTiers()(0).ID))
            End If
        End If
    End Sub

    Private Sub SetNextPage()
        Me.NextPage = GetType(ButtonChooseModifierType)
    End Sub

    Private Sub SetPropertiesFromResources()
        Me.Title = "Validation File Number"

        lblDescription.Text = "Enter the validation file number associated with the item attached to this button."

        If WizardMode = WizardUtilities.WizardMode.WizardModify Then
            Me.HeaderTitle = String.Format(Cyvofen.MELVAVEL.Wizards.Resources.Generic.Text.WizardHeader_Managing, ButtonName)
        Else
            Me.HeaderTitle = String.Format(Cyvofen.MELVAVEL.Wizards.Resources.Generic.Text.WizardHeader_Adding, ButtonName)
        End If

    End Sub

    Public Overrides Function ValidateForm() As Boolean
        Dim isValid As Boolean = True
        Dim validationFileNumber As Integer = 0
        Dim errorMessage As New System.Text.StringBuilder
        Dim parsedNumber As Double = validationFileNumber
        Dim isNumber As Boolean = Double.TryParse(txtMemoValidationNumber.Text, parsedNumber)
        ' CInt rounds to the nearest integer, with ties going to even, so the check below sees the
        ' rounded value: 0.4 becomes 0 and is rejected, while 0.6 becomes 1 and passes.
        validationFileNumber = CInt(parsedNumber)

        If Button Is Nothing Then
            ' A screen button's number is display-only and is not stored, so it is not checked.
        ElseIf (Not isNumber) Then
            errorMessage.AppendLine("* Validation file number must be a numeric value.")
            isValid = False
        Else
            If (validationFileNumber <= 0) Then
                errorMessage.AppendLine("* Validation file number must be greather than 0")
                isValid = False
            End If
        End If

        lblErrorMessage.Text = errorMessage.ToString()
        lblErrorMessage.Visible = (lblErrorMessage.Text.Length > 0)

        Return isValid
    End Function
End Class
