Imports System.Windows.Forms
Imports TorreTo.Data
Imports Customer = CyvoFen.MELVAVEL.DataObjects.Customer
Imports Concept = CyvoFen.MELVAVEL.DataObjects.Concept
Imports Coupon = CyvoFen.MELVAVEL.DataObjects.Coupon
Imports MajorCategory = CyvoFen.MELVAVEL.DataObjects.MajorCategory
Imports MinorCategory = CyvoFen.MELVAVEL.DataObjects.MinorCategory
Imports CouponQualifierType = CyvoFen.MELVAVEL.DataObjects.CouponQualifierType
Imports CashierLanguages = CyvoFen.MELVAVEL.DataObjects.Language

<System.ComponentModel.ToolboxItem(False)> _
Public Class CouponSelectMinorCategories


#Region "Properties"

  ''' <summary>Gets the Concept being worked with.</summary>
  ''' <remarks>This property will read from the wizard session and store any changes
  ''' instantly back to the session.</remarks>
  Private ReadOnly Property Concept() As Concept
    Get
      Return Frame.GetSession(Of Concept)("ConceptRef")
    End Get
  End Property

  ''' <summary>Gets the <see cref="Coupon"/> being worked with.</summary>
  ''' <remarks>This property will read from the wizard session and store any changes
  ''' instantly back to the session.</remarks>
  Private ReadOnly Property Coupon() As Coupon
    Get
      Return Frame.GetSession(Of Coupon)("CouponRef")
    End Get
  End Property

  ''' <summary>
  ''' This is the 0-based index into Coupon.Qualifiers and the suffix of the session dictionary key.
  ''' </summary>
  Private Property QualifierGroup() As Integer
    Get
      Return Frame.GetSession(Of Integer)("QualifierGroup")
    End Get
    Set(ByVal value As Integer)
      Frame.WizardSession("QualifierGroup") = value
    End Set
  End Property

  Private Property MinorCategoriesModified() As Boolean
    Get
      Return Frame.GetSession(Of Boolean)("MinorCategoriesModified")
    End Get
    Set(ByVal value As Boolean)
      Frame.WizardSession("MinorCategoriesModified") = value
    End Set
  End Property

  ''' <summary>
  ''' In all coupon wizard pages this returns the context the wizard has been launched in.
  ''' </summary>
  Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
    Get
      Return Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
    End Get
  End Property

#End Region

#Region "Wizard Page Event Sinks"

  Private Sub CouponSelectMinorCategories_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
    'make the page fill the entire form
    Me.Dock = DockStyle.Fill
  End Sub

  Private Sub CouponSelectMinorCategories_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
    ' The flag is reset on each entry, so leaving saves only edits made during this visit.
    MinorCategoriesModified = False
    SetPropertiesFromResources()
    'Create a dictionary of all the minor categories where the 
    'key is the majorcategoryID("."Minor name) and the value a list of minor categories
    'Minor Categories are duplicates of one major categoryID to the next so this allows
    'the user to pick our minor categories in each group qualifier without picking 
    'up the MinorcategoryID to use.
    'This also eliminates and confusion with the user.
    'When a user change they're qualifiers groups the info from the neew group qualifier
    'Is loaded from the dictionaries and applied to the grid.
    CreateDictionaries()
    'populate the major category combo and select the first item
    cmbMajorCategory.Items.Clear()
    cmbMajorCategory.Items.AddRange(Concept.MajorCategories.ToArray)
    ' Setting the index raises SelectedIndexChanged, which fills the grid from the dictionaries.
    ' CreateDictionaries must therefore run first. An empty MajorCategories list makes this
    ' assignment throw.
    cmbMajorCategory.SelectedIndex = 0
    'As soon as you enter the wizard coupon page, the coupon is checked to see what type of coupon it is Standard or Group Qualifier
    'Depending upon what type of coupon this is, certain fields will be grayed out or will not be visible. the Combo box that holds the group qualifiers,
    'or the button that contains the words, switch to selecting by screen should or should not be visible based upon the type of coupon 
    If (WizardMode = WizardUtilities.WizardMode.WizardModify) OrElse (Frame.GetSession(Of Boolean)("ViewAllFeatures")) Then
      'We populate it again if we're in modification mode, just in case properties have changed
      'between edits
      lblQualifierGroup.Visible = True
      ' This runs after the major combo has a selection, because selecting a group refills the
      ' grid from cmbMajorCategory.SelectedItem.
      PopulateGroupQualifierCombo()
      cmdChangeSettings.Visible = True
    Else
      ' With the combo hidden, the grid keeps showing whichever group index the session already
      ' holds.
      lblQualifierGroup.Visible = False
      cmbQualifierGroup.Visible = False
      cmdChangeSettings.Visible = False
    End If
    cmbMajorCategory.Focus()
    ' The next page depends only on session values, so it is chosen on every entry.
    SetNextPage()
  End Sub

  Private Sub CouponSelectMinorCategory_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
    ' Without edits the coupon's qualifiers are left untouched.
    If MinorCategoriesModified Then
      SaveGroupQualifiers()
    End If
    MinorCategoriesModified = False
  End Sub

