' A wizard page where the user picks which screen buttons count toward each group qualifier of the
' coupon held in the wizard session. On entering the page, the code builds a table with one row
' per button for every qualifier group and binds a filtered view of it to the grid. The search
' box, the selected-only checkbox and the group combo each rebuild that view's filter. A Checked
' edit sets a session flag, and when the user leaves the page or clicks change settings, the
' checked rows are written back into the coupon's qualifiers.
Imports CyvoFen.MELVAVEL.DataObjects
Imports CyvoFen.MELVAVEL.Wizards.Resources
Imports CyvoFen.MELVAVEL.Wizards.WizardUtilities
Imports TorreTo.Data
Imports TorreTo.Shell.Wizard

Public Class CouponSelectModifier

#Region " Fields and Properties "

    ''' <summary>
    ''' Starts True so that Checked cells set while the grid is being bound are not taken as user
    ''' edits; the enter handler clears it only after binding and filtering finish.
    ''' </summary>
    Private m_blnWizardPageLoading As Boolean = True

    Private Property PageLoading As Boolean
        Get
            Return m_blnWizardPageLoading
        End Get
        Set(ByVal value As Boolean)
            m_blnWizardPageLoading = value
        End Set
    End Property

    ''' <summary>
    ''' Read from the wizard session on every access, so earlier pages must have stored the concept
    ''' and coupon under these keys.
    ''' </summary>
    Private ReadOnly Property Concept As Concept
        Get
            Return Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

    Private ReadOnly Property Coupon As Coupon
        Get
            Return Frame.GetSession(Of Coupon)("CouponRef")
        End Get
    End Property

    ''' <summary>
    ''' Zero-based index of the qualifier group being edited. It is kept in the session so it
    ''' carries across pages, and it matches the combo's SelectedIndex one to one.
    ''' </summary>
    Private Property QualifierGroup As Integer
        Get
            Return Frame.GetSession(Of Integer)("QualifierGroup")
        End Get
        Set(ByVal value As Integer)
            Frame.WizardSession.Item("QualifierGroup") = value
        End Set
    End Property

    Private ReadOnly Property WizardMode As WizardMode
        Get
            Return Frame.GetSession(Of WizardMode)("WizardMode")
        End Get
    End Property

    Private ReadOnly Property ViewAllFeatures As Boolean
        Get
            Return Frame.GetSession(Of Boolean)("ViewAllFeatures")
        End Get
    End Property

    ''' <summary>
    ''' Kept in the session rather than in a field; it decides whether leaving the page writes the
    ''' grid back into the coupon.
    ''' </summary>
    Private Property ButtonsModified As Boolean
        Get
            Return Frame.GetSession(Of Boolean)("ButtonsModified")
        End Get
        Set(ByVal value As Boolean)
            Frame.WizardSession.Item("ButtonsModified") = value
        End Set
    End Property

#End Region

