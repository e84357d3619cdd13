''' <summary>
''' A wizard page where the user picks one of two special function button kinds. On entry the title
''' wording depends on whether the session's mode is WizardModify, and both choice buttons get the
''' same image. Clicking a button stores the matching ButtonTypes value under "ButtonType" in the
''' wizard session and then moves to ItemSelectItems, so the choice travels forward only through the
''' session.
''' </summary>
Public Class ButtonFunctionSelectFunctionType
  Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

#Region "Public Sub New()"
  Public Sub New()

    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.

  End Sub
#End Region

#Region "Wizard Page Event Handlers"
  Private Sub ButtonFunctionSelectButtonType_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Me.Dock = DockStyle.Fill    'There is a bug in the wizard that is not filling entire area
  End Sub

  Private Sub ButtonFunctionSelectButtonType_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageEnter
    Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

    ' Any mode other than WizardModify is treated as creating a button.
    If Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardModify Then
      Me.Title = "What type of special function button do you want to manage?"
    Else
      Me.Title = "What type of special function button do you want to create?"
    End If
    cmdSelectFunction.Image = Resources.ButtonRed.Button_Red_Green_Right_48x48
    cmdSelectFunctionModifier.Image = Resources.ButtonRed.Button_Red_Green_Right_48x48

    Cursor.Current = System.Windows.Forms.Cursors.Default
  End Sub

  Private Sub cmdSelectFunctionModifier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelectFunctionModifier.Click
    ' The type is stored before Go is called, so it is already in the session when navigation
    ' starts.
    Me.Frame.WizardSession("ButtonType") = DataObjects.Button.ButtonTypes.FunctionModifier
    Me.Frame.Go(GetType(ItemSelectItems))
  End Sub

  Private Sub cmdSelectFunction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelectFunction.Click
    Me.Frame.WizardSession("ButtonType") = DataObjects.Button.ButtonTypes.[Function]
    Me.Frame.Go(GetType(ItemSelectItems))
  End Sub
#End Region

End Class
