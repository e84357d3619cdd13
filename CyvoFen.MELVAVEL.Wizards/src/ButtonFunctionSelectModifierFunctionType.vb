' Wizard page where the user picks how a button will modify a sales item, with each command button
' moving the wizard to a follow-up page. It shares state with the other pages through session
' entries read from the wizard frame: the concept, the shared ButtonProperties, the button being
' edited (ButtonRef, or ScreenButtonRef when that is absent) and the wizard mode. The upsize and
' print-order choices store a ModifierFunction on the shared ButtonProperties before navigating.
' The price and memo choices navigate without touching it. Each time the page is entered, the
' title, header and images are refreshed, and print order is offered only when the concept has
' prep sequences.
Imports Cyvofen.MELVAVEL.DataObjects
Imports WizardUtilities
Imports TorreTo.Shell.Wizard


<System.ComponentModel.ToolboxItem(False)> _
Public Class ButtonFunctionSelectModifierFunctionType

    Private Sub ButtonFunctionSelectModifierFunctionType_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' Runs on every entry to the page, not just the first load, so the header and the print-order
    ''' enable state always reflect the current session.
    ''' </summary>
    Private Sub ButtonFunctionSelectModifierFunctionType_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Cursor.Current = Cursors.WaitCursor
        SetPropertiesFromResources()
        ' With zero prep sequences the print-order choice is disabled, e.g. Count = 0 gives
        ' Enabled = False.
        cmdChangeItemPrintOrder.Enabled = Concept.PrepSequences.Count > 0
        Cursor.Current = Cursors.Default
    End Sub

#Region "Private Properties"

    Private ReadOnly Property Concept() As Concept
        Get
            Return Me.Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

    Private ReadOnly Property ButtonProperties() As ButtonProperties
        Get
            Return Me.Frame.GetSession(Of ButtonProperties)("ButtonPropertiesRef")
        End Get
    End Property

    ''' <summary>
    ''' A Button in the session takes precedence; the screen button's name is used only when
    ''' ButtonRef holds Nothing.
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

    Private ReadOnly Property WizardMode() As WizardMode
        Get
            Return Me.Frame.GetSession(Of WizardMode)("WizardMode")
        End Get
    End Property

#End Region

#Region "Command Button Clicks"

    ''' <summary>
    ''' Leaves ButtonProperties.ModifierFunction unchanged.
    ''' </summary>
    Private Sub cmdChangeItemPrice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChangeItemPrice.Click
        Me.Frame.Go(GetType(ButtonFunctionChooseItemMultiplier))
    End Sub

    ''' <summary>
    ''' The modifier function is written before Go so that it is already in ButtonProperties when
    ''' the next page runs.
    ''' </summary>
    Private Sub cmdUpsizeItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpsizeItem.Click
        ButtonProperties.ModifierFunction = CyvoFen.MELVAVEL.DataObjects.ButtonProperties.ModifierFunctions.Ordering
        Me.Frame.Go(GetType(ButtonFunctionChooseOrdering))
    End Sub

    Private Sub cmdAddMemoToItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddMemoToItem.Click
        Me.Frame.Go(GetType(ButtonFunctionChooseMemoOption))
    End Sub

    ''' <summary>
    ''' Print order shares ButtonChooseModifierType as its next page, so the stored SetPrintOrder
    ''' value is what sets this path apart.
    ''' </summary>
    Private Sub cmdChangeItemPrintOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChangeItemPrintOrder.Click
        ButtonProperties.ModifierFunction = CyvoFen.MELVAVEL.DataObjects.ButtonProperties.ModifierFunctions.SetPrintOrder
        Me.Frame.Go(GetType(ButtonChooseModifierType))
    End Sub

#End Region

    ''' <summary>
    ''' The header uses the Managing format in modify mode and the Adding format otherwise, with the
    ''' button name substituted into either one.
    ''' </summary>
    Private Sub SetPropertiesFromResources()
        Me.Title = "How will this button modify a sales item?"
        Me.HeaderTitle = If(Me.WizardMode = WizardMode.WizardModify, _
                                          String.Format(Resources.Generic.Text.WizardHeader_Managing, ButtonName), _
                                          String.Format(Resources.Generic.Text.WizardHeader_Adding, ButtonName))

        cmdAddMemoToItem.Image = Resources.ButtonRed.Button_Red_Green_Right_48x48
        cmdChangeItemPrice.Image = Resources.ButtonRed.Button_Red_Green_Right_48x48
        cmdUpsizeItem.Image = Resources.ButtonRed.Button_Red_Green_Right_48x48
        cmdChangeItemPrintOrder.Image = Resources.ButtonRed.Button_Red_Green_Right_48x48
    End Sub
End Class