#End Region

#Region "Control Event Sinks"

  Private Sub cmbMajorCategory_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbMajorCategory.SelectedIndexChanged
    ' Clearing the items raises this event with no selection. That case must not rebuild the grid.
    If cmbMajorCategory.SelectedIndex > -1 AndAlso cmbMajorCategory.SelectedItem IsNot Nothing Then 'Because resetting the items
      'below to null or 'clear' will trigger the 'selectedindexchanged event of the comboxbox
      Dim sbdKey As String = String.Empty
      'Now, add all the minor categories to the list for that major category.
      'Also, we must get the qualifier, by which we determine the context of the 
      'grid as well.
      'already exists in the specific dictionary, we add an
      'item to the datagridview with the 'Active' checkbox ticked.
      dgvMinorCategories.Rows.Clear()
      For Each minor As MinorCategory In CType(cmbMajorCategory.SelectedItem, MajorCategory).MinorCategories
        ' The key joins the major ID and the minor name, for example major 12 and minor "Soda"
        ' give "12.Soda". The same minor name under another major gives a different key.
        sbdKey = minor.MajorCategoryID.ToString & "." & minor.Name
        If Frame.GetSession(Of Dictionary(Of String, MinorCategory))("MinorCategory.Dictionary" & QualifierGroup.ToString).ContainsKey(sbdKey) Then
          dgvMinorCategories.Rows.Add(New Object() {minor.Name, True})
        Else
          dgvMinorCategories.Rows.Add(New Object() {minor.Name, False})
        End If
      Next
      dgvMinorCategories.Refresh()
    End If
  End Sub

  Private Sub cmbQualifierGroup_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbQualifierGroup.SelectedIndexChanged
    ' Prevent from being called when value is set to null
    If cmbQualifierGroup.SelectedIndex <> -1 AndAlso cmbQualifierGroup.SelectedValue IsNot Nothing Then 'Because resetting the items
      'below to null or 'clear' will trigger the 'selectedindexchanged event of the comboxbox
      Dim sbdKey As Object = String.Empty
      'Now, add all the minor categories to the list for that major category.
      'Also, we must get the qualifier, by which we determine the context of the 
      'grid as well.

      QualifierGroup = CInt(cmbQualifierGroup.SelectedValue)
      ' QualifierGroup is stored before the grid is rebuilt, so later ticks go into the newly
      ' chosen group's dictionary.
      dgvMinorCategories.Rows.Clear()
      For Each minor As MinorCategory In CType(cmbMajorCategory.SelectedItem, MajorCategory).MinorCategories
        sbdKey = minor.MajorCategoryID.ToString & "." & minor.Name
        'already exists in the specific dictionary, we add an
        'item to the datagridview with the 'Active' checkbox ticked.
        If Frame.GetSession(Of Dictionary(Of String, MinorCategory))("MinorCategory.Dictionary" & cmbQualifierGroup.SelectedValue.ToString).ContainsKey(CStr(sbdKey)) Then
          dgvMinorCategories.Rows.Add(New Object() {minor.Name, True})
        Else
          dgvMinorCategories.Rows.Add(New Object() {minor.Name, False})
        End If
      Next
      dgvMinorCategories.Refresh()
    End If
  End Sub

  Private Sub dgvMinorCategories_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvMinorCategories.CellValueChanged
    ' This skips the header row (-1), the Name column, and any call made while no session exists.
    If e.RowIndex <> -1 AndAlso e.ColumnIndex = dgvMinorCategories.Columns("clmnActive").Index AndAlso _
        Frame.WizardSession IsNot Nothing Then
      ' This matches the key form used in CreateDictionaries only while each minor's
      ' MajorCategoryID equals the selected major's ID.
      Dim sbdKey As String = CType(cmbMajorCategory.SelectedItem, MajorCategory).ID.ToString & "." & dgvMinorCategories.Rows(e.RowIndex).Cells("clmnMinorName").Value.ToString
      If dgvMinorCategories.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = True Then
        'do the lookup in the minor category list instead of the dictionary so we can handle the case where there
        'are currently no coupon qualifiers for the group qualifier and thus no dictionary.
        'Also, check the dictionary to make sure the item hasn't already been added.
        If Not Frame.GetSession(Of Dictionary(Of String, MinorCategory))("MinorCategory.Dictionary" & QualifierGroup.ToString()).ContainsKey(sbdKey) Then
          ' The added object comes from Concept, looked up by major name and then minor name, not
          ' from the coupon. Both names must resolve in Concept.
          Frame.GetSession(Of Dictionary(Of String, MinorCategory))("MinorCategory.Dictionary" & QualifierGroup.ToString()).Add(sbdKey, Concept.MajorCategories(CType(cmbMajorCategory.SelectedItem, MajorCategory).Name).MinorCategories(dgvMinorCategories.Rows(e.RowIndex).Cells("clmnMinorName").Value.ToString))
        End If
        ' This is set even when the key was already present.
        MinorCategoriesModified = True
      Else
        If Frame.GetSession(Of Dictionary(Of String, MinorCategory))("MinorCategory.Dictionary" & QualifierGroup.ToString).ContainsKey(sbdKey) Then
          Frame.GetSession(Of Dictionary(Of String, MinorCategory))("MinorCategory.Dictionary" & QualifierGroup.ToString()).Remove(sbdKey)
          ' Unticking a minor that was never stored does not count as a change.
          MinorCategoriesModified = True
        End If
      End If
    End If
  End Sub

  Private Sub cmdChangeSettings_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdChangeSettings.Click
    ' This saves whether or not anything changed. SaveGroupQualifiers clears
    ' MinorCategoriesModified, so the leave handler does not save a second time if it runs.
    SaveGroupQualifiers()
    Frame.Go(GetType(CouponSelectModifier))
  End Sub

