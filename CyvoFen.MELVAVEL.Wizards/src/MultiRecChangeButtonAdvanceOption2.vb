' Wizard page for five optional button settings, each behind an enable checkbox that unlocks its
' group and sets a matching update flag in the controller's Status. On every enter, the page turns
' all enable boxes and groups off, fills the setting checkboxes from the controller's shared
' ButtonProperties, and recomputes NextPage. On leave, it writes the checkboxes back into the same
' ButtonProperties object. Two settings are stored inverted: the zero-dollar box is the negation
' of ExcludeGuestCheckPrint, and the coupons box is the negation of ExcludeCoupons. The controller
' is read from the frame session under the key "WizardController" on each access, so its state is
' shared through that session.
Imports System.ComponentModel
Imports TorreTo.Shell.Wizard
Imports CyvoFen.MELVAVEL.DataObjects

''' <summary>
''' Advance option.
''' </summary>
<ToolboxItem(False)> _
Partial Public Class MultiRecChangeButtonAdvanceOption2
    Inherits SegoeUIWizardPage

    ''' <summary>
    ''' A short hand way to getting our Wizard Controller object
    ''' </summary>
    Private ReadOnly Property WizardController() As MultiRecChangeWizardController
        Get
            ' Not cached, so each call looks the controller up again, and the key must match the
            ' one it was stored under.
            Return Frame.GetSession(Of MultiRecChangeWizardController)("WizardController")
        End Get
    End Property

    Private Sub MultiRecChangeButtonAdvanceOption2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dock = DockStyle.Fill
        ' Sets NextPage before the page is first entered; WizardPageEnter computes it again.
        SetNextPage()
    End Sub

    Private Sub MultiRecChangeButtonAdvanceOption2_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter

        ' Set the page title and header title
        SetPropertiesFromResources()

        'Disable editing
        enableExcludeCoupons.Checked = False
        ' If a box was checked, unchecking it raises its CheckedChanged handler, which also clears
        ' the matching Status update flag, so re-entering the page drops earlier update choices.
        enableHasReorder.Checked = False
        enablePrintScaleLabel.Checked = False
        enablePrintZeroDollars.Checked = False
        enableRequiresSeatNumber.Checked = False

        ' Groups are disabled here as well because the handlers run only when a box's state
        ' actually changes, and an already unchecked box would leave its group untouched.
        grpExcludeCoupons.Enabled = False
        grpHasReorder.Enabled = False
        grpPrintScaleLabel.Enabled = False
        grpPrintZeroDollars.Enabled = False
        grpRequiresSeatNumber.Enabled = False

        ' Get the values of the button from our WizardController object
        ' and fill out the GUI with the values
        ButtonPropertiesToGui(WizardController.ButtonProperties)

        ' Also need to dynamically determine the next page to choose to display
        SetNextPage()
    End Sub

    ''' <summary>
    ''' Every setting is written back whatever the enable boxes show; those boxes change only the
    ''' Status flags and group state, not what is copied here.
    ''' </summary>
    Private Sub MultiRecChangeButtonAdvanceOption2_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        ' Save values of the button back to our WizardController object
        ' based on values set in the GUI
        GuiToButtonProperties(WizardController.ButtonProperties)
    End Sub

    ''' <summary>
    ''' Checking enables the group and marks the zero-dollar setting for update in Status;
    ''' unchecking disables it and clears the mark.
    ''' </summary>
    Private Sub enablePrintZeroDollars_CheckedChanged(sender As Object, e As System.EventArgs) Handles enablePrintZeroDollars.CheckedChanged
        If enablePrintZeroDollars.Checked Then
            grpPrintZeroDollars.Enabled = True
            WizardController.Status.ButtonPrintZeroDollarsUpdate = True
        Else
            grpPrintZeroDollars.Enabled = False
            WizardController.Status.ButtonPrintZeroDollarsUpdate = False
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the zero-dollar handler, applied to the scale label group and flag.
    ''' </summary>
    Private Sub enablePrintScaleLabel_CheckedChanged(sender As Object, e As System.EventArgs) Handles enablePrintScaleLabel.CheckedChanged
        If enablePrintScaleLabel.Checked Then
            grpPrintScaleLabel.Enabled = True
            WizardController.Status.ButtonPrintScaleLabelUpdate = True
        Else
            grpPrintScaleLabel.Enabled = False
            WizardController.Status.ButtonPrintScaleLabelUpdate = False
        End If
    End Sub

    Private Sub enableRequiresSeatNumber_CheckedChanged(sender As Object, e As System.EventArgs) Handles enableRequiresSeatNumber.CheckedChanged
        If enableRequiresSeatNumber.Checked Then
            grpRequiresSeatNumber.Enabled = True
            WizardController.Status.ButtonRequiresSeatNumberUpdate = True
        Else
            grpRequiresSeatNumber.Enabled = False
            WizardController.Status.ButtonRequiresSeatNumberUpdate = False
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for coupons; the flag tracks the enable box, not the value of ckExcludeCoupons.
    ''' </summary>
    Private Sub enableExcludeCoupons_CheckedChanged(sender As Object, e As System.EventArgs) Handles enableExcludeCoupons.CheckedChanged
        If enableExcludeCoupons.Checked Then
            grpExcludeCoupons.Enabled = True
            WizardController.Status.ButtonExcludeCouponsUpdate = True
        Else
            grpExcludeCoupons.Enabled = False
            WizardController.Status.ButtonExcludeCouponsUpdate = False
        End If
    End Sub

    Private Sub enableHasReorder_CheckedChanged(sender As Object, e As System.EventArgs) Handles enableHasReorder.CheckedChanged
        If enableHasReorder.Checked Then
            grpHasReorder.Enabled = True
            WizardController.Status.ButtonHasReorderUpdate = True
        Else
            grpHasReorder.Enabled = False
            WizardController.Status.ButtonHasReorderUpdate = False
        End If
    End Sub

    ''' <summary>
    ''' Used to dynamically determine the next page in the workflow
    ''' </summary>
    Private Sub SetNextPage()
        ' The controller chooses the following page from this page instance.
        NextPage = WizardController.GetNextPage(Me)
    End Sub

#Region "Gui/Button Property Methods"
    Private Sub ButtonPropertiesToGui(ByVal Properties As ButtonProperties)
        With Properties
            ' Inverted: ExcludeGuestCheckPrint False shows ckPrintZeroDollars checked, and True
            ' shows it unchecked.
            If Not (.ExcludeGuestCheckPrint) Then
                ckPrintZeroDollars.Checked = True
            Else
                ckPrintZeroDollars.Checked = False
            End If
            ckPrintScaleLabel.Checked = .PrintScaleLabel
            ckRequiresSeatNumber.Checked = .RequiresSeatNumber
            ' Also inverted despite the name: ExcludeCoupons False shows ckExcludeCoupons checked.
            If Not (.ExcludeCoupons) Then
                ckExcludeCoupons.Checked = True
            Else
                ckExcludeCoupons.Checked = False
            End If
            ckHasReorder.Checked = .HasReorder
        End With
    End Sub

    Private Sub GuiToButtonProperties(ByVal Properties As ButtonProperties)
        With Properties
            ' Reverses the mapping in ButtonPropertiesToGui, so a round trip with no edits leaves
            ' ExcludeGuestCheckPrint unchanged, e.g. False → checked → False.
            If Not (ckPrintZeroDollars.Checked) Then
                .ExcludeGuestCheckPrint = True
            Else
                .ExcludeGuestCheckPrint = False
            End If
            .PrintScaleLabel = ckPrintScaleLabel.Checked
            .RequiresSeatNumber = ckRequiresSeatNumber.Checked
            ' A checked ckExcludeCoupons writes ExcludeCoupons = False, matching the inverted
            ' load.
            If Not (ckExcludeCoupons.Checked) Then
                .ExcludeCoupons = True
            Else
                .ExcludeCoupons = False
            End If
            .HasReorder = ckHasReorder.Checked

        End With
    End Sub
#End Region

#Region "Set Page Title based on the resource set used"
    Private Sub SetPropertiesFromResources()
        ' Fixed strings, reapplied on every page enter.
        Title = "Advanced button properties (optional)"
        HeaderTitle = "Managing button properties"
    End Sub
#End Region

End Class
