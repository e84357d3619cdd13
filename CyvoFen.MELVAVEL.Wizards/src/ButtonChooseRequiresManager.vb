' Wizard page that asks whether only managers may use the button, stored in RequiresManager on the
' session's ButtonProperties. The next page is worked out both on load and on enter. On enter the
' page also sets its texts and copies the flag into two opposite radios. The choice is written
' back on leave. The next page comes only from the function type, which for
' GuestCheckPrintModifier is the highlight color page.
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Wizard

<System.ComponentModel.ToolboxItem(False)> _
Public Class ButtonChooseRequiresManager
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

#Region " Properties "
    Private ReadOnly Property Button() As Button
        Get
            Return Me.Frame.GetSession(Of Button)("ButtonRef")
        End Get
    End Property

    Private ReadOnly Property ButtonProperties() As ButtonProperties
        Get
            Return Me.Frame.GetSession(Of ButtonProperties)("ButtonPropertiesRef")
        End Get
    End Property

    Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
    End Property
#End Region

#Region " Private Functions "
    Private Sub ButtonChooseRequiresManager_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
        ' Computing the next page at load means NextPage is already set before the first enter
        ' event.
        SetNextPage()
    End Sub

    Private Sub ButtonChooseRequiresManager_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        SetPropertiesFromResource()

        SetNextPage()
        ' Both radios come from the one flag with opposite values; for example, RequiresManager =
        ' True checks optManagerOnly.
        Me.optManagerOnly.Checked = Me.ButtonProperties.RequiresManager
        Me.optAllUsers.Checked = Not Me.ButtonProperties.RequiresManager
        ' SetNextPage reads only FunctionType, so the calls before and after setting the radios
        ' produce the same NextPage.
        SetNextPage()
    End Sub

    Private Sub ButtonChooseRequiresManager_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        ' If neither radio is checked, RequiresManager keeps its previous value.
        If Me.optManagerOnly.Checked Then
            Me.ButtonProperties.RequiresManager = True
        ElseIf Me.optAllUsers.Checked Then
            Me.ButtonProperties.RequiresManager = False
        End If
    End Sub

    Private Sub SetPropertiesFromResource()
        Me.Title = "Do you want managers to only have access?"
        ' Only Add and Modify set HeaderTitle; any other mode leaves it as it was. The name comes
        ' from ButtonRef alone, with no ScreenButtonRef fallback; without a ButtonRef the title
        ' is left as it was.
        If Me.Button IsNot Nothing Then
            Select Case Me.WizardMode
                Case WizardUtilities.WizardMode.WizardAdd
                    Me.HeaderTitle = String.Format("Adding '{0}'", Me.Button.Name)
                Case WizardUtilities.WizardMode.WizardModify
                    Me.HeaderTitle = String.Format("Managing '{0}'", Me.Button.Name)
            End Select
        End If
        ' These options get only text and images, with no Description line as on the other pages.
        With Me.optManagerOnly
            .Text = "Yes, only managers can access this feature"
            .ImageType = VistaRadioButton.ImageTypes.Custom
            .Image = CyvoFen.MELVAVEL.Wizards.Resources.ButtonRed.Button_Red_Blue_Right_48x48
        End With
        With Me.optAllUsers
            .Text = "No, regular POS users can access this feature"
            .ImageType = VistaRadioButton.ImageTypes.Custom
            .Image = CyvoFen.MELVAVEL.Wizards.Resources.ButtonRed.Button_Red_Blue_Right_48x48
        End With
    End Sub

    ''' <summary>
    ''' Only GuestCheckPrintModifier sets NextPage; for any other function type it stays as it was.
    ''' </summary>
    Private Sub SetNextPage()
        Select Case Me.ButtonProperties.FunctionType
            Case ButtonProperties.FunctionTypes.GuestCheckPrintModifier
                Me.NextPage = GetType(Cyvofen.MELVAVEL.Wizards.ButtonFunctionChooseHighlightColor)
        End Select
    End Sub
#End Region

End Class
