' A wizard page that edits the advanced flags of a button stored in the wizard frame's session.
' Each time the page is entered, it sets its title and header from the session's mode and button
' reference, copies the shared ButtonProperties object into checkboxes, and sets ButtonSaveExit as
' the next page. On leaving, it writes the checkboxes back into that same session object, so later
' pages see the edits. Two checkboxes show the inverse of their properties.
Imports CyvoFen.MELVAVEL.DataObjects

<System.ComponentModel.ToolboxItem(False)> _
Partial Public Class ButtonSelectAdvancedAdditionalOptions
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

#Region "Properties - WizardMode"
    ''' <summary>
    ''' Stores the current mode for the wizard
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property WizardMode() As WizardUtilities.WizardMode
        Get
            ' Read from the frame session under the "WizardMode" key on every access; the page
            ' keeps no copy of the mode.
            Return MyBase.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
    End Property
#End Region

    Private Sub ButtonSelectAdvancedAdditionalOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' Runs on every entry, so the checkboxes are reloaded from the session object each time and
    ''' reflect changes made on other pages or on an earlier visit.
    ''' </summary>
    Private Sub ButtonSelectAdvancedAdditionalOptions_WizardPageEnter(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        ' Set the cursor
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        ' Set My propeties from the resource file
        Me.SetPropertiesFromResources()

        ' Load the ButtonProperties into the GUI
        Me.ButtonPropertiesToGui(MyBase.Frame.GetSession(Of ButtonProperties)("ButtonPropertiesRef"))

        ' Set the next page
        Me.SetNextPage()

        ' Set the cursor
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    Private Sub ButtonSelectAdvancedAdditionalOptions_WizardPageLeave(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        ' Update button properties
        Me.GuiToButtonProperties(MyBase.Frame.GetSession(Of ButtonProperties)("ButtonPropertiesRef"))
    End Sub

    Private Sub lnkWhatDoTheseSettingsDo_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkWhatDoTheseSettingsDo.LinkClicked
        ' The dialog's title and help text are set in SetPropertiesFromResources when the page is
        ' entered.
        Me.Frame.HelpDialog.Show()
    End Sub


    ''' <summary>
    ''' Set the next page
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetNextPage()
        ' The next page is ButtonSaveExit whatever the wizard mode.
        Me.NextPage = GetType(ButtonSaveExit)
    End Sub

    ''' <summary>
    ''' Loads the ButtonProperties into the GUI
    ''' </summary>
    ''' <param name="Properties"></param>
    ''' <remarks></remarks>
    Private Sub ButtonPropertiesToGui(ByVal Properties As ButtonProperties)
        With Properties
            ' Inverted: ExcludeGuestCheckPrint = True leaves the box unchecked, and False checks
            ' it.
            Me.ckPrintZeroDollars.Checked = Not .ExcludeGuestCheckPrint
            Me.ckPrintScaleLabel.Checked = .PrintScaleLabel
            Me.ckRequiresSeatNumber.Checked = .RequiresSeatNumber
            ' Also inverted despite the control name: the box is checked when ExcludeCoupons is
            ' False.
            Me.ckExcludeCoupons.Checked = Not .ExcludeCoupons
            Me.ckHasReorder.Checked = .HasReorder
            Me.ckRequiresManager.Checked = .RequiresManager
            Me.ckHasSpecialTaxes.Checked = .HasSpecialTaxes
            Me.ckMixModGroups.Checked = .MixModGroups
        End With
    End Sub

    ''' <summary>
    ''' Loads the GUI into the ButtonProperties object
    ''' </summary>
    ''' <param name="Properties"></param>
    ''' <remarks></remarks>
    Private Sub GuiToButtonProperties(ByVal Properties As ButtonProperties)
        With Properties
            ' These two inversions mirror those in ButtonPropertiesToGui, so an unchanged value
            ' survives a load and save.
            .ExcludeGuestCheckPrint = Not Me.ckPrintZeroDollars.Checked
            .PrintScaleLabel = Me.ckPrintScaleLabel.Checked
            .RequiresSeatNumber = Me.ckRequiresSeatNumber.Checked
            .ExcludeCoupons = Not Me.ckExcludeCoupons.Checked
            .HasReorder = Me.ckHasReorder.Checked
            .RequiresManager = Me.ckRequiresManager.Checked
            .HasSpecialTaxes = Me.ckHasSpecialTaxes.Checked
            .MixModGroups = Me.ckMixModGroups.Checked
        End With
    End Sub

    ''' <summary>
    ''' Sets properties from the resource file
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetPropertiesFromResources()
        Me.Title = "Advanced button properties (optional)"

        ' Both operands of Or are evaluated; both read the same session key, one directly and one
        ' through the property. Modify and multi-record change give "Managing", and any other mode
        ' gives "Adding".
        If Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardModify Or _
        Me.WizardMode = WizardUtilities.WizardMode.WizardMultiRecordChange Then
            ' The Button reference is used when present; otherwise the ScreenButton reference
            ' fills the header through its string form.
            If Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Button)("ButtonRef") IsNot Nothing Then
                Me.HeaderTitle = String.Format("Managing '{0}'", Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Button)("ButtonRef"))
            Else
                Me.HeaderTitle = String.Format("Managing '{0}'", Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.ScreenButton)("ScreenButtonRef"))
            End If
        Else
            If Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Button)("ButtonRef") IsNot Nothing Then
                Me.HeaderTitle = String.Format("Adding '{0}'", Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Button)("ButtonRef"))
            Else
                Me.HeaderTitle = String.Format("Adding '{0}'", Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.ScreenButton)("ScreenButtonRef"))
            End If
        End If

        Me.lnkWhatDoTheseSettingsDo.Text = "More Information"
        ' The help dialog title follows the link text set just above.
        Me.Frame.HelpDialog.Title = lnkWhatDoTheseSettingsDo.Text
        Me.Frame.HelpDialog.HelpText = CyvoFen.MELVAVEL.Wizards.Resources.Buttons.Text.ButtonAdvancedProperties_HelpText
    End Sub
End Class
