' Shows the outcome of the deployment wizard's exports. On entering the page it picks a title from
' the session's "DIFS" flag. For each exporter found in the wizard session, it copies every
' message, warning and error into the grid with a green, yellow or red shield, then disposes that
' exporter. It then runs CleanUp, which acts only for multisite deployments. The page owns the
' three shield bitmaps and releases them when it is disposed, and the Close button ends the
' wizard.
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Wizard
Imports TorreTo.Data
Imports CyvoFen.MELVAVEL.Wizards.Resources

Public Class DeploymentProcessSave
    ''' <summary>
    ''' These are copies of the resource shields, owned by this page so the Disposed handler can
    ''' free them: green marks messages, yellow marks warnings and red marks errors.
    ''' </summary>
    Private m_secure_green_16x16 As Bitmap = New System.Drawing.Bitmap(CyvoFen.MELVAVEL.Wizards.Resources.Shields.secure_green_16x16)
    Private m_secure_yellow_16x16 As Bitmap = New System.Drawing.Bitmap(CyvoFen.MELVAVEL.Wizards.Resources.Shields.secure_yellow_16x16)
    Private m_secure_red_16x16 As Bitmap = New System.Drawing.Bitmap(CyvoFen.MELVAVEL.Wizards.Resources.Shields.secure_red_16x16)


#Region "Properties"
    Private ReadOnly Property Concept() As Concept
        Get
            Return Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

    ''' <summary>
    ''' Read from the wizard session under "SiteGroupRef" on each access rather than cached.
    ''' </summary>
    Private ReadOnly Property DeploymentSiteGroup() As SiteGroup
        Get
            Return Frame.GetSession(Of SiteGroup)("SiteGroupRef")
        End Get
    End Property

#End Region

    Private Sub DeploymentProcessSave_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
    End Sub

    Private Sub DeploymentProcessSave_WizardPageEnter(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        ' Only a present flag equal to True selects the deployment wording; a missing flag or any
        ' other value shows the export wording.
        If Frame.WizardSession.Contains("DIFS") AndAlso Frame.WizardSession("DIFS") = True Then
            Title = "Deployment status"
            cmdFinish.Text = "Close"
            cmdFinish.Description = "The deployment has been scheduled, click here to close this window."

        Else
            Title = "Export Status"
            cmdFinish.Text = "Close"
            cmdFinish.Description = "The export is complete, click here to close this window."
        End If

        ' Cleared first so that entering the page again does not add a second copy of the rows.
        dgvMessages.Rows.Clear()
        If Frame.WizardSession.Contains("ItemExporter") Then
            For Each message In CType(Frame.WizardSession("ItemExporter"), ItemExport).Messages
                dgvMessages.Rows.Add(m_secure_green_16x16, message)
            Next message

            For Each warning In CType(Frame.WizardSession("ItemExporter"), ItemExport).Warnings
                dgvMessages.Rows.Add(m_secure_yellow_16x16, warning)
            Next warning

            For Each err As String In CType(Frame.WizardSession("ItemExporter"), ItemExport).Errors
                dgvMessages.Rows.Add(m_secure_red_16x16, err)
            Next err

            ' Disposed right after its rows are copied into the grid; nothing later on this page
            ' reads it.
            CType(Frame.WizardSession("ItemExporter"), ItemExport).Dispose()
        End If
        If Frame.WizardSession.Contains("ScreenExporter") Then
            For Each message In CType(Frame.WizardSession("ScreenExporter"), ScreenExport).Messages
                dgvMessages.Rows.Add(m_secure_green_16x16, message)
            Next message

            For Each warning In CType(Frame.WizardSession("ScreenExporter"), ScreenExport).Warnings
                dgvMessages.Rows.Add(m_secure_yellow_16x16, warning)
            Next warning

            For Each err As String In CType(Frame.WizardSession("ScreenExporter"), ScreenExport).Errors
                dgvMessages.Rows.Add(m_secure_red_16x16, err)
            Next err

            CType(Frame.WizardSession("ScreenExporter"), ScreenExport).Dispose()
        End If

        ' Tax-rate exports contribute only messages and errors; no warnings are read from them.
        If Frame.WizardSession.Contains("TaxRateExporter") Then
            For Each message In CType(Frame.WizardSession("TaxRateExporter"), TaxRateExport).Messages
                dgvMessages.Rows.Add(m_secure_green_16x16, message)
            Next message

            For Each err As String In CType(Frame.WizardSession("TaxRateExporter"), TaxRateExport).Errors
                dgvMessages.Rows.Add(m_secure_red_16x16, err)
            Next err

            CType(Frame.WizardSession("TaxRateExporter"), TaxRateExport).Dispose()
        End If

        CleanUp()
    End Sub

    Private Sub CleanUp()
        ' Only "multisite", matched in any letter case through LCase, deletes the session's site
        ' group; "site", "sitegroup" and any other value leave it untouched.
        Select Case LCase(Frame.WizardSession("DeployTo"))
            Case "site"
            Case "multisite"
                DeploymentSiteGroup.Delete(True)
            Case "sitegroup"
        End Select

    End Sub

    Private Sub DeploymentProcessSave_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        m_secure_green_16x16.Dispose()
        m_secure_yellow_16x16.Dispose()
        m_secure_red_16x16.Dispose()
    End Sub

    Private Sub cmdFinish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFinish.Click
        Frame.Finish()
    End Sub
End Class
