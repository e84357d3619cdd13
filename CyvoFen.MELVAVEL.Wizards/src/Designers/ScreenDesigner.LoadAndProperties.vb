' Sets up the screen designer form for a given Screen and Concept, asks about unsaved changes on
' close, and maps button colours to positions in a colour combo. Load fills the tier list, the
' screen details, the colour and prep dropdowns and the ribbon while LoadingControls is True. It
' then clears PendingChanges, so the close prompt appears only for changes made afterwards.
' ConceptColors is built once from Concept.Colors and then cached, and combo positions index into
' it. Choosing a tier in the ribbon combo sets screenLayout.ScreenTier and reloads the layout.
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Data
Imports TorreTo.Shell.Common
Imports CyvoFen.MELVAVEL.Wizards.POSiScreenDesigner
Imports TorreTo.Shell

Namespace Designers
Partial Public Class ScreenDesigner
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

#Region "Private Properties"

#End Region

#Region "Implementation"

    ''' <summary>
    ''' Both Screen and Concept must be set before the form loads. Concept is read here without a
    ''' check, so it must not be Nothing.
    ''' </summary>
    Private Sub ScreenDesigner_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        _logger.InfoFormat("Designing screen {0}", Screen.Name)

        Change2007ColorTable(Me)

        Try
            ' Any exception while reading the parent form's icon, such as a failed cast, hides the
            ' icon instead of stopping the load.
            Me.Icon = CType(Functions.ParentForm, DevComponents.DotNetBar.Office2007Form).Icon
            Me.ShowIcon = True
        Catch ex As Exception
            Me.ShowIcon = False
        End Try
        If Not Screen Is Nothing Then

            ' While this is True, ControlBackColorChanged does not mark the screen as changed, so
            ' the form's own setup is not counted as an edit.
            LoadingControls = True

            'Setup all available screen tiers
            LoadScreenTiers()

            'Load  Screens
            LoadScreen()

            'Load Master Button List Dropdowns
            LoadButtonColorDropdown()

            'Load Prep Category/Prep Sequence Combo Boxes
            If Concept.PrepCategories.Count > 0 Then LoadPrepCategories()
            ' The prep combos are filled only when the concept has entries; otherwise they keep
            ' whatever they held before.
            If Concept.PrepSequences.Count > 0 Then LoadPrepSequence()

            'Setup the Ribbon Control
            SetupRibbon()

            LoadingControls = False

            ' This runs after every loader, so anything they flagged is discarded.
            PendingChanges = False

            ' Locking runs last, after the ribbon setup, so any enabling done during setup is
            ' overridden.
            If Concept.DisableButtonEditingFromScreenDesigner Then
                DisableEditing()
            End If
        Else
            Throw New InvalidOperationException("You must set the Screen Property Before Displaying This Designer")

        End If
    End Sub 'ScreenDesigner_Load

    Private Sub ScreenDesigner_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The flag values combine bitwise: AbortRetryIgnore (2) Or OkCancel (1) gives YesNoCancel
        ' (3), and Question (32) Or Critical (16) gives Exclamation (48). The user therefore sees
        ' Yes, No and Cancel.
        If e.CloseReason = CloseReason.UserClosing AndAlso PendingChanges Then
            Select Case MsgBox("Do you want to save the changes to " & Screen.Name & "?", MsgBoxStyle.Question Or MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical, "Screen Designer")
                Case MsgBoxResult.Cancel
                    e.Cancel = True
                Case MsgBoxResult.No
                    'Continue with Close
                Case MsgBoxResult.Yes
                    ' The save handler receives the closing event args, and e.Cancel is left
                    ' unchanged here, so the form still closes after saving.
                    cmdStartMenuSaveCurrentScreen_Click(sender, e)
                ' Any other result keeps the form open, just like Cancel.
                Case Else
                    e.Cancel = True

            End Select
        End If

    End Sub

    ''' <summary>
    ''' The handlers are attached before the controls are disabled, so any later code that enables
    ''' one of these controls is immediately undone.
    ''' </summary>
    Private Sub DisableEditing()
        'Buttons must not be editable in the concept button editor mode 
        AddHandler txtButtonName.EnabledChanged, AddressOf DisableControl
        AddHandler cmbPosiColor.EnabledChanged, AddressOf DisableControl
        AddHandler rbPrepCategorySequence.EnabledChanged, AddressOf DisableControl
        AddHandler rbPrintOptions.EnabledChanged, AddressOf DisableControl
        AddHandler rbGratuity.EnabledChanged, AddressOf DisableControl
        AddHandler rbCustomerCoverCounts.EnabledChanged, AddressOf DisableControl
        AddHandler rbMiscOptions.EnabledChanged, AddressOf DisableControl
        AddHandler rbTaxOptions.EnabledChanged, AddressOf DisableControl
        AddHandler rbCouponDiscountOption.EnabledChanged, AddressOf DisableControl
        AddHandler rbCouponAllowance.EnabledChanged, AddressOf DisableControl
        AddHandler rbCouponAccess.EnabledChanged, AddressOf DisableControl
        AddHandler rbCouponReporting.EnabledChanged, AddressOf DisableControl
        AddHandler rbCouponCellType12Option.EnabledChanged, AddressOf DisableControl

        txtButtonName.Enabled = False
        cmbPosiColor.Enabled = False
        rbPrepCategorySequence.Enabled = False
        rbPrintOptions.Enabled = False
        rbGratuity.Enabled = False
        rbCustomerCoverCounts.Enabled = False
        rbMiscOptions.Enabled = False
        rbTaxOptions.Enabled = False
        rbCouponDiscountOption.Enabled = False
        rbCouponAllowance.Enabled = False
        rbCouponAccess.Enabled = False
        rbCouponReporting.Enabled = False
        rbCouponCellType12Option.Enabled = False
    End Sub

    Private Sub DisableControl(ByVal sender As Object, ByVal e As EventArgs)
        ' This is a late-bound call on Object, so it works for any sender with an Enabled
        ' property. Setting False raises EnabledChanged again, but the value is already False and
        ' nothing changes, so there is no loop.
        sender.Enabled = False
    End Sub

