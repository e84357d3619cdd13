' Wizard page for editing an item's barcode and master item number, shared with other pages
' through the frame session entries "ItemRef", "ConceptRef" and "WizardMode". On page enter it
' sets the titles and help text, then copies the session item's values into the text boxes. On
' page leave it writes the text boxes back to the item. Because MustValidateForm is set on load,
' ValidateForm must pass before navigating on to ItemSelectAdvancedOptions2.
Imports System.ComponentModel
Imports TorreTo.Shell.Wizard
Imports System.Text

Imports CyvoFen.MELVAVEL.Wizards.WizardUtilities
Imports Cyvofen.MELVAVEL
Imports Cyvofen.MELVAVEL.DataObjects
Imports CyvoFen.MELVAVEL.Wizards.Resources


Partial Public Class ItemSelectAdvancedOptions
    Inherits SegoeUIWizardPage

    ''' <summary>
    ''' Reads the mode from the session on every access, so a mode changed elsewhere in the wizard
    ''' is seen here.
    ''' </summary>
    Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
    End Property

#Region " Inherited Events Methods and Overrides "

    Private Sub ItemSelectAdvancedOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill

        'We need to disallow the user from clicking the next button if all the
        'needed information has not been entered, so we need to validate the
        'form before navigating.
        MustValidateForm = True
        NextPage = GetType(ItemSelectAdvancedOptions2)

    End Sub

    Private Sub ItemSelectAdvancedOptions_WizardPageEnter(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        SetPropertiesFromResources()

        ' Leave writes back to the item under this same "ItemRef" key, so edits made here stay on
        ' that session item when moving between pages.
        ItemPropertiesToGui(Frame.GetSession(Of Item)("ItemRef"))
        ' Clears any error text left from an earlier visit to this page.
        lblErrorMessage.Text = ""
    End Sub

    Private Sub ItemSelectAdvancedOptions_WizardPageLeave(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave

        GuiToItemProperties(Frame.GetSession(Of Item)("ItemRef"))

    End Sub

#End Region

#Region " Event Procedures "

    Private Sub lnkWhatDoTheseSettingsDo_LinkClicked(ByVal sender As System.Object, _
                                                     ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) _
                                                     Handles lnkWhatDoTheseSettingsDo.LinkClicked
        'Show the help dialog (takes in consideration the lastly set title and help text)
        Frame.HelpDialog.Show()
    End Sub

#End Region

#Region " Methods "

    Private Sub SetPropertiesFromResources()
        'Page header properties
        Title = "Set up advanced item properties (optional)"
        ' Only Modify or MultiRecordChange mode with a concept that already holds items shows
        ' "Managing". For example, Modify mode with zero concept items shows "Adding 'X'". Or does
        ' not short-circuit, so both mode reads always run.
        If Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardModify Or _
           WizardMode = WizardUtilities.WizardMode.WizardMultiRecordChange Then
            If (Frame.GetSession(Of Concept)("ConceptRef")).Items.Count > 0 Then
                HeaderTitle = String.Format("Managing '{0}'", Frame.GetSession(Of Item)("ItemRef").Name)
            Else
                HeaderTitle = String.Format("Adding '{0}'", Frame.GetSession(Of Item)("ItemRef").Name)
            End If
        Else
            HeaderTitle = String.Format("Adding '{0}'", Frame.GetSession(Of Item)("ItemRef").Name)
        End If

        'Help dialog properties
        Frame.HelpDialog.Title = lnkWhatDoTheseSettingsDo.Text
        ' Sets the help dialog's title and text on each enter, so the link on this page shows this
        ' page's help.
        Frame.HelpDialog.HelpText = Resources.Buttons.Text.ButtonAdvancedProperties_HelpText
    End Sub

    Private Sub ItemPropertiesToGui(ByVal Properties As Item)
        With Properties
            txtBarcode.Text = .Barcode
            txtMasterItemNumber.Text = .MasterItemNumber
        End With
    End Sub

    Private Sub GuiToItemProperties(ByVal Properties As Item)

        With Properties
            .Barcode = txtBarcode.Text
            ' Empty or non-numeric text leaves MasterItemNumber unchanged. For example, "" or
            ' "12a" keeps the previous number, while "42" stores 42.
            If txtMasterItemNumber.Text.Length > 0 Then
                Dim OutputMasterItemNumberAsInteger As Integer = Nothing
                If Integer.TryParse(txtMasterItemNumber.Text, OutputMasterItemNumberAsInteger) Then
                    .MasterItemNumber = CInt(txtMasterItemNumber.Text)
                End If
            End If
        End With

    End Sub

    ''' <summary>
    ''' Returns False to block navigation. Empty text counts as valid; "3.5" fails TryParse and adds
    ''' an error line.
    ''' </summary>
    Public Overrides Function ValidateForm() As Boolean

        Dim formIsValid As Boolean = True

        Dim sbErrors As New StringBuilder

        'Check that the master item number is an integer.
        If txtMasterItemNumber.Text.Length > 0 Then
            Dim OutputMasterItemNumberAsInteger As Integer = Nothing
            If Not Integer.TryParse(txtMasterItemNumber.Text, OutputMasterItemNumberAsInteger) Then
                sbErrors.AppendLine("* Master Item number must be numeric.")
                formIsValid = False
            End If
        End If

        lblErrorMessage.Text = sbErrors.ToString()
        ' Hides the label when there are no errors, so an empty label takes no visible space.
        lblErrorMessage.Visible = (lblErrorMessage.Text.Length > 0)

        Return formIsValid

    End Function

#End Region

End Class
