Imports Cyvofen.MELVAVEL.DataObjects

''' <summary>
''' Shows the modifier group's buttons as the POS modifier screen lays them out, in sequence
''' order. The order itself is changed on the sort page that follows.
''' </summary>
Public Class ModifierGroupDesignModifierScreen

    ''' <summary>
    ''' The group is read from the session under "ModifierGroupRef" on each access, so it reflects
    ''' edits made on earlier pages.
    ''' </summary>
    Private ReadOnly Property ModifierGroup() As ModifierGroup
        Get
            Return Me.Frame.GetSession(Of ModifierGroup)("ModifierGroupRef")
        End Get
    End Property

    Private Sub ModifierGroupDesignModifierScreen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dock = DockStyle.Fill
        ' The next page is always the sort page, whatever the wizard mode.
        NextPage = GetType(ModifierGroupSortModifiers)
    End Sub

    Private Sub ModifierGroupDesignModifierScreen_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Title = "Review the modifier screen"
        If Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardModify Then
            HeaderTitle = String.Format("Managing '{0}'", ModifierGroup.Name)
        Else
            HeaderTitle = String.Format("Adding '{0}'", ModifierGroup.Name)
        End If

        ' The old buttons are disposed before the panel is cleared, so each visit rebuilds the
        ' screen without keeping the previous buttons alive.
        WizardUtilities.DisposeControls(flpModifierScreen)
        flpModifierScreen.Controls.Clear()
        ' A copy is sorted, so the order of the group's own Modifiers list is not changed here.
        Dim modifiers As New List(Of ModifierGroupButton)(ModifierGroup.Modifiers)
        modifiers.Sort(Function(a, b) a.SequenceNumber.CompareTo(b.SequenceNumber))
        For Each modifier As ModifierGroupButton In modifiers
            ' Every button is a fixed 100 by 60 size, labelled with its ButtonName, and the flow
            ' panel places them in sequence order.
            flpModifierScreen.Controls.Add(New POSiButton() With {.Text = modifier.ButtonName, .Size = New Size(100, 60)})
        Next
    End Sub

End Class
