''' <summary>
''' Lets the user switch four disable flags on the menu object stored in the frame session under
''' "MenuRef". On entering, the page sets its titles and the shared help dialog, then copies the
''' menu's flags into four checkboxes. On leaving, it writes the checkbox states back to that same
''' session object. Later pages see the edits only through that object.
''' </summary>
<System.ComponentModel.ToolboxItem(False)> _
Public Class MenuEnterAdvancedProperties4

#Region "Private Properties"

    ''' <summary>
    ''' Read from the session on every access, so Enter and Leave both act on whatever object is
    ''' stored under "MenuRef" at that moment.
    ''' </summary>
    Private ReadOnly Property Menu() As DataObjects.Menu
        Get
            Return Frame.GetSession(Of DataObjects.Menu)("MenuRef")
        End Get
    End Property

#End Region

#Region "Private Methods"

#Region "Screen Specific"

    Private Sub MenuEnterAdvancedProperties4_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dock = DockStyle.Fill
        Call SetNextPage()
    End Sub

    Private Sub MenuEnterAdvancedProperties4_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter

        'Set Properties and menu info
        SetPropertiesFromResources()
        With Menu
            ckOverrideModifyFunction.Checked = .DisableModifyFunction
            ckAutoCombo.Checked = .DisableAutoComboDetect
            ckOverridePartyCompare.Checked = .DisableCompareToNumberInParty
            ckOverrideTents.Checked = .DisableTent
        End With

        Call SetNextPage()
    End Sub

    Private Sub MenuEnterAdvancedProperties4_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave

        'Set menu params
        With Menu
            ' Written back on every leave, forward or back, so a return visit shows the saved
            ' values.
            .DisableModifyFunction = ckOverrideModifyFunction.Checked
            .DisableAutoComboDetect = ckAutoCombo.Checked
            .DisableCompareToNumberInParty = ckOverridePartyCompare.Checked
            .DisableTent = ckOverrideTents.Checked
        End With

    End Sub

    Private Sub lnkHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
        Frame.HelpDialog.Show()
    End Sub

    ''' <summary>
    ''' Called from both Load and WizardPageEnter, so every visit points forward to page 5.
    ''' </summary>
    Private Sub SetNextPage()
        NextPage = GetType(MenuEnterAdvancedProperties5)
    End Sub

#End Region

    Private Sub SetPropertiesFromResources()

        Title = "Advanced properties 4 of 6 (optional)"
        Dim mode As WizardUtilities.WizardMode = Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        ' Any mode other than WizardModify gets the "Adding" header.
        If mode = WizardUtilities.WizardMode.WizardModify Then
            HeaderTitle = String.Format("Managing '{0}'", Menu.Name)
        Else
            HeaderTitle = String.Format("Adding '{0}'", Menu.Name)
        End If

        ' The help dialog is shared through Frame, so this page overwrites its text on entry.
        Frame.HelpDialog.Title = lnkHelp.Text
        Frame.HelpDialog.HelpText = Resources.Buttons.Text.ButtonAdvancedProperties_HelpText

    End Sub

#End Region

End Class
