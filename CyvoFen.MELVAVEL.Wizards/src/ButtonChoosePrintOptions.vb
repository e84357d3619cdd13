' Wizard page asking whether the button's name prints on the guest check. The answer is stored
' inverted in ExcludeGuestCheckPrint on the session's ButtonProperties. On entering the page it
' sets the texts, shows the flag as a Yes or No radio, and picks the next page. On leaving the
' page it writes the choice back. ValidateForm reports whether either option is checked, and the
' page turns on MustValidateForm when it loads.
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Wizard

<System.ComponentModel.ToolboxItem(False)> _
Public Class ButtonChoosePrintOptions
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

#Region " Properties "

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

    Private ReadOnly Property ButtonName() As String
        Get
            If Me.Frame.GetSession(Of Button)("ButtonRef") Is Nothing Then
                Return Me.Frame.GetSession(Of ScreenButton)("ScreenButtonRef").Name
            Else
                Return Me.Frame.GetSession(Of Button)("ButtonRef").Name
            End If
        End Get
    End Property
#End Region

#Region " Event Handlers "

    Private Sub ButtonChoosePrintOptions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
        MustValidateForm = True
    End Sub

    Private Sub ButtonChoosePrintOptions_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Cursor.Current = Cursors.WaitCursor
        SetPropertiesFromResource()

        ' Both radios are set from the same flag with opposite values, so exactly one ends up
        ' checked; for example, ExcludeGuestCheckPrint = True checks optNoPrint.
        Me.optYesPrint.Checked = Not Me.ButtonProperties.ExcludeGuestCheckPrint
        Me.optNoPrint.Checked = Me.ButtonProperties.ExcludeGuestCheckPrint
        SetNextPage()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub ButtonChoosePrintOptions_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        ' Yes means not excluded, so it stores False. If neither radio is checked, the flag is
        ' left unchanged.
        If Me.optYesPrint.Checked Then
            Me.ButtonProperties.ExcludeGuestCheckPrint = False
        ElseIf Me.optNoPrint.Checked Then
            Me.ButtonProperties.ExcludeGuestCheckPrint = True
        End If
    End Sub

    Private Sub SetPropertiesFromResource()
        Me.Title = "Would you like to print on the guest check?"
        Select Case Me.WizardMode
            Case WizardUtilities.WizardMode.WizardModify
                Me.HeaderTitle = String.Format(CyvoFen.MELVAVEL.Wizards.Resources.Generic.Text.WizardHeader_Managing, Me.ButtonName)
            Case Else
                Me.HeaderTitle = String.Format(CyvoFen.MELVAVEL.Wizards.Resources.Generic.Text.WizardHeader_Adding, Me.ButtonName)
        End Select
        With Me.optYesPrint
            .ImageType = VistaRadioButton.ImageTypes.Custom
            .Image = CyvoFen.MELVAVEL.Wizards.Resources.ButtonRed.Button_Red_Blue_Right_48x48
            .Text = "Yes, I want the name from this button printed on the guest check"
            .Description = "The name from this button will be printed on the guest check."
        End With
        With Me.optNoPrint
            .ImageType = VistaRadioButton.ImageTypes.Custom
            .Image = CyvoFen.MELVAVEL.Wizards.Resources.ButtonRed.Button_Red_Blue_Right_48x48
            .Text = "No, I do not want the name from this button printed on the guest check"
            .Description = "The name from this button will not be printed on the guest check."
        End With
    End Sub

    ''' <summary>
    ''' Returns True when at least one of the two options is checked, and False when neither is.
    ''' </summary>
    Public Overrides Function ValidateForm() As Boolean
        Dim bIsOk As Boolean = False
        If Me.optNoPrint.Checked OrElse Me.optYesPrint.Checked Then bIsOk = True
        Return bIsOk
    End Function
#End Region

#Region " Private Methods "

    ''' <summary>
    ''' Only GuestCheckPrintModifier sets NextPage here; for any other function type NextPage keeps
    ''' whatever value it already had. This runs only on page enter, because the radios have no
    ''' change handler.
    ''' </summary>
    Private Sub SetNextPage()
        Select Case Me.ButtonProperties.FunctionType
            Case ButtonProperties.FunctionTypes.GuestCheckPrintModifier
                Me.NextPage = GetType(Cyvofen.MELVAVEL.Wizards.ButtonChooseRequiresManager)
        End Select
    End Sub

#End Region

End Class
