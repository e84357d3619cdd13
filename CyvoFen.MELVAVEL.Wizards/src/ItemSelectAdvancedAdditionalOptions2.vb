Imports TorreTo.Shell.Wizard

<System.ComponentModel.ToolboxItem(False)> Public Class ItemSelectAdvancedAdditionalOptions2

    Inherits SegoeUIWizardPage

#Region " Global Properties "
    Private ReadOnly Property Item() As DataObjects.Item
        Get
            ' Read from the wizard session on each access, so this page works on the same item as
            ' the other steps.
            Return Frame.GetSession(Of DataObjects.Item)("ItemRef")
        End Get
    End Property
    Private ReadOnly Property Concept() As DataObjects.Concept
        Get
            Return Frame.GetSession(Of DataObjects.Concept)("ConceptRef")
        End Get
    End Property
    Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
    End Property
#End Region

#Region " Main Wizard "

    ''' <summary>
    ''' Load the current wizard page
    ''' </summary>
    ''' <param name="sender">Control which caused the page to load</param>
    ''' <param name="e">Data associated with the event</param>
    Private Sub ItemSelectAdvancedAdditionalOptions2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill

        Me.MustValidateForm = True
        ' The tags step is used only when the concept enables item tags and has at least one tag
        ' type; otherwise the wizard goes straight to saving.
        If Concept.EnableItemTags And Concept.ItemTagTypes.Count > 0 Then
            Me.NextPage = GetType(ItemSelectItemTags)
        Else
            Me.NextPage = GetType(ItemSaveExit)
        End If

    End Sub

    ''' <summary>
    ''' Handles the event associated with entering the page
    ''' </summary>
    ''' <param name="sender">Control which caused the page to load</param>
    ''' <param name="e">Data associated with the event</param>
    Private Sub ItemSelectAdvancedAdditionalOptions2_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        'Clean up
        Me.lblErrorMessage.Visible = False
        'Set Properties from resource file
        Me.SetPropertiesFromResources()
        'Manually fill GUI from property Object
        Me.ItemPropertiesToGui(Item)
    End Sub

    ''' <summary>
    ''' Handles the event associated with leaving the page
    ''' </summary>
    ''' <param name="sender">Control which caused the page to load</param>
    ''' <param name="e">Data associated with the event</param>
    Private Sub ItemSelectAdvancedAdditionalOptions2_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        ' Saving only after ValidateForm passes keeps CInt in GuiToItemProperties from seeing
        ' non-numeric or out-of-range text; if invalid, the item keeps its earlier values.
        If Me.ValidateForm Then
            'Manually fill property Object from GUI
            Me.GuiToItemProperties(Item)
        End If
    End Sub

    ''' <summary>
    ''' Sets all the properties associated with the page
    ''' </summary>
    Private Sub SetPropertiesFromResources()
        Me.Title = "Set up advanced properties (optional)"

        If Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardModify Then
            'Set the headers according to Modification or Addition Mode
            If Frame.GetSession(Of DataObjects.Concept)("ConceptRef").Items.Count > 0 Then
                Me.HeaderTitle = String.Format("Managing '{0}'", Me.Item.Name)
            Else
                Me.HeaderTitle = String.Format("Adding '{0}'", Me.Item.Name)
            End If
        Else
            Me.HeaderTitle = String.Format("Adding '{0}'", Me.Item.Name)
        End If
        'Set Corresponding Help File
        Frame.HelpDialog.Title = Me.lnkHelpLink.Text
        Frame.HelpDialog.HelpText = Global.CyvoFen.MELVAVEL.Wizards.Resources.Buttons.Text.ButtonAdvancedProperties_HelpText
    End Sub

    ''' <summary>
    ''' Points all the default values from the entity to the visible interface
    ''' </summary>
    ''' <param name="Properties">Properties Object which contains the data</param>
    Private Sub ItemPropertiesToGui(ByVal Properties As DataObjects.Item)
        With Properties
            Me.txtSequenceNumber.Text = .ReportSequence
            Me.txtAlternateId.Text = .AlternateID
        End With
    End Sub

    ''' <summary>
    ''' Points all properties on the screen back to the appropriate Object
    ''' </summary>
    ''' <param name="Properties">Properties Object which will hold the data</param>
    Private Sub GuiToItemProperties(ByVal Properties As DataObjects.Item)
        With Properties
            If Me.txtSequenceNumber.Text.Length > 0 Then
                ' ValidateForm has already confirmed this text is an integer between 0 and 9999.
                .ReportSequence = CInt(Me.txtSequenceNumber.Text)
            Else
                ' An empty box stores 0 rather than keeping the previous sequence.
                .ReportSequence = 0
            End If

            If Me.txtAlternateId.Text.Length > 0 Then
                .AlternateID = Me.txtAlternateId.Text
            Else
                .AlternateID = ""
            End If

        End With
    End Sub

    ''' <summary>
    ''' Show the associated help file
    ''' </summary>
    ''' <param name="sender">Control which fired the event</param>
    ''' <param name="e">Associated event arguments</param>
    Private Sub lnkHelpLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelpLink.LinkClicked
        Me.Frame.HelpDialog.Show()
    End Sub

    ''' <summary>
    ''' Add validation to the form
    ''' </summary>
    ''' <returns>True/False based on the validity of the Page content</returns>
    Public Overrides Function ValidateForm() As Boolean
        Dim valid As Boolean = True
        Dim strMessage As New System.Text.StringBuilder
        If Me.txtSequenceNumber.Text.Length > 0 Then
            Dim number As Integer = 0

            If Not Integer.TryParse(Me.txtSequenceNumber.Text, number) Then
                strMessage.AppendLine("* Sequence number must be numeric.")
                valid = False
            Else
                ' MaxLength of 4 still allows text like "-12", which parses, so the lower bound is
                ' needed as well as the upper. Allowed range is 0 to 9999.
                If Integer.Parse(Me.txtSequenceNumber.Text) > 9999 Or Integer.Parse(Me.txtSequenceNumber.Text) < 0 Then
                    strMessage.AppendLine("* Sequence number must be between 0 and 9999.")
                    valid = False
                End If
            End If
        End If
        If Me.txtAlternateId.Text.Length > 0 Then
            ' Letters, digits, spaces and hyphens only, at up to 10 characters from MaxLength. An
            ' empty box skips this check and saves as "".
            If Not System.Text.RegularExpressions.Regex.IsMatch(Me.txtAlternateId.Text, "^[a-zA-Z0-9 -]*$") Then
                strMessage.AppendLine("* Alternate item id has to be alphanumeric value")
                ' Focus moves here only when the alternate id fails, even if the sequence number
                ' also failed.
                Me.txtAlternateId.Focus()
                valid = False
            End If
        End If
        Me.lblErrorMessage.Text = strMessage.ToString

        ' The label is shown only when at least one message was added, so a valid page hides any
        ' earlier errors.
        Me.lblErrorMessage.Visible = Me.lblErrorMessage.Text.Length > 0

        Return valid

    End Function

#End Region

End Class
