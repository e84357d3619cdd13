' Wizard page where the user picks the kind of modifier a button gets: must-select, combo, or the
' advanced one-or-more group. It reads the button, the modifier and the wizard mode from the Frame
' session by key on each access. On entry it shows the modifier's current type as the checked
' option and works out NextPage, with the PageLoading flag keeping the change handlers quiet while
' it does so. On leave it writes the chosen type back to the session modifier and, in modify mode,
' may finish the wizard early. Changing the option afterwards recomputes NextPage straight away.
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Data
Imports TorreTo.Data.Criteria
Imports TorreTo.Shell.Wizard
Imports TorreTo.Shell

Public Class ButtonModifierChooseButtonModifierType

    Private ReadOnly Property ButtonName() As String
        Get
            ' The session "ButtonRef" value is cast to NamedObject only to read its Name, which is
            ' used just for the header text.
            Return DirectCast(Frame.GetSession(Of Button)("ButtonRef"), NamedObject).Name
        End Get
    End Property

    ''' <summary>
    ''' Each access calls GetSession again, so this page keeps no field of its own for the modifier.
    ''' </summary>
    Private ReadOnly Property Modifier() As Modifier
        Get
            Return Frame.GetSession(Of Modifier)("ModifierRef")
        End Get
    End Property

    Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
    End Property

    ''' <summary>
    ''' True only while WizardPageEnter sets the radio buttons, so option_CheckChanged skips
    ''' SetNextPage during that setup.
    ''' </summary>
    Private m_PageLoading As Boolean = False
    Private Property PageLoading() As Boolean
        Get
            Return m_PageLoading
        End Get
        Set(ByVal value As Boolean)
            m_PageLoading = value
        End Set
    End Property


#Region " Event Handlers "

    Private Sub ButtonModifierChooseButtonModifierType_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dock = DockStyle.Fill
    End Sub

    Private Sub ButtonModifierChooseButtonModifierType_WizardPageEnter(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter

        Cursor.Current = Cursors.WaitCursor

        ' set title and help link text based on whether are adding or modifying
        SetPropertiesFromResource()

        ' preselect option based on modifier type
        PageLoading = True
        ' Example: a QuantitySelect type gives optMustSelect False, optViewAdvancedTypes True and
        ' optCombo False. A type outside these five leaves all three unchecked.
        optMustSelect.Checked = (Modifier.Type = Modifier.ModifierTypes.MustSelect)
        optViewAdvancedTypes.Checked = ((Modifier.Type = Modifier.ModifierTypes.SelectOneOrMore) OrElse _
            (Modifier.Type = Modifier.ModifierTypes.ToggleButton) OrElse (Modifier.Type = Modifier.ModifierTypes.QuantitySelect))
        optCombo.Checked = (Modifier.Type = Modifier.ModifierTypes.Combo)
        ' The handler was muted during setup, so SetNextPage is called once explicitly after the
        ' flag is cleared.
        PageLoading = False

        ' set the next page based on the selected option
        SetNextPage()

        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Only the MustSelect and Combo choices write Modifier.Type here. Leaving with the advanced
    ''' option checked keeps whatever type the modifier already had.
    ''' </summary>
    Private Sub ButtonModifierChooseButtonModifierType_WizardPageLeave(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave

        ' set the modifier type based on the selected option
        If optMustSelect.Checked Then
            Me.Modifier.Type = Modifier.ModifierTypes.MustSelect
            ' finish if in modifier wizard
            If Frame.GetSession(Of WizardUtilities.WizardMode)("ModifierWizardMode") = WizardUtilities.WizardMode.WizardModify Then
                ' This test reads the session key "ModifierWizardMode", not the "WizardMode" key
                ' behind the WizardMode property used for the header.
                Frame.Finish()
            End If
        ElseIf optCombo.Checked Then
            Me.Modifier.Type = Modifier.ModifierTypes.Combo
        End If

    End Sub

#End Region

#Region " Control click Handlers "

    Private Sub option_CheckChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optMustSelect.CheckChanged, optCombo.CheckChanged, optViewAdvancedTypes.CheckChanged

        ' Skipping here avoids running SetNextPage once for each option that WizardPageEnter
        ' checks or unchecks.
        If PageLoading Then Exit Sub
        SetNextPage()

    End Sub

    Private Sub linkWhatShouldIDo_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkWhatShouldIDo.LinkClicked
        Frame.HelpDialog.Show()
    End Sub

#End Region

#Region " Methods "

    ''' <summary>
    ''' The advanced option always leads to the advanced type page. Otherwise a Type stored in the
    ''' session under "NextPage" wins, and ButtonModifierSelectModifierGroup is used only when that
    ''' entry is Nothing.
    ''' </summary>
    Private Sub SetNextPage()

        ' set the next page

        If optViewAdvancedTypes.Checked Then
            Me.NextPage = (GetType(ButtonModifierChooseButtonModifierTypeAdvanced))
        Else
            If Frame.WizardSession("NextPage") IsNot Nothing Then
                ' The session entry must hold a Type, because DirectCast throws an
                ' InvalidCastException for any other kind of value.
                Me.NextPage = DirectCast(Frame.WizardSession("NextPage"), Type)
            Else
                Me.NextPage = (GetType(ButtonModifierSelectModifierGroup))
            End If
            ' see what the session wizard page is. that what's used for page if there is i.e. this page is used for more than 1 one place
        End If

    End Sub

    Private Sub SetPropertiesFromResource()

        Me.Title = Resources.Buttons.Text.ChooseButtonModifierType_Title

        ' Every mode other than WizardModify, including an unset default, shows the "Adding"
        ' header.
        Select Case Me.WizardMode
            Case WizardUtilities.WizardMode.WizardModify
                Me.HeaderTitle = String.Format("Managing '{0}'", ButtonName)
            Case Else
                Me.HeaderTitle = String.Format("Adding '{0}'", ButtonName)
        End Select

        ' set modifier types
        With optMustSelect
            .ImageType = VistaRadioButton.ImageTypes.Custom
            .Image = Resources.ButtonGreen.Button_Green_Blue_Right_48x48
            .Text = "Users are required to select one of these modifiers"
            .Description = "Add modifiers to this item that users must select."
        End With

        With optCombo
            .ImageType = VistaRadioButton.ImageTypes.Custom
            .Image = Resources.ButtonGreen.Button_Green_Blue_Right_48x48
            .Text = Resources.Buttons.Text.ChooseButtonModifierType_OptionComboText
            .Description = Resources.Buttons.Text.ChooseButtonModifierType_OptionComboDescription
        End With

        With optViewAdvancedTypes
            .ImageType = VistaRadioButton.ImageTypes.Custom
            .Image = Resources.ButtonGreen.Button_Green_Blue_Right_48x48
            .Text = "Users have the option to select one or more of these modifiers"
            .Description = "Add modifiers to this item that users may select."
        End With

        linkWhatShouldIDo.Text = Resources.Buttons.Text.ChooseButtonModifierType_HelpLinkText

        ' The help dialog title copies the link text, so this line must stay after the link text
        ' is assigned.
        Frame.HelpDialog.Title = linkWhatShouldIDo.Text
        Frame.HelpDialog.HelpText = CyvoFen.MELVAVEL.Wizards.Resources.Buttons.Text.ChooseButtonModifierType_HelpText

    End Sub

#End Region

End Class
