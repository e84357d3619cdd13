''' <summary>
''' Holds the shared state of the screen tier group wizard and decides its page order. Pages read
''' the Concept, current ScreenTierGroup, Mode and Action from one instance and call GetNextPage to
''' learn which page type follows. In Add mode the group is created when leaving the action page.
''' SetActiveScreenTierGroup swaps the current group for one from the concept, and
''' ValidateNameAndDescription checks input against the concept's groups before writing it onto the
''' current group.
''' </summary>
Public Class ScreenTierGroupWizardController

#Region "Enums"

    ''' <summary>
    ''' Drives GetNextPage after ScreenTierGroupSelectModifyAction: ScreenTiers, Sites and View jump
    ''' to one page and then save, while All walks name, tiers, sites and the screen view.
    ''' </summary>
    Enum ModifyAction
        All
        ScreenTiers
        Sites
        View
    End Enum

#End Region

#Region "Events"

    Public Event ScreenTierGroupChanged()

#End Region

#Region "Members"

    Private m_Concept As Cyvofen.MELVAVEL.DataObjects.Concept = Nothing
    Private m_ScreenTierGroup As Cyvofen.MELVAVEL.DataObjects.ScreenTierGroup = Nothing
    Private m_WizardMode As WizardUtilities.WizardMode = WizardUtilities.WizardMode.WizardAdd
    Private m_Action As ModifyAction = ModifyAction.All

#End Region

#Region "Constructors"

    ''' <summary>
    ''' Runs the one-argument constructor first, so the concept's groups are loaded before the mode
    ''' is stored.
    ''' </summary>
    Public Sub New(ByVal Mode As WizardUtilities.WizardMode, _
                   ByVal Concept As Cyvofen.MELVAVEL.DataObjects.Concept)
        Me.New(Concept)
        m_WizardMode = Mode
    End Sub

    Public Sub New(ByVal Concept As Cyvofen.MELVAVEL.DataObjects.Concept)
        m_Concept = Concept
        ' Loads the concept's screen tier groups up front so that SetActiveScreenTierGroup and
        ' ValidateNameAndDescription can look them up through Concept.ScreenTierGroups.
        m_Concept.LoadScreenTierGroups(False)
    End Sub

#End Region

#Region "Properties"

    <System.ComponentModel.Description("Gets or Sets the Concept")> _
    <System.ComponentModel.Browsable(True)> _
    <System.ComponentModel.Category("Default")> _
    Public Property Concept() As Cyvofen.MELVAVEL.DataObjects.Concept
        Get
            Return m_Concept
        End Get
        Set(ByVal value As Cyvofen.MELVAVEL.DataObjects.Concept)
            m_Concept = value
        End Set
    End Property

    <System.ComponentModel.Browsable(True)> _
    <System.ComponentModel.Description("Gets or Sets the Screen Tier Group")> _
    <System.ComponentModel.Category("Default")> _
    Public Property ScreenTierGroup() As Cyvofen.MELVAVEL.DataObjects.ScreenTierGroup
        Get
            Return m_ScreenTierGroup
        End Get
        Set(ByVal value As Cyvofen.MELVAVEL.DataObjects.ScreenTierGroup)
            m_ScreenTierGroup = value
        End Set
    End Property

    <System.ComponentModel.Category("Default")> _
    <System.ComponentModel.Description("Gets or Sets the Wizard Mode")> _
    <System.ComponentModel.Browsable(True)> _
    Public Property Mode() As WizardUtilities.WizardMode
        Get
            Return m_WizardMode
        End Get
        Set(ByVal value As WizardUtilities.WizardMode)
            m_WizardMode = value
        End Set
    End Property

    <System.ComponentModel.Category("Default")> _
    <System.ComponentModel.Browsable(True)> _
    <System.ComponentModel.Description("Gets or Sets the modify action")> _
    Public Property Action() As ModifyAction
        Get
            Return m_Action
        End Get
        Set(ByVal value As ModifyAction)
            m_Action = value
        End Set
    End Property

#End Region

