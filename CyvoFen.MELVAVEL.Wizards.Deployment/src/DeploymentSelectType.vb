''' <summary>
''' Wizard page offering four kinds of deployment. Each button stores a deployment type string in
''' the shared wizard session, then picks the next page from session flags. All four click handlers
''' route the same way: DIFS is checked first, then IWay, then Lpad, and otherwise the export-path
''' page is shown, so when several flags are true the earliest one wins. On the IWay path the
''' handler also sets a content type on the session's deploy parameters object. On the Lpad path the
''' concept stored in the session decides between the review and database-selection pages.
''' </summary>
Public Class DeploymentSelectType
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

    ''' <summary>
    ''' Both accessors use the same "DataFolder" session key: the getter reads through the typed
    ''' GetSession, and the setter writes through the WizardSession indexer.
    ''' </summary>
    Private Property DataFolder() As String
        Get
            Return Frame.GetSession(Of String)("DataFolder")
        End Get
        Set(ByVal value As String)
            Frame.WizardSession("DataFolder") = value
        End Set
    End Property

    Private Sub DeploymentSelectTypeDIFS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Fill makes the page take up the whole area the wizard frame gives it.
        Me.Dock = DockStyle.Fill
    End Sub

    Private Sub DeploymentSelectTypeDIFS_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        ' The title and button images are assigned again each time the page is entered, not only
        ' once at load.
        Title = "What would you like to do?"
        cmdDeployAll.Image = CyvoFen.MELVAVEL.Wizards.Resources.Screens.Images.Screen
        cmdDeployItems.Image = CyvoFen.MELVAVEL.Wizards.Resources.Items.Images.barcode_48
        cmdDeployPrices.Image = CyvoFen.MELVAVEL.Wizards.Resources.PriceTiers.Images.sign_dollar_48
        cmdDeployTaxRates.Image = CyvoFen.MELVAVEL.Wizards.Resources.Taxes.Images.calculator_48
    End Sub

    Private Sub cmdDeployAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDeployAll.Click
        ' This is written before routing, so the value is already in the session whichever page
        ' comes next.
        Frame.WizardSession("DeploymentType") = "DeployAll"

        If Frame.WizardSession("DIFS") = True Then
            Frame.Go(GetType(DeploymentDIFSEnterJobName))
        ElseIf Frame.WizardSession("IWay") = True Then
            ' The session must already hold a DeployParametersObject under this key. TryCast
            ' returns Nothing for any other value, and setting ContentType on the next line would
            ' then throw.
            Dim dpo As DeployParametersObject = TryCast(Frame.WizardSession("DeployParameterObject"), DeployParametersObject)
            ' Each button sets its own content type here: Menu for all, Items for items, Pricing
            ' for prices, TaxRates for tax rates.
            dpo.ContentType = "Menu"
            Frame.WizardSession("DeployParameterObject") = dpo

            Frame.Go(GetType(DeploymentIWaySetSchedule))

        ElseIf Frame.WizardSession("Lpad") = True Then
            'check concept for info
            Dim concept As Cyvofen.MELVAVEL.DataObjects.Concept = Frame.WizardSession("ConceptRef")
            ' Example: with DIFS and IWay false, Lpad true, and a concept whose LPadSQLEnabled is
            ' True, the user goes straight to DeploymentIWayReview; if LPadSQLEnabled is False, a
            ' database must be chosen first.
            If concept.LPadSQLEnabled Then
                Frame.Go(GetType(DeploymentIWayReview))
            Else
                Frame.Go(GetType(DeploymentSelectDatabase))
            End If
        Else
            ' This is reached only when none of the DIFS, IWay or Lpad flags is true.
            Frame.Go(GetType(DeploymentSelectExportPath))
        End If
    End Sub

    Private Sub cmdDeployItemsAndPrices_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDeployItems.Click
        ' Records DeployItemsAndPrices. The routing is the same as in cmdDeployAll_Click; only the
        ' IWay content type differs.
        Frame.WizardSession("DeploymentType") = "DeployItemsAndPrices"


        If Frame.WizardSession("DIFS") = True Then
            Frame.Go(GetType(DeploymentDIFSEnterJobName))
        ElseIf Frame.WizardSession("IWay") = True Then
            Dim dpo As DeployParametersObject = TryCast(Frame.WizardSession("DeployParameterObject"), DeployParametersObject)
            dpo.ContentType = "Items"
            Frame.WizardSession("DeployParameterObject") = dpo

            Frame.Go(GetType(DeploymentIWaySetSchedule))

        ElseIf Frame.WizardSession("Lpad") = True Then
            'check concept for info
            Dim concept As Cyvofen.MELVAVEL.DataObjects.Concept = Frame.WizardSession("ConceptRef")
            If concept.LPadSQLEnabled Then
                Frame.Go(GetType(DeploymentIWayReview))
            Else
                Frame.Go(GetType(DeploymentSelectDatabase))
            End If
        Else
            Frame.Go(GetType(DeploymentSelectExportPath))
        End If
    End Sub

    Private Sub cmdDeployPrices_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDeployPrices.Click
        ' Records UpdatePricesOnly and uses Pricing as the IWay content type. The routing is
        ' otherwise identical to the other buttons.
        Frame.WizardSession("DeploymentType") = "UpdatePricesOnly"

        If Frame.WizardSession("DIFS") = True Then
            Frame.Go(GetType(DeploymentDIFSEnterJobName))
        ElseIf Frame.WizardSession("IWay") = True Then
            Dim dpo As DeployParametersObject = TryCast(Frame.WizardSession("DeployParameterObject"), DeployParametersObject)
            dpo.ContentType = "Pricing"
            Frame.WizardSession("DeployParameterObject") = dpo

            Frame.Go(GetType(DeploymentIWaySetSchedule))

        ElseIf Frame.WizardSession("Lpad") = True Then
            'check concept for info
            Dim concept As Cyvofen.MELVAVEL.DataObjects.Concept = Frame.WizardSession("ConceptRef")
            If concept.LPadSQLEnabled Then
                Frame.Go(GetType(DeploymentIWayReview))
            Else
                Frame.Go(GetType(DeploymentSelectDatabase))
            End If
        Else
            Frame.Go(GetType(DeploymentSelectExportPath))
        End If
    End Sub

    Private Sub cmdDeployTaxRates_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDeployTaxRates.Click
        ' Records TaxRates as both the deployment type and the IWay content type. The routing is
        ' otherwise identical.
        Frame.WizardSession("DeploymentType") = "TaxRates"

        If Frame.WizardSession("DIFS") = True Then
            Frame.Go(GetType(DeploymentDIFSEnterJobName))
        ElseIf Frame.WizardSession("IWay") = True Then
            Dim dpo As DeployParametersObject = TryCast(Frame.WizardSession("DeployParameterObject"), DeployParametersObject)
            dpo.ContentType = "TaxRates"
            Frame.WizardSession("DeployParameterObject") = dpo

            Frame.Go(GetType(DeploymentIWaySetSchedule))

        ElseIf Frame.WizardSession("Lpad") = True Then
            'check concept for info
            Dim concept As Cyvofen.MELVAVEL.DataObjects.Concept = Frame.WizardSession("ConceptRef")
            If concept.LPadSQLEnabled Then
                Frame.Go(GetType(DeploymentIWayReview))
            Else
                Frame.Go(GetType(DeploymentSelectDatabase))
            End If
        Else
            Frame.Go(GetType(DeploymentSelectExportPath))
        End If
    End Sub

End Class