#End Region

#Region "Private Methods"

  '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
  ' Method:   CreateDictionaries
  '
  ' Summary:  Creates a minor category dictionary in the session for each
  '           group qualifier of the coupon
  '
  ' Args:     none
  '
  ' Returns:  none
  ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
  Private Sub CreateDictionaries()
    Dim sbdKey As String = String.Empty  'concatenation of the MajorCategoryID and Minor Name
    'Creates a new minor category dictionary in a session for each 'Qualifier' that exists.
    'Create the dictionary objects for each group qualifier we're about to put things in.
    For intCtr As Integer = 0 To Coupon.Qualifiers.Count - 1
      ' One dictionary per qualifier, stored under "MinorCategory.Dictionary" plus the qualifier's
      ' 0-based index, so dictionary N always pairs with Coupon.Qualifiers(N) and with combo value
      ' N.
      Frame.WizardSession("MinorCategory.Dictionary" & intCtr.ToString) = New Dictionary(Of String, MinorCategory)
      'For each minor category in the group qualifier  
      For Each minor As MinorCategory In Coupon.Qualifiers(intCtr).MinorCategories
        'add the item to the dictionary
        sbdKey = minor.MajorCategoryID.ToString & "." & minor.Name
        ' Dictionary.Add throws if one qualifier holds two minors with the same major ID and name.
        Frame.GetSession(Of Dictionary(Of String, MinorCategory))("MinorCategory.Dictionary" & intCtr.ToString).Add(sbdKey, minor)
      Next
    Next
  End Sub

  '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
  ' Method:  PopulateGroupQualifierCombo()
  '
  ' Summary:  Fills the qualifier group combo with one entry per group qualifier
  '
  ' Args:     none
  '
  ' Returns:  none                        
  ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
  Private Sub PopulateGroupQualifierCombo()
    'Fill the qualifier group combo with a set of datatables to prevent our datatable
    'from being re-populated whenever the pesky session is updated.
    If cmbQualifierGroup.DataSource IsNot Nothing Then
      ' The previous table is released and unbound before a fresh one is built on each entry.
      Dim table As DataTable = CType(cmbQualifierGroup.DataSource, DataTable)
      table.Dispose()
      cmbQualifierGroup.DataSource = Nothing
    End If
    Dim dt As New DataTable
    dt.Columns.Add("QualifierName", GetType(String))
    dt.Columns.Add("QualifierNumber", GetType(Integer))
    'populate the group qualifier combo
    For index As Integer = 0 To Coupon.Qualifiers.Count - 1
      ' The label is 1-based and the value is 0-based. Index 0 shows "Group Qualifier 1" with
      ' value 0, matching the dictionary suffix.
      dt.Rows.Add(New Object() {"Group Qualifier " & (index + 1).ToString, index})
    Next
    'Now fill the combo
    ' Binding the data source selects row 0 and stores it, so the stored group is read first.
    Dim storedGroup As Integer = CInt(Frame.WizardSession("QualifierGroup"))
    With cmbQualifierGroup
      .Visible = True
      ' The members are set before DataSource so the rows show names and return numbers from the
      ' start.
      .DisplayMember = "QualifierName"
      .ValueMember = "QualifierNumber"
      .DataSource = dt
      ' The row position equals the stored group index, since row N holds QualifierNumber N. An
      ' index beyond the qualifier count throws.
      .SelectedIndex = storedGroup
    End With

  End Sub

  '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
  ' Method:  SaveGroupQualifiers
  '
  ' Summary:  Stores the minor categories selected for each group qualifier
  '           back to the coupon
  '
  ' Args:     none
  '
  ' Returns:  none                        
  ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
  Private Sub SaveGroupQualifiers()

      ' Every qualifier is rewritten from its own dictionary, not only the one shown, so ticks
      ' made under several groups in one visit are all kept.
      For intQualGroup As Integer = 0 To Coupon.Qualifiers.Count - 1
        'clear all coupon qualifiers prior to adding batches of 
        'major/minor categories from the sessions used to 'hold 
        'our user selections
      CType(Coupon.Qualifiers(intQualGroup).MajorCategories, DataObjectList(Of MajorCategory)).Clear(True)
      ' Only minor categories are written back. Any major categories on a qualifier are cleared
      ' and not re-added.
      CType(Coupon.Qualifiers(intQualGroup).MinorCategories, DataObjectList(Of MinorCategory)).Clear(True)
        'Only add categories to the coupon objects.
        For Each minor As MinorCategory In Frame.GetSession(Of Dictionary(Of String, MinorCategory))("MinorCategory.Dictionary" & intQualGroup.ToString).Values
        CType(Coupon.Qualifiers(intQualGroup).MinorCategories, DataObjectList(Of MinorCategory)).Add(minor)
        Next
      Next
      MinorCategoriesModified = False
  End Sub

