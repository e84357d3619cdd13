' Lets the user view and change the bulk activation flag of a button kept in the wizard session.
' On page entry it sets the title, a header naming the button being added or managed and the
' shared help text, then loads the BulkActivation flag from the session's ButtonProperties into
' the checkbox. It always sets ButtonSaveExit as the next page. On leaving, the checkbox state is
' written back to the ButtonProperties read from the session under ButtonPropertiesRef.
Option Explicit On
Option Infer Off
Option Strict On

Imports TorreTo.Shell.Wizard
Imports TorreTo.Shell
Imports TorreTo.Data
Imports System.Windows.Forms
Imports Cyvofen.MELVAVEL.DataObjects
Imports CyvoFen.MELVAVEL.Wizards.Resources.Buttons

Public Class ButtonFunctionSelectAdvancedOptions2

#Region " Local Properties "

    ''' <summary>
    ''' Read from the session on each access, not cached, so it holds whatever mode the frame has
    ''' when the page is entered.
    ''' </summary>
    Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
    End Property

    Private ReadOnly Property ButtonProperties() As ButtonProperties
        Get
            Return Frame.GetSession(Of ButtonProperties)("ButtonPropertiesRef")
        End Get
    End Property

    ''' <summary>
    ''' ButtonRef wins whenever it is set; ScreenButtonRef is read only when ButtonRef is Nothing,
    ''' and if that entry is also missing the .Name access throws a NullReferenceException.
    ''' </summary>
    Private ReadOnly Property ButtonName() As String
        Get
            'Return the first found object name from the wizard session objects ButtonRef or ScreenButtonRef
            If Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Button)("ButtonRef") Is Nothing Then
                Return Frame.GetSession(Of ScreenButton)("ScreenButtonRef").Name
            Else
                Return Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Button)("ButtonRef").Name
            End If
        End Get
    End Property

#End Region

#Region " Wizard Events "

    Private Sub ButtonFunctionSelectAdvancedOptions2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dock = DockStyle.Fill
    End Sub

    Private Sub ButtonFunctionAdvancedOptions_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles MyBase.WizardPageEnter
        Cursor.Current = Cursors.WaitCursor

        SetPropertiesFromResource() 'some properties require dynamic (runtime) values (like the object name)

        ckBulkActivation.Visible = True
        grpBulkActivation.Visible() = True

        ' The checkbox is reloaded on every entry, so coming back to this page shows the value
        ' saved by the last leave.
        ButtonPropertiesToGui(ButtonProperties)
        SetNextPage()

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub ButtonFunctionAdvancedOptions_WizardPageLeave(ByVal sender As Object, ByVal e As PageEventArgs) Handles MyBase.WizardPageLeave
        ' Edits reach the session only here, when the page is left.
        GuiToButtonProperties(ButtonProperties)
    End Sub

    Private Sub lnkWhatDoTheseSettingsDo_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkWhatDoTheseSettingsDo.LinkClicked
        Frame.HelpDialog.Show()
    End Sub

#End Region

#Region " Shared Private Routines "

    Private Sub ButtonPropertiesToGui(ByVal Properties As ButtonProperties)
        With Properties
            ckBulkActivation.Checked = .BulkActivation
        End With
    End Sub

    Private Sub GuiToButtonProperties(ByVal Properties As ButtonProperties)
        With Properties
            .BulkActivation = ckBulkActivation.Checked
        End With
    End Sub

#End Region

#Region " Private Routines "

    ''' <summary>
    ''' The choice on this page does not affect navigation.
    ''' </summary>
    Private Sub SetNextPage()
        'determine the next page from here.

        'what page is next?
        NextPage = GetType(ButtonSaveExit)
    End Sub

    Private Sub SetPropertiesFromResource()
        Title = "Advanced button properties 2 (optional)"

        ' Any mode other than WizardModify counts as adding: a button named Door in modify mode
        ' gives "Managing 'Door'", otherwise "Adding 'Door'".
        Select Case WizardMode
            Case WizardUtilities.WizardMode.WizardModify
                HeaderTitle = String.Format("Managing '{0}'", ButtonName)
            Case Else : HeaderTitle = String.Format("Adding '{0}'", ButtonName)
        End Select

        Frame.HelpDialog.Title = "More Information"
        Frame.HelpDialog.HelpText = CyvoFen.MELVAVEL.Wizards.Resources.Buttons.Text.ButtonAdvancedProperties_HelpText
    End Sub

#End Region

End Class
