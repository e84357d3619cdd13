Imports CyvoFen.MELVAVEL.DataObjects

''' <summary>
''' Enters the concept's inventory breakpoint, a whole number of 0 or more.
''' </summary>
Public Class ConceptEnterInventoryBreakpoint

    ''' <summary>
    ''' Read from the frame's session under "ConceptRef" on every access rather than held in a
    ''' field.
    ''' </summary>
    Private ReadOnly Property Concept() As Concept
        Get
            Return Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

    Private Sub ConceptEnterInventoryBreakpoint_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
        Me.MustValidateForm = True
        ' NextPage is set once at load because this page always leads to
        ' ConceptEnterMajorCategoryNames.
        Me.NextPage = GetType(ConceptEnterMajorCategoryNames)
    End Sub

    Private Sub ConceptEnterInventoryBreakpoint_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Title = "Enter the inventory breakpoint"
        If Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardModify Then
            HeaderTitle = String.Format("Managing '{0}'", Concept.Name)
        Else
            HeaderTitle = String.Format("Adding '{0}'", Concept.Name)
        End If
        lnkHelpText.Text = Resources.Concept.Text.ConceptEnterInventoryBreakpoint_HelpLinkText
        Frame.HelpDialog.Title = lnkHelpText.Text
        Frame.HelpDialog.HelpText = Resources.Concept.Text.ConceptEnterInventoryBreakpoint_HelpText
        lblErrorMessage.Visible = False
        ' The box is refilled from the stored value on every entry, so text left from an earlier
        ' visit that failed validation is replaced.
        txtInventoryBreakpoint.Text = Concept.InventoryBreakpoint.ToString
        txtInventoryBreakpoint.Focus()
    End Sub

    Private Sub ConceptEnterInventoryBreakpoint_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        ' CInt is reached only after ValidateForm has parsed the same text as a non-negative
        ' integer. An invalid entry leaves InventoryBreakpoint unchanged.
        If ValidateForm() Then Concept.InventoryBreakpoint = CInt(txtInventoryBreakpoint.Text)
    End Sub

    Private Sub lnkHelpText_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelpText.LinkClicked
        Frame.HelpDialog.Show()
    End Sub

    Public Overrides Function ValidateForm() As Boolean
        Dim value As Integer
        ' "12" passes. "-1" parses but fails the lower bound. "1.5", an empty box and text beyond
        ' the Integer range all fail TryParse.
        Dim valid As Boolean = Integer.TryParse(txtInventoryBreakpoint.Text, value) AndAlso value >= 0
        lblErrorMessage.Text = If(valid, String.Empty, "* The inventory breakpoint must be a whole number of 0 or more.")
        lblErrorMessage.Visible = Not valid
        ' Focus returns to the box so the user can correct the value straight away.
        If Not valid Then txtInventoryBreakpoint.Focus()
        Return valid
    End Function

End Class
