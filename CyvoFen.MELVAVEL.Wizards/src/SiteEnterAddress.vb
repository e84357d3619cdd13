''' <summary>
''' Wizard page for a site's address and phone number, reading the site from the wizard frame's
''' session under "SiteRef" and the concept under "ConceptRef". On entry it sets the header and
''' fills the text boxes from the site's address. On leaving, the values are copied back only if
''' ValidateForm passes. At load, flags on the concept choose which page follows.
''' </summary>
<System.ComponentModel.ToolboxItem(False)> _
Public Class SiteEnterAddress

    ''' <summary>
    ''' Returns Nothing when the page is not yet attached to a frame, so callers must not assume a
    ''' concept exists.
    ''' </summary>
    Private ReadOnly Property Concept() As Cyvofen.MELVAVEL.DataObjects.Concept
        Get
            If Me.Frame Is Nothing = False Then
                Return Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef")
            Else
                Return Nothing
            End If
        End Get
    End Property

    Private ReadOnly Property SiteRef() As Cyvofen.MELVAVEL.DataObjects.Site
        Get
            If Me.Frame Is Nothing = False Then
                Return Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Site)("SiteRef")
            Else
                Return Nothing
            End If
        End Get
    End Property

    Private Sub SiteEnterAddress_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
        Me.MustValidateForm = True
        ' DIFSEnabled takes precedence; only when it is off does UseSitePrepCategories pick
        ' between the prep-category page and the related-objects page.
        If Concept.DIFSEnabled Then
            Me.NextPage = GetType(SiteManageWorkstations)
        Else
            If Concept.UseSitePrepCategories Then Me.NextPage = GetType(SiteEnterPrepCategories) Else Me.NextPage = GetType(SiteEnterRelatedObjects)
        End If
    End Sub
    Private Sub SiteEnterAddress_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Me.Title = "Set the site address and phone number"
        ' With no site in the session, the header and fields stay unchanged.
        If Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Site)("SiteRef") Is Nothing = False Then
            SetControlText()
            With Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Site)("SiteRef")
                txtAddress1.Text = .Address.Address1
                txtAddress2.Text = .Address.Address2
                txtState.Text = .Address.State
                txtCity.Text = .Address.City
                txtZipCode.Text = .Address.Zip
                txtPhoneNumber.Text = .Address.PhoneNumber
            End With
        End If

    End Sub

    ''' <summary>
    ''' A failed validation leaves the session address untouched, so the previously stored values
    ''' remain.
    ''' </summary>
    Private Sub SiteEnterAddress_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        If ValidateForm() Then
            With Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Site)("SiteRef").Address
                .Address1 = txtAddress1.Text
                .Address2 = txtAddress2.Text
                .City = txtCity.Text
                .State = txtState.Text
                .Zip = txtZipCode.Text
                .PhoneNumber = txtPhoneNumber.Text
            End With
        End If
    End Sub

    ''' <summary>
    ''' "Managing" is used only in modify mode when the concept already has at least one site; every
    ''' other case shows "Adding".
    ''' </summary>
    Private Sub SetControlText()
        If Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardModify Then
            If Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef").Sites.Count > 0 Then
                Me.HeaderTitle = String.Format("Managing '{0}'", Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Site)("SiteRef").Name)
            Else
                Me.HeaderTitle = String.Format("Adding '{0}'", Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Site)("SiteRef").Name)
            End If
        Else
            Me.HeaderTitle = String.Format("Adding '{0}'", Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Site)("SiteRef").Name)
        End If
    End Sub

    Public Overrides Function ValidateForm() As Boolean
        Dim sMessage As New System.Text.StringBuilder
        'Phone number
        If txtPhoneNumber.Text.Length > 0 Then
            ' Strips common separators before parsing, e.g. "(714) 555-1212" becomes "7145551212",
            ' which parses as a Long; any letter or other symbol makes it fail.
            Dim sTest As String = txtPhoneNumber.Text.Replace("(", "").Replace(")", "").Replace(" ", "").Replace("-", "").Replace(".", "").Replace("+", "")
            Dim vResult As Long = 0
            If Long.TryParse(sTest, vResult) = False Then
                sMessage.AppendLine("* Phone number must be a valid phone number (example: (714) 555-1212)")
                txtPhoneNumber.Focus()
            End If
        End If
        If txtZipCode.Text.Length > 0 Then
            ' "92618-1234" becomes "926181234", which still fits in an Integer.
            Dim sTest As String = txtZipCode.Text.Replace("-", "").Replace(" ", "")
            Dim iResult As Integer = 0
            If Integer.TryParse(sTest, iResult) = False Then
                sMessage.AppendLine("* Zip code must be numeric")
                txtZipCode.Focus()
            End If
        End If
        ' Each failing check takes focus in turn, so focus ends on the last failing field in this
        ' order: city over state over zip over phone.
        If txtState.Text.Length = 0 Then
            sMessage.AppendLine("* You must specify a state")
            txtState.Focus()
        End If
        If txtCity.Text.Length = 0 Then
            sMessage.AppendLine("* You must specify a city")
            txtCity.Focus()
        End If

        Me.lblErrorMessage.Text = sMessage.ToString
        ' The label's visibility doubles as the result: any appended message hides success.
        Me.lblErrorMessage.Visible = (Me.lblErrorMessage.Text.Length > 0)
        Return Not Me.lblErrorMessage.Visible
    End Function

End Class
