' Wizard page for a button's advanced options, kept in a ButtonProperties object stored in the
' wizard session. On entering, it sets the titles and help text, copies that object into the
' controls, and sets the next page to ButtonSelectAdvancedAdditionalOptions. On leaving, it writes
' the controls back into the same session object. ValidateForm checks the customer and cover text
' boxes and lists every error in lblErrorMessage. The concept's ExportCoversPre64x flag selects
' both the covers display format and the allowed covers range.
Imports System.Text
Imports TorreTo.Shell.Wizard
Imports CyvoFen.MELVAVEL.Wizards.WizardUtilities
Imports Cyvofen.MELVAVEL.DataObjects

<System.ComponentModel.ToolboxItem(False)> _
Public Class ButtonSelectAdvancedOptions
    Inherits SegoeUIWizardPage

    Public ReadOnly Property WizardMode() As WizardMode
        Get
            ' Reads the "WizardMode" session value on every access, so it always matches the
            ' current session.
            Return Frame.GetSession(Of WizardMode)("WizardMode")
        End Get
    End Property
#Region "Form events"

    Private Sub ButtonSelectAdvancedOptions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dock = DockStyle.Fill
        MustValidateForm = True
    End Sub

    Private Sub ButtonSelectAdvancedOptions_WizardPageEnter(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Cursor.Current = Cursors.WaitCursor
        SetPropertiesFromResources()
        ' Reads the same "ButtonPropertiesRef" session key as the leave handler, so edits go into
        ' the one shared object.
        ButtonPropertiesToGui(Frame.GetSession(Of ButtonProperties)("ButtonPropertiesRef"))
        NextPage = GetType(ButtonSelectAdvancedAdditionalOptions)
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub ButtonSelectAdvancedOptions_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        GuiToButtonProperties(Frame.GetSession(Of ButtonProperties)("ButtonPropertiesRef"))
    End Sub

#End Region

#Region "Button property methods"

    'Reads all the properties from the button property object and puts them into the 
    'appropriate controls on the Gui
    Private Sub ButtonPropertiesToGui(ByVal Properties As ButtonProperties)
        With Properties
            ' The check boxes show the inverse of the Exclude flags (checked means included).
            ' GuiToButtonProperties inverts them back.
            ckExcludeFromServiceCharge.Checked = Not .ExcludeFromServiceCharge
            ckExcludeFromServiceCharge2.Checked = Not .ExcludeFromServiceCharge2
            ckExcludeFromGratuity.Checked = Not .ExcludeFromGratuity
            ckCoversFromItemPrice.Checked = .CoversFromItemPrice
            txtNumberCustomers.Text = CStr(.NumberCustomers)

            If Frame.GetSession(Of Concept)("ConceptRef").ExportCoversPre64x Then
                txtCovers.Text = CStr(.Covers)
            Else
                ' "##.#" keeps at most one decimal, so 3 formats as "3" and 2.5 as "2.5". The next
                ' line turns "3" into "3.0" using the current culture's separator, and leaves
                ' empty text alone.
                txtCovers.Text = Format(.Covers, "##.#")
                If txtCovers.Text <> String.Empty And Not txtCovers.Text.Contains(Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator) Then txtCovers.Text += Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator & "0"
            End If
        End With

    End Sub

    'Reads all the form elements and puts them into the button property object.
    Private Sub GuiToButtonProperties(ByVal Properties As ButtonProperties)
        With Properties
            .ExcludeFromServiceCharge = Not ckExcludeFromServiceCharge.Checked
            .ExcludeFromServiceCharge2 = Not ckExcludeFromServiceCharge2.Checked
            .ExcludeFromGratuity = Not ckExcludeFromGratuity.Checked
            .CoversFromItemPrice = ckCoversFromItemPrice.Checked

            ' An empty box saves as 0. CInt and CDec below assume the text has already passed
            ' ValidateForm's numeric checks.
            If txtNumberCustomers.Text.Length > 0 Then
                .NumberCustomers = CInt(txtNumberCustomers.Text)
            Else
                .NumberCustomers = 0
            End If

            If txtCovers.Text.Length > 0 Then
                .Covers = CDec(txtCovers.Text)
            Else
                .Covers = 0
            End If

        End With
    End Sub

    Private Sub SetPropertiesFromResources()
        Title = "Advanced button properties (optional)"
        ' Both tests read the same "WizardMode" session key, one directly and one through the
        ' property. In modify or multi-record mode with existing buttons, the header says
        ' "Managing" and prefers ButtonRef, falling back to ScreenButtonRef. In every other case
        ' it says "Adding" with ButtonRef's name.
        If Frame.GetSession(Of WizardMode)("WizardMode") = WizardMode.WizardModify _
            Or WizardMode = WizardMode.WizardMultiRecordChange Then
            If Frame.GetSession(Of Concept)("ConceptRef").Buttons.Count > 0 Then
                If Not Frame.GetSession(Of Button)("ButtonRef") Is Nothing Then
                    HeaderTitle = String.Format("Managing '{0}'", Frame.GetSession(Of Button)("ButtonRef"))
                Else
                    HeaderTitle = String.Format("Managing '{0}'", Frame.GetSession(Of ScreenButton)("ScreenButtonRef"))
                End If
            Else
                HeaderTitle = String.Format("Adding '{0}'", Frame.GetSession(Of Button)("ButtonRef").Name)
            End If
        Else
            HeaderTitle = String.Format("Adding '{0}'", Frame.GetSession(Of Button)("ButtonRef").Name)
        End If

        ' The label text is replaced only for pre-64x concepts. Otherwise it keeps its existing
        ' text.
        If Frame.GetSession(Of Concept)("ConceptRef").ExportCoversPre64x Then
            lblHowManyCoversDoesThisItemAddToCoverCount.Text = "Enter the amount of covers this item will " & _
            "add to the cover count (-12.5 through 12.5)"
        End If

        lnkWhatDoTheseSettingsDo.Text = "More Information"

        ' The help dialog belongs to the frame, so its title and text are set again on each page
        ' entry, replacing another page's help.
        Frame.HelpDialog.Title = lnkWhatDoTheseSettingsDo.Text
        Frame.HelpDialog.HelpText = CyvoFen.MELVAVEL.Wizards.Resources.Buttons.Text.ButtonAdvancedProperties_HelpText
    End Sub

    Private Sub lnkWhatDoTheseSettingsDo_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkWhatDoTheseSettingsDo.LinkClicked
        Frame.HelpDialog.Show()
    End Sub

#End Region

    Public Overrides Function ValidateForm() As Boolean
        Dim Valid As Boolean = True
        Dim ErrorMessage As New StringBuilder

        ' Empty boxes are not errors and are saved as 0.
        If txtNumberCustomers.Text.Length > 0 Then
            If Not Integer.TryParse(txtNumberCustomers.Text, 0) Then
                ErrorMessage.AppendLine("* Number of customers must be numeric")
                Valid = False
            ElseIf Integer.Parse(txtNumberCustomers.Text) > 7 Or Integer.Parse(txtNumberCustomers.Text) < 0 Then
                ErrorMessage.AppendLine("* Number of customers must be between 0 and 7")
                Valid = False
            End If
        End If
        If txtCovers.Text.Length > 0 Then
            If Not Decimal.TryParse(txtCovers.Text, 0) Then
                ErrorMessage.AppendLine("* Number of covers must be numeric")
                Valid = False
            ElseIf Frame.GetSession(Of Concept)("ConceptRef").ExportCoversPre64x Then
                If Decimal.Parse(txtCovers.Text) > 12.5 Or Decimal.Parse(txtCovers.Text) < (-12.5) Then
                    ErrorMessage.AppendLine("* Number of covers must be between -12.5 and 12.5")
                    Valid = False
                End If
            Else
                If Decimal.Parse(txtCovers.Text) > 10.0 Or Decimal.Parse(txtCovers.Text) < (-10.0) Then
                    ErrorMessage.AppendLine("* Number of covers must be between -10.0 and 10.0")
                    Valid = False
                End If
            End If
        End If

        ' Rebuilt on every call, so the label is emptied and hidden once all errors are gone.
        lblErrorMessage.Text = ErrorMessage.ToString
        lblErrorMessage.Visible = lblErrorMessage.Text.Length > 0
        Return Valid
    End Function

End Class