#Region " Wizard Page Methods "

    Private Sub CouponSelectModifier_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' The flags are reset first because setting the combo's SelectedIndex raises
    ''' SelectedIndexChanged, which filters whatever view is still bound. LoadData then builds a
    ''' fresh view, and the final ApplyFilter applies the current search to it.
    ''' </summary>
    Private Sub CouponSelectModifier_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles MyBase.WizardPageEnter
        SetPropertiesFromResources()
        ButtonsModified = False
        PageLoading = True
        ' In plain add mode the combo is not filled, so the group stays whatever the session
        ' already holds.
        If WizardMode = WizardMode.WizardModify OrElse ViewAllFeatures = True Then
            PopulateGroupQualifierCombo()
        End If
        ' DEAL coupons lock group switching and hide change settings in every mode.
        If Coupon.CouponType = Coupon.CouponTypes.DEAL Then
            lblQualifierGroup.Enabled = False
            cmbQualifierGroup.Enabled = False
            cmdChangeSettings.Visible = False
        Else
            lblQualifierGroup.Enabled = (WizardMode = WizardMode.WizardModify OrElse ViewAllFeatures = True)
            cmbQualifierGroup.Enabled = (WizardMode = WizardMode.WizardModify OrElse ViewAllFeatures = True)
            cmdChangeSettings.Visible = (WizardMode = WizardMode.WizardModify OrElse ViewAllFeatures = True)
        End If
        ckShowSelectedButtons.Visible = (WizardMode = WizardMode.WizardModify OrElse ViewAllFeatures = True)
        LoadData()
        ApplyFilter()
        SetNextPage()
        PageLoading = False
    End Sub

    ''' <summary>
    ''' Modify and view-all modes let the user switch groups, so every group is saved; with 3
    ''' qualifiers that is SaveQualifierGroup(0, 2). Otherwise only the current group is written.
    ''' </summary>
    Private Sub CouponSelectModifier_WizardPageLeave(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageLeave
        If ButtonsModified Then
            If ViewAllFeatures OrElse WizardMode = WizardMode.WizardModify Then
                SaveQualifierGroup(0, Coupon.Qualifiers.Count - 1)
            Else
                SaveQualifierGroup(QualifierGroup, QualifierGroup)
            End If
        End If
        ButtonsModified = False
    End Sub

    Private Sub txtSearchWords_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtSearchWords.TextChanged
        ApplyFilter()
    End Sub

    Private Sub ckShowSelectedButtons_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckShowSelectedButtons.CheckedChanged
        ApplyFilter()
    End Sub

    ''' <summary>
    ''' SelectedIndex is -1 while the combo is unbound or rebound; skipping it keeps the stored
    ''' group unchanged.
    ''' </summary>
    Private Sub cmbQualifierGroup_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbQualifierGroup.SelectedIndexChanged
        If Not cmbQualifierGroup.SelectedIndex = -1 Then
            QualifierGroup = cmbQualifierGroup.SelectedIndex
            ApplyFilter()
        End If
    End Sub

    ''' <summary>
    ''' Saves before navigating and clears the flag, so the leave handler that follows does not save
    ''' a second time.
    ''' </summary>
    Private Sub cmdChangeSettings_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdChangeSettings.Click
        If ViewAllFeatures OrElse WizardMode = WizardMode.WizardModify Then
            SaveQualifierGroup(0, Coupon.Qualifiers.Count - 1)
        Else
            SaveQualifierGroup(QualifierGroup, QualifierGroup)
        End If
        ButtonsModified = False
        Frame.Go(GetType(CouponSelectMinorCategories))
    End Sub

    ''' <summary>
    ''' Only the Checked column marks the page dirty, and only after loading has finished.
    ''' </summary>
    Private Sub dgvButtons_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvButtons.CellValueChanged
        If Not PageLoading Then
            If e.ColumnIndex = dgvButtons.Columns.Item("Checked").Index Then
                ButtonsModified = True
            End If
        End If
    End Sub
#End Region