#End Region

#Region "Public Properties"

    ''' <summary>
    ''' ConceptColors caches its list on first read, so assigning a different Concept afterwards
    ''' does not rebuild the colours.
    ''' </summary>
    <System.ComponentModel.Browsable(False), ComponentModel.Description("Gets or Sets the concept reference"), ComponentModel.Category("Default")>
    Public Property Concept() As Concept
        Get
            Return m_Concept
        End Get
        Set(ByVal value As Concept)
            m_Concept = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the current screen
    ''' </summary>
    <ComponentModel.Browsable(False), ComponentModel.Description("Gets or Sets the Current Screen Object"), ComponentModel.Category("Default")>
    Public Property Screen() As Cyvofen.MELVAVEL.DataObjects.Screen
        Get
            Return m_Screen
        End Get
        Set(ByVal value As Cyvofen.MELVAVEL.DataObjects.Screen)
            m_Screen = value

            ' Assigning Nothing stores it here but leaves screenLayout showing the previous
            ' screen.
            If Not m_Screen Is Nothing Then
                screenLayout.Screen = m_Screen
            End If
        End Set
    End Property

    ''' <summary>
    ''' RefreshButtonColor reads through this property without a check, so it must be set before
    ''' that method runs.
    ''' </summary>
    Public Property POSiButton As POSiButtonDesigner
        Get
            Return m_POSiButton
        End Get
        Set(ByVal value As POSiButtonDesigner)
            m_POSiButton = value
        End Set
    End Property

    ''' <summary>
    ''' Set by ControlBackColorChanged, cleared at the end of Load, and read by FormClosing to
    ''' decide whether to prompt.
    ''' </summary>
    Private Property PendingChanges As Boolean
        Get
            Return m_PendingChanges
        End Get
        Set(ByVal value As Boolean)
            m_PendingChanges = value
        End Set
    End Property

    Private Property LoadingControls As Boolean
        Get
            Return m_LoadingControls
        End Get
        Set(ByVal value As Boolean)
            m_LoadingControls = value
        End Set
    End Property

    <System.ComponentModel.Browsable(False), ComponentModel.Category("Default"), ComponentModel.Description("Gets the concept colors")>
    Public ReadOnly Property ConceptColors() As Color()
        Get
            If m_ConceptColors Is Nothing Then
                'Create Concept Colors
                m_ConceptColors = GetConceptColors()
            End If

            ' ToArray returns a new array on every read, so callers cannot change the cached list.
            Return m_ConceptColors.ToArray
        End Get
    End Property

#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Adds concept colors to the list
    ''' </summary>
    Private Function GetConceptColors() As List(Of Color)
        'Create Concept Colors
        Dim lstConceptColors As New List(Of Color)

        ' Index 0 is always the default colour. Concept colours follow in ConceptColorNumber order,
        ' so a combo index is a position in this list. For example, local colours 2→POS 5 and
        ' 1→POS 3 give [default, POS 3, POS 5].
        lstConceptColors.Add(POSiButtonColors.ToArray(0)) 'The Default Color
        ' Each POSColorNumber is used directly as an index into POSiButtonColors, so it must lie
        ' within that array.
        For Each c As ColorMap In Concept.Colors.ToArray().OrderBy(Function(col) col.ConceptColorNumber)
            lstConceptColors.Add(POSiButtonColors.ToArray(c.POSColorNumber))
        Next
        Return lstConceptColors
    End Function

    Private Sub ControlBackColorChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The flag is raised only while the combo index is changed from code, and lowered
        ' afterwards.
        m_ControlUpdating = True

        ' LastIndexOf picks the highest matching position. For example, if two local colours both
        ' map to POS 3, the list is [default, POS 3, POS 3] and index 2 is chosen. A colour not in
        ' the list gives -1.
        cmbPosiColor.SelectedIndex = Array.LastIndexOf(ConceptColors.ToArray, CType(sender, Control).BackColor)

        If Not LoadingControls Then PendingChanges = True

        m_ControlUpdating = False
    End Sub

    Private Sub RefreshButtonColor()
        '
        ' See if we are default color
        ' only form ajustment
        '
        If POSiButton.Button.ID <> Guid.Empty Then
            ' DefaultColor is used directly as a combo position, so 0 means the default colour in
            ' ConceptColors order.
            cmbPosiColor.Tag = "no"
            cmbPosiColor.SelectedIndex = POSiButton.Button.ButtonProperties.DefaultColor
        Else
            cmbPosiColor.Tag = "no"
            cmbPosiColor.SelectedIndex = POSiButton.Button.ButtonProperties.DefaultColor
        End If
    End Sub

    Private Sub LoadScreen()
        'Set the Screen Information
        If Screen.Disabled Or Screen.ScreenTierGroup.Disabled Then
            ' Or evaluates both operands, so ScreenTierGroup must be non-null even when the screen
            ' itself is disabled.
            Me.Text = String.Format("Screen Designer - '{0}' (Disabled)", Screen.Name)
        Else
            Me.Text = String.Format("Screen Designer - '{0}'", Screen.Name)
        End If

        lblSelectedStartMenuItemInfo.Text = Screen.Description

        'Setup Screen Tier Dropdown

        cmbRibbonScreenTiers.Enabled = Screen.IsTiered
        ' The tier combo is still filled by LoadScreenTiers; it is only greyed out for untiered
        ' screens.
        cmdRibbonManageTierGroup.Enabled = Screen.IsTiered

        cmdRibbonShowQuantityButtons.Checked = Screen.ShowQuantityButtons
        cmdRibbonDailySpecial.Checked = Screen.IsDailySpecial
    End Sub

    Private Sub SetupForScreenType()
        ' This reads the layout's screen, not the Screen property. A screen type with no matching
        ' case leaves the controls as they were.
        Select Case screenLayout.Screen.ScreenType
            Case Screen.ScreenTypes.Menu
                cmdAddMenuItemButton.Enabled = True
                cmdAddFunctionButton.Enabled = True
                cmdAddCouponButton.Enabled = True
                rtiCouponProperties.Enabled = True
                rtiButtonPropertiesAdvanced.Enabled = True
                cmbPrepSequence.Enabled = True
            Case Screen.ScreenTypes.Function
                cmdAddMenuItemButton.Enabled = False
                cmdAddFunctionButton.Enabled = True
                cmdAddCouponButton.Enabled = False
                rtiCouponProperties.Enabled = False
                rtiButtonPropertiesAdvanced.Enabled = False
                cmbPrepSequence.Enabled = False
            Case Screen.ScreenTypes.Coupon
                cmdAddMenuItemButton.Enabled = False
                cmdAddFunctionButton.Enabled = False
                cmdAddCouponButton.Enabled = True
                rtiCouponProperties.Enabled = True
                rtiButtonPropertiesAdvanced.Enabled = False
                cmbPrepSequence.Enabled = False
        End Select
    End Sub

    Private Sub LoadScreenTiers()
        'Setup all available screen tiers
        Screen.ScreenTierGroup.LoadScreenTiers(False)
        cmbRibbonScreenTiers.Items.Clear()
        ' Position 0 is a plain string, and the group's tiers follow it.
        cmbRibbonScreenTiers.Items.Add("Master Screen")
        cmbRibbonScreenTiers.Items.AddRange(Screen.ScreenTierGroup.ScreenTiers.ToArray)
        cmbRibbonScreenTiers.SelectedIndex = 0

        rbScreenTier.Text = "Screen Tiers for Group '" & Screen.ScreenTierGroup.Name & "'"
    End Sub

    Private Sub cmbRibbonScreenTiers_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbRibbonScreenTiers.Click
        ' Click is raised for each selection, also the one Load makes. Reselecting the current tier
        ' skips the layout reload.
        If screenLayout.ScreenTier Is cmbRibbonScreenTiers.SelectedItem Then Exit Sub

        'Set the tier
        If (cmbRibbonScreenTiers.SelectedItem.GetType Is GetType(ScreenTier)) Then
            screenLayout.ScreenTier = CType(cmbRibbonScreenTiers.SelectedItem, ScreenTier)
        Else
            ' The "Master Screen" string ends up here and clears the tier. The type check is
            ' exact, so a subclass of ScreenTier would also land here. Because the string is never
            ' Nothing, the early exit never matches the master entry, so selecting it again always
            ' reloads the layout.
            screenLayout.ScreenTier = Nothing
        End If

        ' The layout is reloaded only after the new tier has been assigned.
        LoadLayout()
    End Sub

    Private Sub SetupForScreenSize()
        ' Sizes other than four or five columns leave both ribbon checks unchanged.
        Select Case screenLayout.ScreenSize
            Case ScreenSizes.FiveColumn
                cmdRibbonFiveColumn.Checked = True
                cmdRibbonFourColumn.Checked = False
            Case ScreenSizes.FourColumn
                cmdRibbonFourColumn.Checked = True
                cmdRibbonFiveColumn.Checked = False
        End Select
    End Sub

#End Region

End Class
End Namespace
