Imports CyvoFen.MELVAVEL.DataObjects

''' <summary>
''' Enters the tax code of each active menu in this tier. New codes carry an empty TaxTierID, so
''' SaveMenuTaxCodes inserts them; changed ones are marked dirty.
''' </summary>
Public Class TaxTierEnterMenuTaxCodes

    Private ReadOnly Property Concept() As Concept
        Get
            Return Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

    Private ReadOnly Property TaxTier() As TaxTier
        Get
            Return Frame.GetSession(Of TaxTier)("TaxTierRef")
        End Get
    End Property

    Private Sub TaxTierEnterMenuTaxCodes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
        Me.MustValidateForm = True
    End Sub

    Private Sub TaxTierEnterMenuTaxCodes_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Title = "Set up menu tax codes"
        If Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardModify Then
            HeaderTitle = String.Format("Managing '{0}'", TaxTier.Name)
        Else
            HeaderTitle = String.Format("Adding '{0}'", TaxTier.Name)
        End If
        ' Hidden on every entry so an error from an earlier visit does not show over freshly
        ' loaded values.
        lblErrorMessage.Visible = False

        Concept.LoadMenus(False)
        ' Cleared before refilling so that re-entering the page does not add a second row for each
        ' menu.
        dgvMenuTaxCodes.Rows.Clear()
        For Each menu As DataObjects.Menu In Concept.Menus.GetActive()
            ' Cells go in the order MenuId, MenuName, TaxCode; the leave handler and ValidateForm
            ' read them back by those column names.
            dgvMenuTaxCodes.Rows.Add(menu.ID, menu.Name, TaxTier.GetMenuTaxeCode(menu.ID))
        Next

        ' The subscription page comes next only when it was asked for; otherwise the tier is saved.
        If Frame.GetSession(Of Boolean)("ViewSubscriptionPage") Then
            NextPage = GetType(TaxTierSiteSubscription)
        Else
            NextPage = GetType(TaxTierSaveExit)
        End If
    End Sub

    Private Sub TaxTierEnterMenuTaxCodes_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        ' When validation fails, nothing is copied into the tier.
        If Not ValidateForm() Then Return
        For Each row As DataGridViewRow In dgvMenuTaxCodes.Rows
            Dim menuId As Guid = CType(row.Cells("MenuId").Value, Guid)
            ' ValidateForm has just confirmed that every TaxCode cell parses as an integer of 0 or
            ' more, so the conversion gets a whole number.
            Dim code As Integer = CInt(row.Cells("TaxCode").Value)
            ' Each menu has at most one entry, matched by MenuID.
            Dim entry As TaxTierMenuTaxCodes = TaxTier.MenuTaxeCodes.Find(Function(c) c.MenuID = menuId)
            If entry Is Nothing Then
                entry = TaxTier.MenuTaxeCodes.Add(New TaxTierMenuTaxCodes() With {.MenuID = menuId, .MenuName = CStr(row.Cells("MenuName").Value), .TaxCode = code})
            ElseIf entry.TaxCode <> code Then
                entry.TaxCode = code
                entry.IsDirty = True
            End If
        Next
    End Sub

    Public Overrides Function ValidateForm() As Boolean
        Dim sb As New System.Text.StringBuilder
        Dim code As Integer
        For Each row As DataGridViewRow In dgvMenuTaxCodes.Rows
            ' Appending String.Empty turns an empty cell into text that fails TryParse. For
            ' example, "7" passes, "2.5" fails to parse and "-3" parses but fails the check for 0
            ' or more.
            If Not Integer.TryParse(CStr(row.Cells("TaxCode").Value & String.Empty), code) OrElse code < 0 Then
                sb.AppendLine(String.Format("* The tax code of '{0}' must be a whole number of 0 or more.", row.Cells("MenuName").Value))
            End If
        Next
        lblErrorMessage.Text = sb.ToString
        lblErrorMessage.Visible = lblErrorMessage.Text.Length > 0
        ' True only when no row produced a message.
        Return sb.Length = 0
    End Function

End Class