#Region " Methods "
    ''' <summary>
    ''' One row per master button and tiered button of every master screen, repeated for each
    ''' qualifier. For example, 2 qualifiers and one screen with 3 master and 2 tiered buttons give
    ''' 10 rows, 5 per group. Checked shows whether that qualifier already holds the button ID.
    ''' </summary>
    Private Sub LoadData()
        Dim dt As New DataTable

        ' The previous view is disposed before the new table is bound, because each page entry
        ' rebuilds the table.
        If dgvButtons.DataSource IsNot Nothing Then
            CType(dgvButtons.DataSource, DataView).Dispose()
            dgvButtons.DataSource = Nothing
        End If

        With dt.Columns
            .Add("ScreenTierName")          '  0
            .Add("ScreenName")              '  1
            .Add("ScreenButtonId", GetType(Guid))           '  2
            .Add("ScreenButtonName")        '  3 
            .Add("ScreenButtonDescription") '  4
            .Add("Checked", GetType(Boolean))               '  5
            .Add("QualifierGroup", GetType(Integer))        '  6
        End With
        Dim i, intCheckedGroup As Integer
        For i = 0 To Coupon.Qualifiers.Count - 1
            intCheckedGroup = i
            For Each s As Screen In Concept.Screens(Screen.ScreenTypes.Master)
                For Each button As ScreenButton In s.MasterScreenButtons
                    With dt.Rows
                        .Add("Master", s.Name, button.ID, button.Name, button.Button.Description _
                            , Coupon.Qualifiers.Item(i).Buttons.Contains(button.ID), intCheckedGroup)
                    End With
                Next
                For Each button As ScreenButton In s.TieredScreenButtons
                    With dt.Rows
                        ' Tiered rows show the tier name, looked up by the button's ScreenTierID,
                        ' where master rows show the literal "Master".
                        .Add(s.ScreenTierGroup.ScreenTiers.Item(button.ScreenTierID).Name, s.Name, button.ID, button.Name, button.Button.Description _
                            , Coupon.Qualifiers.Item(i).Buttons.Contains(button.ID), intCheckedGroup)
                    End With
                Next
            Next
        Next

        ' At first only the current group's rows are shown; ApplyFilter later replaces this
        ' filter.
        dgvButtons.DataSource = New DataView(dt, String.Format("QualifierGroup = '{0}' ", QualifierGroup), String.Empty, DataViewRowState.CurrentRows)
        With dgvButtons
            .Columns.Item("ScreenTierName").HeaderText = "Screen Tier"
            .Columns.Item("ScreenName").HeaderText = "Screen"
            .Columns.Item("ScreenButtonName").HeaderText = "Button"
            .Columns.Item("ScreenButtonDescription").HeaderText = "Description"
            .Columns.Item("Checked").HeaderText = "Select"
            ' ScreenTierName is not made read-only here, so the only columns left editable are
            ' Checked and ScreenTierName.
            .Columns.Item("ScreenName").ReadOnly = True
            .Columns.Item("ScreenButtonId").ReadOnly = True
            .Columns.Item("ScreenButtonName").ReadOnly = True
            .Columns.Item("ScreenButtonDescription").ReadOnly = True
            .Columns.Item("QualifierGroup").ReadOnly = True
            .Columns.Item("ScreenButtonId").Visible = False
            .Columns.Item("QualifierGroup").Visible = False
        End With
    End Sub

    ''' <summary>
    ''' Rows are labelled "Group Qualifier 1" to "Group Qualifier n" and carry the values 0 to n-1.
    ''' The combo is only shown and bound when the coupon has at least one qualifier.
    ''' </summary>
    Private Sub PopulateGroupQualifierCombo()
        If cmbQualifierGroup.DataSource IsNot Nothing Then
            CType(cmbQualifierGroup.DataSource, DataTable).Dispose()
            cmbQualifierGroup.DataSource = Nothing
        End If

        Dim dt As New DataTable
        Dim i As Integer
        With dt
            .Columns.Add("QualifierName")
            .Columns.Add("QualifierNumber", GetType(Integer))
            For i = 0 To Coupon.Qualifiers.Count - 1
                .Rows.Add(New Object() {"Group Qualifier " & (i + 1).ToString, i})
            Next
        End With
        If Coupon.Qualifiers.Count > 0 Then
            ' Selecting the stored group raises SelectedIndexChanged, which writes it back to
            ' QualifierGroup and filters the grid.
            Dim intStoredGroup As Integer = CType(Frame.WizardSession("QualifierGroup"), Integer)
            With cmbQualifierGroup
                .Visible = True
                .DataSource = dt
                .DisplayMember = "QualifierName"
                .ValueMember = "QualifierNumber"
                .SelectedIndex = intStoredGroup
            End With
        End If
    End Sub

    ''' <summary>
    ''' Each group in the inclusive range is rebuilt from scratch: its buttons are cleared, then
    ''' every checked row is matched to a screen by name and to a master or tiered button by ID. The
    ''' Contains check stops duplicate adds. Groups outside the range keep their current buttons.
    ''' </summary>
    Private Sub SaveQualifierGroup(ByVal intStartGroup As Integer, ByVal intEndGroup As Integer)
        Dim i As Integer
        Dim dv As DataRowView
        For i = intStartGroup To intEndGroup
            Coupon.Qualifiers.Item(i).Buttons.Clear(True)
            ' This replaces the search filter, so checked rows hidden by the search text are still
            ' saved.
            CType(dgvButtons.DataSource, DataView).RowFilter = String.Format("Checked = 'True' AND QualifierGroup = {0}", i)
            For Each dv In CType(dgvButtons.DataSource, DataView)
                For Each s As Screen In Concept.Screens(Screen.ScreenTypes.Master)
                    If s.Name = CStr(dv.Item("ScreenName")) Then
                        For Each button As ScreenButton In s.MasterScreenButtons
                            If button.ID = CType(dv.Item("ScreenButtonId"), Guid) Then
                                If Not (Coupon.Qualifiers.Item(i).Buttons.Contains(button)) Then
                                    Coupon.Qualifiers.Item(i).Buttons.Add(button)
                                End If
                            End If
                        Next
                        For Each button As ScreenButton In s.TieredScreenButtons
                            If button.ID = CType(dv.Item("ScreenButtonId"), Guid) Then
                                If Not (Coupon.Qualifiers.Item(i).Buttons.Contains(button)) Then
                                    Coupon.Qualifiers.Item(i).Buttons.Add(button)
                                End If
                            End If
                        Next
                    End If
                Next
            Next
        Next
    End Sub

    ''' <summary>
    ''' The group clause is appended to the caller's expression. If the expression is invalid, the
    ''' exception is swallowed and the grid keeps its previous filter.
    ''' </summary>
    Private Sub ApplyFilter(ByVal NewFilter As String)
        If dgvButtons.DataSource IsNot Nothing Then
            Try
                CType(dgvButtons.DataSource, DataView).RowFilter = NewFilter & String.Format(" AND QualifierGroup = {0} ", QualifierGroup)
            Catch ex As Exception
                ' ignore - probably this is a dirty char
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Searches the four text columns for the typed text after it passes through GetSQLSafeString.
    ''' For "Pay" in group 1 with selected-only checked, the filter reads "(... LIKE '%Pay%' ...)
    ''' AND QualifierGroup = '1' And Checked = 'True'", and the overload then appends " AND
    ''' QualifierGroup = 1".
    ''' </summary>
    Private Sub ApplyFilter()

        With New System.Text.StringBuilder
            .Append(String.Format("(ScreenTierName LIKE '%{0}%' OR ScreenName LIKE '%{0}%' OR ScreenButtonName LIKE '%{0}%' OR ScreenButtonDescription LIKE '%{0}%') ", StringUtilities.GetSQLSafeString(txtSearchWords.Text)))
            .Append(String.Format(" AND QualifierGroup = '{0}' ", QualifierGroup))
            If ckShowSelectedButtons.Checked Then
                .Append(" And Checked = 'True' ")
            End If
            ApplyFilter(.ToString)
        End With
    End Sub

    ''' <summary>
    ''' View-all goes straight to the project page. Otherwise the session's LastPage value chooses
    ''' between the alternate and the regular group qualifier page.
    ''' </summary>
    Private Sub SetNextPage()
        If ViewAllFeatures Then
            NextPage = GetType(CouponSelectProject)
        Else
            If Frame.GetSession(Of String)("LastPage") = "RegularGroupQualifier" Then
                NextPage = GetType(CouponSelectAlternateGroupQualifier)
            Else
                NextPage = GetType(CouponSelectGroupQualifier)
            End If
        End If
        
    End Sub

    ''' <summary>
    ''' In add mode the title shows the group number counted from one, so group 0 reads "Group
    ''' Qualifier 1".
    ''' </summary>
    Private Sub SetPropertiesFromResources()
        If WizardMode = WizardMode.WizardModify Then
            Title = "Add buttons that qualify for this coupon"
            HeaderTitle = String.Format(Generic.Text.WizardHeader_Managing, Coupon.Name)
        Else
            Title = String.Format("Add buttons that qualify for this coupon - Group Qualifier {0}", QualifierGroup + 1)
            HeaderTitle = String.Format(Generic.Text.WizardHeader_Adding, Coupon.Name)
        End If

        cmdChangeSettings.Image = Resources.Coupon.Images.Coupon_Blue_Right_48x48
    End Sub


#End Region

End Class
