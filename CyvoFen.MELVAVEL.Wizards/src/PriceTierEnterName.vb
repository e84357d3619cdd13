' A wizard page where the user enters a price tier's name and description. The tier and its owning
' group come from the wizard frame's session, as do the mode flags. On load the page picks the
' next page from the group's concept item count, the wizard mode and the change-name flag. On
' entering it fills the text boxes from the session tier. On leaving, if validation passes, it
' writes both values back to the session tier and to the group entry with the same ID.
Imports CyvoFen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Wizard
Imports TorreTo.Data

<System.ComponentModel.ToolboxItem(False)> _
Public Class PriceTierEnterName
#Region "Start Up / Page Navigation"

    ''' <summary>
    ''' Each access reads the group stored under "PriceTierGroupRef" from the frame session; the
    ''' page caches nothing.
    ''' </summary>
    Private ReadOnly Property PriceTierGroup() As PriceTierGroup
        Get
            Return Frame.GetSession(Of PriceTierGroup)("PriceTierGroupRef")
        End Get
    End Property

    Private ReadOnly Property PriceTier() As PriceTier
        Get
            Return Frame.GetSession(Of PriceTier)("PriceTierRef")
        End Get
    End Property

    Public Property ViewSubscriptionPage() As Boolean
        Get
            Return CBool(Frame.WizardSession("ViewSubscriptionPage"))
        End Get
        Set(ByVal value As Boolean)
            Frame.WizardSession("ViewSubscriptionPage") = value
        End Set
    End Property

    Public Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return CType(Frame.WizardSession("WizardMode"), WizardUtilities.WizardMode)
        End Get
        Set(ByVal value As WizardUtilities.WizardMode)
            Frame.WizardSession("WizardMode") = value
        End Set
    End Property

    Public Property ChangeTierName() As Boolean
        Get
            ' Any exception while reading or converting the session entry yields False. The load
            ' logic then falls through to the item prices page.
            Try
                Return CBool(Frame.WizardSession("ChangeTierName"))
            Catch ex As Exception
                Return False
            End Try

        End Get
        Set(ByVal value As Boolean)
            Frame.WizardSession("ChangeTierName") = value
        End Set
    End Property

    Private Sub PriceTierEnterName_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Dock fill in frame
        Dock = DockStyle.Fill

        ' Make sure we force the on next button click event on this page
        MustValidateForm = True

        ' Without concept items the mode is ignored and the flow always goes to site subscription.
        ' With items: copy goes to subscription, add goes to add-new, a name change goes to
        ' save-exit, otherwise item prices.
        If PriceTierGroup.Concept.Items.Count > 0 Then
            If Me.Frame.WizardSession("WizardMode") = WizardUtilities.WizardMode.WizardCopy Then
                ViewSubscriptionPage = True
                NextPage = GetType(PriceTierSelectSiteSubscription)
            ElseIf Me.Frame.WizardSession("WizardMode") = WizardUtilities.WizardMode.WizardAdd Then
                NextPage = GetType(PriceTierAddNew)
            ElseIf ChangeTierName Then
                NextPage = GetType(PriceTierSaveExit)
            Else
                NextPage = GetType(PriceTierEnterItemPrices)
            End If
        Else
            ViewSubscriptionPage = True
            NextPage = GetType(PriceTierSelectSiteSubscription)
        End If
    End Sub

    Private Sub PriceTierEnterName_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles MyBase.WizardPageEnter
        lblErrorMessage.Visible = False

        If PriceTier IsNot Nothing Then
            SetPropertiesFromResources()
            txtPriceTierName.Text = PriceTier.Name
            txtPriceTierDescription.Text = PriceTier.Description
        Else
            ' The page cannot work without a tier in session, so entering without "PriceTierRef"
            ' set fails at once.
            Throw New NullReferenceException("Missing Price Tier Reference")
        End If

        ' Set focus
        txtPriceTierName.Focus()
    End Sub

    Private Sub PriceTierEnterName_WizardPageLeave(ByVal sender As Object, ByVal e As PageEventArgs) Handles MyBase.WizardPageLeave
        If ValidateForm() Then
            PriceTier.Name = txtPriceTierName.Text
            PriceTier.Description = txtPriceTierDescription.Text

            ' The loop stops at the first entry with a matching ID, so at most one group entry
            ' changes. If no ID matches, only the session tier is updated.
            For Each Item As PriceTier In PriceTierGroup.PriceTiers
                If Item.ID = PriceTier.ID Then
                    Item.Name = PriceTier.Name
                    Item.Description = PriceTier.Description
                    Exit For
                End If
            Next
        End If
    End Sub

    Private Sub SetPropertiesFromResources()
        Title = "Name and describe the price tier"
        ' Only modify mode with at least one tier in the group shows the managing header with the
        ' current tier name. Every other case shows the adding header.
        If Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardModify Then
            If PriceTierGroup.PriceTiers.Count > 0 Then
                HeaderTitle = String.Format(Resources.Generic.Text.WizardHeader_Managing, PriceTier.Name)
            Else
                HeaderTitle = "Adding a new Price Tier"
            End If
        Else
            HeaderTitle = "Adding a new Price Tier"
        End If
    End Sub

    Public Overrides Function ValidateForm() As Boolean
        Dim bIsValid As Boolean = True
        Dim sErrorMessage As New System.Text.StringBuilder

        lblErrorMessage.Text = String.Empty

        ' A duplicate name is an error only when another tier owns it, so saving a tier under its
        ' own name passes. For example, while editing tier ID 5 named "Gold", "Gold" is valid, but
        ' "Silver" owned by ID 7 fails.
        If PriceTierGroup.PriceTiers.Contains(txtPriceTierName.Text) AndAlso PriceTierGroup.PriceTiers.Item(txtPriceTierName.Text).ID <> PriceTier.ID Then
            sErrorMessage.AppendLine("* The price tier name you have entered already exists.")

            txtPriceTierName.Focus()
            bIsValid = False
        End If

        ' A whitespace-only name fails here, while the duplicate check above uses the untrimmed
        ' text. Each failing check moves focus, so the last failing field ends up focused.
        If txtPriceTierName.Text.Trim.Length = 0 Then
            sErrorMessage.AppendLine("* Price Tier name is required.")
            txtPriceTierName.Focus()
            bIsValid = False
        End If

        If txtPriceTierDescription.Text.Trim.Length = 0 Then
            sErrorMessage.AppendLine("* Price Tier description is required.")
            txtPriceTierDescription.Focus()
            bIsValid = False
        End If

        ' Messages appear one per line in check order, and the label is shown only when at least
        ' one check failed.
        lblErrorMessage.Text = sErrorMessage.ToString
        lblErrorMessage.Visible = (lblErrorMessage.Text.Length > 0)

        Return bIsValid
    End Function

#End Region
End Class
