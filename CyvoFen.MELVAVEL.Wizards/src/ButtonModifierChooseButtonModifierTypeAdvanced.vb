' A wizard page where the user chooses how many modifiers an ordering user may pick from a group,
' reading and writing the Type of the modifier stored in the frame session under "ModifierRef". On
' entry it fills the title, header, option texts and help text, checks the option that matches the
' current type, and picks the next page. On leave it writes the checked option back to the
' modifier and, when the session's "ModifierWizardMode" is WizardModify, finishes the wizard. Load
' turns on MustValidateForm, and ValidateForm passes only when one of the three options is
' checked.
Imports Cyvofen.MELVAVEL
Imports Cyvofen.MELVAVEL.DataObjects
Imports Cyvofen.MELVAVEL.DataObjects.Constraints
Imports TorreTo.Shell
Imports TorreTo.Shell.Wizard
Imports TorreTo.Shell.Dialogs
Imports TorreTo.Windows.Data
Imports TorreTo.Windows.Data.Validation
Imports TorreTo.Data

Partial Public Class ButtonModifierChooseButtonModifierTypeAdvanced
    Inherits SegoeUIWizardPage

#Region " Properties "
    ''' <summary>
    ''' Each property reads the frame session again on every access, so this page always sees the
    ''' latest session entries rather than a copy taken at load.
    ''' </summary>
    Private ReadOnly Property ButtonName() As String
        Get
            Return Frame.GetSession(Of Button)("ButtonRef").Name
        End Get
    End Property

    Private ReadOnly Property Modifier() As Modifier
        Get
            Return Frame.GetSession(Of Modifier)("ModifierRef")
        End Get
    End Property

    ''' <summary>
    ''' This reads the "WizardMode" key, which only picks the header text; the decision to finish on
    ''' leave reads the separate "ModifierWizardMode" key.
    ''' </summary>
    Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
    End Property

    ''' <summary>
    ''' A Nothing result makes SetNextPage fall back to the default page.
    ''' </summary>
    Private ReadOnly Property GetNextPage() As Type
        Get
            Return Frame.GetSession(Of Type)("NextPage")
        End Get
    End Property
#End Region

    Private Sub ButtonModifierChooseButtonModifierTypeAdvanced_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Dock = DockStyle.Fill
        Me.MustValidateForm = True

    End Sub

    Private Sub ButtonModifierChooseButtonModifierTypeAdvanced_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageEnter

        Cursor.Current = Cursors.WaitCursor

        ' Set the Dialog Text
        SetPropertiesFromResource()

        ' Set Checked Value
        optMaySelectMultiple.Checked = (Modifier.Type = Modifier.ModifierTypes.SelectAsManyAsTheyWant)
        ' If the type equals none of the three values, no option is checked, and ValidateForm
        ' holds the user on the page until one is picked.
        optMaySelectOne.Checked = (Modifier.Type = Modifier.ModifierTypes.SelectAsManyAsTheyWantButOnlyOnce)
        optMaySelectOnlyOne.Checked = (Modifier.Type = Modifier.ModifierTypes.OnlyAllowOneToBeSelected)


        ' The next page is worked out again on every entry, so a "NextPage" entry set by another
        ' page between visits takes effect.
        SetNextPage()

        Cursor.Current = Cursors.Default

    End Sub

    Private Sub ButtonModifierChooseButtonModifierTypeAdvanced_WizardPageLeave(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageLeave
        ' If no option is checked, the modifier's Type is left unchanged.
        If optMaySelectMultiple.Checked Then
            Modifier.Type = Modifier.ModifierTypes.SelectAsManyAsTheyWant
        ElseIf optMaySelectOne.Checked Then
            Modifier.Type = Modifier.ModifierTypes.SelectAsManyAsTheyWantButOnlyOnce
        ElseIf optMaySelectOnlyOne.Checked Then
            Modifier.Type = Modifier.ModifierTypes.OnlyAllowOneToBeSelected
        End If

        ' The type has already been written back above, so in modify mode the change is stored
        ' before Frame.Finish is called.
        If Frame.GetSession(Of WizardUtilities.WizardMode)("ModifierWizardMode") = WizardUtilities.WizardMode.WizardModify Then
            Frame.Finish()
        End If

    End Sub

    Private Sub linkWhatShouldIDo_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkWhatShouldIDo.LinkClicked
        Me.Frame.HelpDialog.Show()
    End Sub

    ''' <summary>
    ''' For example, with no "NextPage" entry in the session, the page moves on to
    ''' ButtonModifierSelectModifierGroup.
    ''' </summary>
    Private Sub SetNextPage()
        If GetNextPage IsNot Nothing Then
            Me.NextPage = GetNextPage
        Else
            Me.NextPage = GetType(ButtonModifierSelectModifierGroup)
        End If
    End Sub

    Private Sub SetPropertiesFromResource()

        With New Resources.Buttons.Text
            ' Set the Title
            Me.Title = .ModifierChooseButtonModifierTypeAdvanced_Title

            ' Any mode other than WizardModify, including an unset one, shows the "Adding" header.
            Select Case WizardMode
                Case WizardUtilities.WizardMode.WizardModify
                    Me.HeaderTitle = String.Format("Managing '{0}'", ButtonName)
                Case Else
                    Me.HeaderTitle = String.Format("Adding '{0}'", ButtonName)
            End Select

            With optMaySelectMultiple
                .ImageType = VistaRadioButton.ImageTypes.Custom
                .Image = Resources.ButtonGreen.Button_Green_Blue_Right_48x48
                .Text = "Users may select multiple modifiers within this group more than once"
                .Description = "Users will click 'done' when they are finished selecting modifiers in this group. Users can select the same button multiple times before clicking 'done'."
            End With

            With optMaySelectOne
                .ImageType = VistaRadioButton.ImageTypes.Custom
                .Image = Resources.ButtonGreen.Button_Green_Blue_Right_48x48
                .Text = "Users may select multiple modifiers within this group but only once"
                .Description = "Users will click 'done' when they are finished selecting modifiers in this group. Users can only select each modifier once before clicking 'done'."
            End With

            With optMaySelectOnlyOne
                .ImageType = VistaRadioButton.ImageTypes.Custom
                .Image = Resources.ButtonGreen.Button_Green_Blue_Right_48x48
                .Text = "Users may only select one modifier from this group"
                .Description = "Users may only select one of the modifiers from this group each time the item is ordered."
            End With

            Me.Frame.HelpDialog.Title = "What are modifier behaviors?"
            Me.Frame.HelpDialog.HelpText = .ModifierChooseButtonModifierTypeAdvanced_HelpText

        End With

    End Sub
    ''' <summary>
    ''' The function name starts as False and is returned when no option is checked; any one checked
    ''' option returns True.
    ''' </summary>
    Public Overrides Function ValidateForm() As Boolean
        ValidateForm = False
        If optMaySelectMultiple.Checked OrElse _
            optMaySelectOne.Checked OrElse _
            optMaySelectOnlyOne.Checked Then
            Return True
        End If
    End Function
End Class
