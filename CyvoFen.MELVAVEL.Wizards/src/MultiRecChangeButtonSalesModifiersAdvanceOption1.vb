' Lets the user choose which modifier pop-ups should be hidden on buttons changed in bulk. It
' carries that choice between the radio buttons and the ButtonProperties and UpdateStatus objects
' that the wizard controller keeps in the frame session. On entry, new objects are created only
' when the controller's change type is ButtonModifiers. The stored properties are then shown as
' radio choices, and the checkbox state is copied into the status flags. On leave, the radio
' choice is written back and the change type becomes AdvancedOptions, so a later entry keeps what
' was chosen.
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Data
Imports CyvoFen.MELVAVEL.Wizards.Resources
Imports TorreTo.Shell.Wizard

<System.ComponentModel.ToolboxItem(False)> _
Public Class MultiRecChangeButtonSalesModifiersAdvanceOption1
    Inherits SegoeUIWizardPage

#Region "Properties"
    ' Wizard Controller
	Private ReadOnly Property WizardController() As MultiRecChangeWizardController
		Get
			' The controller is fetched from the frame session on each access, so every page of
			' the wizard reads and writes the same controller state.
			Return Frame.GetSession(Of MultiRecChangeWizardController)("WizardController")
		End Get
	End Property
#End Region

#Region "Wizard Page Processing Events"
    Private Sub MultiRecChangeButtonSalesModifiersAdvanceOption1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dock = DockStyle.Fill
        ' NextPage is set once at load, from the controller's choice for this page.
        NextPage = WizardController.GetNextPage(Me)
    End Sub

    Private Sub MultiRecChangeButtonSalesModifiersAdvanceOption1_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        SetPropertiesFromResources()
        Dim controller As MultiRecChangeWizardController = WizardController
        ' The selection page sets ButtonModifiers just before it navigates here, and the leave
        ' handler changes it, so this reset runs only on the first entry after that choice.
        If WizardController.SalesChangeType = WizardUtilities.SalesMultipleRecordChangeType.ButtonModifiers Then
            controller.Status = New UpdateStatus
            controller.Button = New DataObjects.Button
            controller.Button.Name = "Multiple Records"
            controller.ButtonProperties = New DataObjects.ButtonProperties
        End If
        ButtonPropertiesToGui(controller.ButtonProperties)
        controller = Nothing
        ' The checkbox keeps its state between visits, so the group and the Status flags,
        ' which may have just been made anew, are set from it again.
        enableModifyModifyMayChanges_CheckedChanged(Nothing, Nothing)
    End Sub
    Private Sub MultiRecChangeButtonSalesModifiersAdvanceOption1_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        Dim ButtonProperties As Cyvofen.MELVAVEL.DataObjects.ButtonProperties = WizardController.ButtonProperties
        ' All hides both pop-ups, None hides only the auto-modifier pop-up, and Mays hides only
        ' the may-select pop-up; if no radio is checked, the properties keep their values.
        If optModifyAll.Checked Then
            ButtonProperties.HideAutoModifierPopUp = True
            ButtonProperties.HideMaySelectPopUp = True
        ElseIf optModifyNone.Checked Then
            ButtonProperties.HideAutoModifierPopUp = True
            ButtonProperties.HideMaySelectPopUp = False
        ElseIf optModifyMays.Checked Then
            ButtonProperties.HideAutoModifierPopUp = False
            ButtonProperties.HideMaySelectPopUp = True
        End If
        ButtonProperties = Nothing
        GuiToButtonProperties(WizardController.ButtonProperties)
        ' Moving off ButtonModifiers stops the enter handler from replacing Button,
        ' ButtonProperties and Status if the user returns to this page.
        WizardController.SalesChangeType = WizardUtilities.SalesMultipleRecordChangeType.AdvancedOptions
    End Sub
    Private Sub ButtonPropertiesToGui(ByVal Properties As Cyvofen.MELVAVEL.DataObjects.ButtonProperties)
        Dim ButtonProperties As Cyvofen.MELVAVEL.DataObjects.ButtonProperties = Properties
        ' This reverses the leave mapping; both flags False has no radio of its own and is shown
        ' as All, so leaving without changes then saves both flags as True.
        If ButtonProperties.HideAutoModifierPopUp = True AndAlso ButtonProperties.HideMaySelectPopUp = True Then
            optModifyAll.Checked = True
        ElseIf ButtonProperties.HideAutoModifierPopUp = False AndAlso ButtonProperties.HideMaySelectPopUp = True Then
            optModifyMays.Checked = True
        ElseIf ButtonProperties.HideAutoModifierPopUp = True AndAlso ButtonProperties.HideMaySelectPopUp = False Then
            optModifyNone.Checked = True
        Else
            optModifyAll.Checked = True
        End If
        ButtonProperties = Nothing
    End Sub
    Private Sub GuiToButtonProperties(ByVal Properties As Cyvofen.MELVAVEL.DataObjects.ButtonProperties)
        Dim ButtonProperties As Cyvofen.MELVAVEL.DataObjects.ButtonProperties = Properties
        If optModifyAll.Checked Then
            ButtonProperties.HideAutoModifierPopUp = True
            ButtonProperties.HideMaySelectPopUp = True
        ElseIf optModifyNone.Checked Then
            ButtonProperties.HideAutoModifierPopUp = True
            ButtonProperties.HideMaySelectPopUp = False
        ElseIf optModifyMays.Checked Then
            ButtonProperties.HideAutoModifierPopUp = False
            ButtonProperties.HideMaySelectPopUp = True
        End If
        ButtonProperties = Nothing
    End Sub
    Private Sub SetPropertiesFromResources()
        Title = "Advanced button properties"
        HeaderTitle = "Managing Mulitple Button(s)"
    End Sub
#End Region

    ''' <summary>
    ''' Checking the box enables the pop-up group and sets both Status hide flags True, while
    ''' unchecking disables the group and clears the flags; only this box is read, not
    ''' enableExcludeFromServiceCharge2.
    ''' </summary>
    Private Sub enableModifyModifyMayChanges_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles enableModifyModifyMayChanges.CheckedChanged
        Dim Status As UpdateStatus = WizardController.Status
        If enableModifyModifyMayChanges.Checked Then
            grpModifierPopup.Enabled = True
            Status.ButtonHideAutoModifierPopUp = True
            Status.ButtonHideMaySelectPopUp = True
        Else
            grpModifierPopup.Enabled = False
            Status.ButtonHideAutoModifierPopUp = False
            Status.ButtonHideMaySelectPopUp = False
        End If
        Status = Nothing
    End Sub
    Private Sub enableExcludeFromServiceCharge2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles enableExcludeFromServiceCharge2.CheckedChanged
        Dim Status As UpdateStatus = WizardController.Status
        ' Either box being checked keeps the group enabled and both flags set, and the group is
        ' disabled only when both boxes are clear.
        If enableModifyModifyMayChanges.Checked Or enableExcludeFromServiceCharge2.Checked Then
            grpModifierPopup.Enabled = True
            Status.ButtonHideAutoModifierPopUp = True
            Status.ButtonHideMaySelectPopUp = True
        Else
            grpModifierPopup.Enabled = False
            Status.ButtonHideAutoModifierPopUp = False
            Status.ButtonHideMaySelectPopUp = False
        End If
        Status = Nothing
    End Sub

End Class