#Region "Public Methods"

    Public Sub SetActiveScreenTierGroup(ByVal ID As System.Guid)
        ' No event when the same ID is set again; the first call, with no group yet, always raises
        ' it.
        If ScreenTierGroup Is Nothing Then
            RaiseEvent ScreenTierGroupChanged()
        ElseIf ScreenTierGroup.ID <> ID Then
            RaiseEvent ScreenTierGroupChanged()
        End If

        ' Assignment follows the event, so handlers still see the previous group in
        ' ScreenTierGroup.
        ScreenTierGroup = Concept.ScreenTierGroups(ID)
    End Sub

    ''' <summary>
    ''' Returns the next page type in the workflow
    ''' </summary>
    ''' <param name="CurrentPage">Current wizard page</param>
    ''' <returns>System.Type, next page in the workflow</returns>
    ''' <remarks> 
    ''' This method determines the workflow of the wizard.
    ''' (Wizards that do not include all pages in the workflow
    ''' will also implement this method to include only those pages)
    ''' </remarks>    
    Public Function GetNextPage(ByVal CurrentPage As TorreTo.Shell.Wizard.WizardPage) As System.Type

        ' Matches on the full type name of the page. Modify with Action All runs: select group,
        ' modify action, name, tiers, sites, view screens, then save; Add runs: name, tiers,
        ' sites, then save.
        Select Case CurrentPage.GetType.ToString()
            Case GetType(ScreenTierGroupSelectAction).ToString()
                If Mode = WizardUtilities.WizardMode.WizardAdd Then
                    ' Side effect: each call from the action page in Add mode replaces
                    ' ScreenTierGroup with a freshly created group.
                    ScreenTierGroup = Concept.CreateScreenTierGroup()

                    Return GetType(ScreenTierGroupEnterNameDescription)
                Else
                    Return GetType(ScreenTierGroupSelectScreenTierGroup)
                End If

            Case GetType(ScreenTierGroupSelectScreenTierGroup).ToString()
                Return GetType(ScreenTierGroupSelectModifyAction)

            Case GetType(ScreenTierGroupSelectModifyAction).ToString()
                Select Case Action
                    Case ModifyAction.ScreenTiers
                        Return GetType(ScreenTierGroupEnterScreenTiers)
                    Case ModifyAction.Sites
                        Return GetType(ScreenTierGroupConfigureSites)
                    Case ModifyAction.View
                        Return GetType(ScreenTierGroupViewScreens)
                    Case Else
                        Return GetType(ScreenTierGroupEnterNameDescription)
                End Select

            Case GetType(ScreenTierGroupEnterNameDescription).ToString()
                Return GetType(ScreenTierGroupEnterScreenTiers)

            Case GetType(ScreenTierGroupEnterScreenTiers).ToString()
                ' Only Modify with the ScreenTiers action ends here; Add and Modify All continue
                ' to sites.
                If Mode = WizardUtilities.WizardMode.WizardModify AndAlso _
                   Action = ModifyAction.ScreenTiers Then
                    Return GetType(ScreenTierGroupSaveExit)
                Else
                    Return GetType(ScreenTierGroupConfigureSites)

                End If

            Case GetType(ScreenTierGroupConfigureSites).ToString()
                ' The Sites action saves; other Modify actions go on to view screens; Add saves
                ' directly.
                If Mode = WizardUtilities.WizardMode.WizardModify AndAlso Action = ModifyAction.Sites Then
                    Return GetType(ScreenTierGroupSaveExit)

                ElseIf Mode = WizardUtilities.WizardMode.WizardModify Then
                    Return GetType(ScreenTierGroupViewScreens)

                Else
                    Return GetType(ScreenTierGroupSaveExit)
                End If

            Case GetType(ScreenTierGroupViewScreens).ToString()
                Return GetType(ScreenTierGroupSaveExit)

            ' Any page not listed, including the save page itself, leads to saving.
            Case Else
                Return GetType(ScreenTierGroupSaveExit)
        End Select

    End Function

    ''' <summary>
    ''' Collects every problem into one message, one starred line each, and throws ArgumentException
    ''' with it, so a blank name and a blank description report both lines at once; nothing is
    ''' written to the group unless all checks pass.
    ''' </summary>
    Public Sub ValidateNameAndDescription(ByVal Name As String, ByVal Description As String)
        Dim sb As New System.Text.StringBuilder

        If Name.Length = 0 Then
            sb.AppendLine("* Name can not be blank")
        End If

        If Description.Length = 0 Then
            sb.AppendLine("* Description can not be blank")
        End If

        If ScreenTierGroup.ID <> Guid.Empty Then
            ' Names are looked up lowercased and trimmed, so " Alpha" clashes with an existing
            ' "alpha"; a group whose ID is not Guid.Empty only clashes with a different group, so
            ' it may keep its own name.
            If Concept.ScreenTierGroups.Contains(Name.ToLower.Trim) AndAlso _
                Concept.ScreenTierGroups(Name.ToLower.Trim).ID <> ScreenTierGroup.ID Then
                sb.AppendLine("* A Screen Tier Group with that name already exists")
            End If
        Else
            If Concept.ScreenTierGroups.Contains(Name.ToLower.Trim) Then
                sb.AppendLine("* A Screen Tier Group with that name already exists")
            End If
        End If

        If sb.ToString.Length > 0 Then
            Throw New ArgumentException(sb.ToString)
        End If

        ScreenTierGroup.Name = Name
        ScreenTierGroup.Description = Description

    End Sub

#End Region

End Class
