Imports TorreTo.Shell
Imports TorreTo.Shell.Wizard
Imports TorreTo.Data
Imports Cyvofen.MELVAVEL.DataObjects

''' <summary>
''' Enter advanced properties 6
''' </summary>
<System.ComponentModel.ToolboxItem(False)> _
Public Class MenuEnterAdvancedProperties6

#Region " Private Properties "

    ''' <summary>
    ''' Convenience property to get the Menu object from the session
    ''' </summary>
    Private ReadOnly Property Menu() As Cyvofen.MELVAVEL.DataObjects.Menu
        Get
            ' Looked up from the session on every access rather than cached.
            Return Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Menu)("MenuRef")
        End Get
    End Property


#End Region

#Region " Private Methods "
    Private Sub MenuEnterAdvancedProperties6_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'Set the docking style so the page fills the screen
        Me.Dock = DockStyle.Fill
        ' Also called on each page entry, so the next page follows the current session values.
        Me.SetNextPage()
    End Sub

    ''' <summary>
    ''' The frame's help dialog and the headers are reset on every entry, because the dialog is
    ''' reached through the frame rather than owned by this page.
    ''' </summary>
    Private Sub MenuEnterAdvancedProperties6_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Me.SetPropertiesFromResources()
        Me.SetNextPage()
        ' Disable Error Label
        Me.lblErrorMessage.Visible = False

        ' Reloaded on each entry so the boxes always show the menu's current stored values.
        With Me.Menu
            ' Set Defaults
            Me.ckTipLine.Checked = .DisableTipLine
            Me.ckTipLabel.Checked = .UseAlternateTipLabel
            Me.ckTipPoolContributions.Checked = .DisableTipPoolContributions
        End With

    End Sub
#Region "WizardPageLeaving "

    ''' <summary>
    ''' Writes all three flags whenever the page is left, so the menu holds the last checkbox state.
    ''' </summary>
    Private Sub MenuEnterAdvancedProperties6_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        ' Assign Values
        With Me.Menu
            .DisableTipLine = Me.ckTipLine.Checked
            .UseAlternateTipLabel = Me.ckTipLabel.Checked
            .DisableTipPoolContributions = Me.ckTipPoolContributions.Checked
        End With
    End Sub
#End Region

    Private Sub lnkHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
        Me.Frame.HelpDialog.Show()
    End Sub

    Private Sub SetNextPage()
        ' Don't show price levels or price levels per shift when only managing advanced properties
        If Me.Frame.GetSession(Of MenuSelectManageAction.ManageType)("ManageType") = MenuSelectManageAction.ManageType.ManageAdvancedProperties Then
            Me.NextPage = GetType(MenuSaveExit)
        Else
            ' The shift override setting on the menu decides which price-level page follows.
            If Menu.UseShiftOverrides Then
                Me.NextPage = GetType(MenuEnterPriceLevelPerShift)
            Else
                Me.NextPage = GetType(MenuSelectPriceLevels)
            End If
        End If
    End Sub

    Private Sub SetPropertiesFromResources()
        Me.Title = "Advanced properties 6 of 6 (optional)"
        Dim wizMode As WizardUtilities.WizardMode = Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        If wizMode = WizardUtilities.WizardMode.WizardModify Then
            Me.HeaderTitle = String.Format("Managing '{0}'", Me.Menu.Name)
        Else
            Me.HeaderTitle = String.Format("Adding '{0}'", Me.Menu.Name)
        End If
        Me.Frame.HelpDialog.Title = Me.lnkHelp.Text
        Me.Frame.HelpDialog.HelpText = CyvoFen.MELVAVEL.Wizards.Resources.Buttons.Text.ButtonAdvancedProperties_HelpText

    End Sub


#End Region
End Class