#End Region

#Region "Helper Methods"

  ''' <summary>  Sets the next page based on the state of session statuses </summary>
  Private Sub SetNextPage()
    With Me.Coupon
      If Frame.GetSession(Of Boolean)("ViewAllFeatures") Then
        If Frame.WizardSession("ManageQualifiersOnly") = False Then
          NextPage = GetType(CouponSelectProject)
        Else
          NextPage = GetType(CouponSaveExit)
        End If
      'If someone loads a coupon from the managed list that has a group qualifier, then cancels
      'the wizard, Frame.WizardSession("ManageQualifiersOnly") gets set to TRUE. But managed coupons should always be edited
      'in the context of the combo box displayed.
      Else
        ' "LastPage" is read from the session, so another page must have set it for the alternate
        ' route.
        If Frame.GetSession(Of String)("LastPage") = "RegularGroupQualifier" Then
          NextPage = GetType(CouponSelectAlternateGroupQualifier)
        Else
          NextPage = GetType(CouponSelectGroupQualifier)
        End If
      End If
    End With
  End Sub

  ''' <summary>Set UI properties and text</summary>
  Private Sub SetPropertiesFromResources()
    Title = "Add coupon qualifiers by minor category"
    If WizardMode = WizardUtilities.WizardMode.WizardModify Then
      HeaderTitle = String.Format("Managing '{0}'", Me.Coupon.Name)
    Else
      HeaderTitle = String.Format("Adding '{0}'", Me.Coupon.Name)
    End If
    cmdChangeSettings.Image = Resources.Coupon.Images.Coupon_Blue_Right_48x48
  End Sub
#End Region

End Class
