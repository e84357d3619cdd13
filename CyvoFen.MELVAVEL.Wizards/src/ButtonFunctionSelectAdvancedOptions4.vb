''' <summary>
''' A wizard page that edits one flag, MemoReplacesMainItemName, on the ButtonProperties object that
''' the wizard frame keeps in its session. On entry it sets the titles and help text from the
''' session's wizard mode and button name. It then copies the flag into the checkbox and fixes the
''' next page as ButtonSaveExit. On leaving, it writes the checkbox state back into the object it
''' gets through the same session key, so the data goes from session to GUI and back to session.
''' </summary>
Public Class ButtonFunctionSelectAdvancedOptions4
  Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

#Region "Public Sub New()"
  Public Sub New()

    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.

  End Sub
#End Region

#Region "Properties - Private"
  ''' <summary>
  ''' Read from the session on every access and never cached, so it reflects whatever mode the
  ''' session holds when the title is built.
  ''' </summary>
  Private ReadOnly Property WizardMode As WizardUtilities.WizardMode
    Get
      Return Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
    End Get
  End Property
  ''' <summary>
  ''' Both page enter and page leave fetch the object through this key, so they work on whatever the
  ''' session holds under ButtonPropertiesRef at that moment.
  ''' </summary>
  Private ReadOnly Property ButtonProperties As DataObjects.ButtonProperties
    Get
      Return Frame.GetSession(Of DataObjects.ButtonProperties)("ButtonPropertiesRef")
    End Get
  End Property
  Private ReadOnly Property ButtonName As String
    Get
      ' A Button under ButtonRef takes precedence, and the ScreenButton name is used only when
      ' ButtonRef is Nothing.
      If Frame.GetSession(Of DataObjects.Button)("ButtonRef") Is Nothing Then
        Return Frame.GetSession(Of DataObjects.ScreenButton)("ScreenButtonRef").Name
      Else
        Return Frame.GetSession(Of DataObjects.Button)("ButtonRef").Name
      End If
    End Get
  End Property
#End Region

#Region "Wizard Page Event Handlers"
  Private Sub ButtonFunctionSelectAdvancedOptions4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Me.Dock = DockStyle.Fill  'There is a bug in the wizard that is not filling entire area
  End Sub

  Private Sub ButtonFunctionAdvancedOptions_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageEnter
    Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

    ' Titles come first because they depend on the session's mode and button name, and not on the
    ' checkbox state.
    SetPropertiesFromResource()
    ckMemoReplacesMainItemName.Visible = True
    grpMiscellaneous.Visible = True

    'Load properites into GUI
    ButtonPropertiesToGui(ButtonProperties)
    SetNextPage()

    Cursor.Current = System.Windows.Forms.Cursors.Default

  End Sub

  ''' <summary>
  ''' The checkbox value reaches the session object only here, as the page is left.
  ''' </summary>
  Private Sub ButtonFunctionAdvancedOptions_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageLeave
    'Save Properites from GUI
    GuiToButtonProperties(ButtonProperties)
  End Sub
#End Region

#Region "Private Events"
  Private Sub lnkWhatDoTheseSettingsDo_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkWhatDoTheseSettingsDo.LinkClicked
    Me.Frame.HelpDialog.Show()
  End Sub
#End Region

#Region "Private Methods"
  ''' <summary>
  ''' Handles the conversion of the Button properties object into the GUI
  ''' </summary>
  Private Sub ButtonPropertiesToGui(ByVal Properties As DataObjects.ButtonProperties)
    With Properties
      'The common Flags
      ckMemoReplacesMainItemName.Checked = .MemoReplacesMainItemName
    End With
  End Sub

  Private Sub GuiToButtonProperties(ByVal Properties As DataObjects.ButtonProperties)
    With Properties
      'The common Flags
      .MemoReplacesMainItemName = ckMemoReplacesMainItemName.Checked
    End With
  End Sub

  Private Sub SetNextPage()
    ' The next page is the same whatever the wizard mode or the checkbox state.
    Me.NextPage = GetType(ButtonSaveExit)
  End Sub

  Private Sub SetPropertiesFromResource()
    Me.Title = "Advanced button properties 4 (optional)"
    ' For example, in WizardModify with a button named Save the header reads "Managing 'Save'",
    ' and every other mode gives "Adding 'Save'".
    Select Case WizardMode
      Case WizardUtilities.WizardMode.WizardModify
        Me.HeaderTitle = String.Format("Managing '{0}'", ButtonName)
      Case Else
        Me.HeaderTitle = String.Format("Adding '{0}'", ButtonName)
    End Select
    Me.Frame.HelpDialog.Title = "More Information"
    Me.Frame.HelpDialog.HelpText = Resources.Buttons.Text.ButtonAdvancedProperties_HelpText
  End Sub
#End Region

End Class
