' Shows project buttons as rows of a details list and opens a button wizard from them. SetData
' fills the rows from a table and keeps each source row in the item's Tag. A double-click reads
' that row's ButtonType and ButtonId and passes them to LaunchWizard. LaunchWizard seeds the
' wizard session from the ConceptService of the work item given through RootWorkItem, and after OK
' it refreshes the list through SetData, so RootWorkItem must be set first.
Imports TorreTo.CompositeUI
Imports TorreTo.CompositeUI.SmartParts
Imports Cyvofen.MELVAVEL.DataObjects
Imports CyvoFen.MELVAVEL.Wizards
Imports CyvoFen.MELVAVEL.Wizards.Resources
Imports TorreTo.Data

<SmartPart()> Public Class ButtonListView
    Inherits VistaListView

#Region " Private Members "

    Private m_Text As String = "Button List"

    ''' <summary>
    ''' Set only through RootWorkItem; LaunchWizard reads the ConceptService from it.
    ''' </summary>
    Private m_InnerRootWorkItem As WorkItem = Nothing

#End Region

#Region " Constructors "
    Public Sub New()
        Me.InitializeComponents()


    End Sub

#End Region

#Region " Public Interface "

    Public Overrides Property Text() As String
        Get
            Return m_Text
        End Get
        Set(ByVal value As String)
            m_Text = value
        End Set
    End Property

    Public ReadOnly Property Icon() As Drawing.Image
        Get
            Return GetButtonImage(Button.ButtonTypes.None)
        End Get
    End Property

    Public WriteOnly Property RootWorkItem() As WorkItem
        Set(ByVal value As WorkItem)
            m_InnerRootWorkItem = value
        End Set
    End Property

    Private Sub InitializeComponents()

        View = View.Details
        Me.Dock = DockStyle.Fill
        FullRowSelect = True
        GridLines = True

        Columns.Add("Name")
        Columns.Add("Description")
        Columns.Add("Type")
        Columns.Add("Item")
        Columns.Add("Project")

    End Sub

    ''' <summary>
    ''' Rebuilds every row from dt, which needs Name, Description, Type, Item and Project columns; a
    ''' null or empty table leaves the list empty.
    ''' </summary>
    Public Sub SetData(ByVal dt As DataTable)
        SuspendLayout()
        Items.Clear()

        If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
            Dim dr As DataRow
            For Each dr In dt.Rows
                With Items.Add(dr("Name").ToString())
                    .SubItems.Add(dr("Description").ToString())
                    .SubItems.Add(dr("Type").ToString())
                    .SubItems.Add(dr("Item").ToString())
                    .SubItems.Add(dr("Project").ToString())
                    ' The whole row is kept so the double-click handler can read ButtonType and
                    ' ButtonId, which are not shown as columns.
                    .Tag = dr
                End With
            Next
        End If

        ' With rows present each column fits its content (-1), otherwise its header (-2); no
        ' column ends narrower than 100 pixels.
        For Each Col As ColumnHeader In Columns
            If Items.Count > 0 Then
                Col.Width = -1
            Else
                Col.Width = -2
            End If
            If Col.Width < 100 Then Col.Width = 100
        Next

        ResumeLayout()
    End Sub

#End Region

#Region " Control Events "

    Private Sub ButtonListView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DoubleClick
        ' Zero or several selected rows are ignored.
        If SelectedItems.Count = 1 Then
            LaunchWizard( _
                GetType(ButtonSelectModifyAction), _
                GetButtonImage(SelectedItems.Item(0).Tag("ButtonType")), _
                SelectedItems.Item(0).Tag("ButtonType"), _
                SelectedItems.Item(0).Tag("ButtonId"))
        End If
    End Sub

#End Region

#Region " Private Helper Functions "
    ''' <summary>
    ''' Initiate maps to green, Contract and Terminate to red, and any other value, None included,
    ''' to blue.
    ''' </summary>
    Private Function GetButtonImage(ByVal Type As Button.ButtonTypes) As Image
        Select Case Type
            Case Button.ButtonTypes.Initiate
                Return ButtonGreen.Button_Green_48x48

            Case Button.ButtonTypes.Contract, Button.ButtonTypes.Terminate
                Return ButtonRed.Button_Red_48x48

            Case Else
                Return ButtonBlue.Button_Blue_48x48

        End Select
    End Function

    ''' <summary>
    ''' Session values are set before navigating to StartPage so the page sees them when it opens. A
    ''' ButtonType above None is stored and skips type selection; an empty ButtonId leaves ButtonRef
    ''' unset.
    ''' </summary>
    Friend Sub LaunchWizard(ByVal StartPage As Type, ByVal HeaderImage As Image, ByVal ButtonType As Button.ButtonTypes, ByVal ButtonId As Guid)
        Using Wiz As New TorreTo.Shell.Wizard.AeroWizard()
            With Wiz
                .Title = "Button"

                If HeaderImage IsNot Nothing Then
                    .HeaderImage = HeaderImage
                Else
                    .HeaderImage = ButtonBlue.Button_Blue_48x48
                End If


                'If the Start Page is one of the Selection Pages,
                If StartPage Is GetType(ButtonSelectAction) OrElse StartPage Is GetType(ButtonSelectButton) Then
                    'Then Set the WizardSession Mode to Selection.
                    .Frame.WizardSession("WizardMode") = WizardUtilities.WizardMode.Selection
                End If

                'Sets the Button Type
                If ButtonType > Button.ButtonTypes.None Then
                    .Frame.WizardSession("ButtonType") = ButtonType
                    .Frame.WizardSession("SkipTypeSelect") = True
                Else
                    .Frame.WizardSession("SkipTypeSelect") = False
                End If

                'Sets the ButtonRef object if the Button Exists.

                If ButtonId <> Guid.Empty Then
                    ' Loading first makes ButtonRef and its Properties point at filled data.
                    m_InnerRootWorkItem.Services.Get(Of ConceptService)().CurrentConcept.Buttons(ButtonId).Load(True)
                    .Frame.WizardSession("ButtonRef") = m_InnerRootWorkItem.Services.Get(Of ConceptService)().CurrentConcept.Buttons(ButtonId)
                    .Frame.WizardSession("ButtonPropertiesRef") = .Frame.GetSession(Of Button)("ButtonRef").Properties
                End If


                ' With no current concept the wizard still opens, but StartPage is never navigated
                ' to.
                If m_InnerRootWorkItem.Services.Get(Of ConceptService)().CurrentConcept IsNot Nothing Then
                    'Sets the Concept Reference.
                    .Frame.SetSession(Of Concept)("ConceptRef", m_InnerRootWorkItem.Services.Get(Of ConceptService)().CurrentConcept)

                    'Now that everything is in place go to the Start Page.
                    .Frame.Go(StartPage)

                End If

                'Shows the Wizard.
                If .ShowDialog(Me) = DialogResult.OK Then
                    ' Assigning the current concept to itself runs the setter, which saves its
                    ' position and raises ConceptChanged.
                    m_InnerRootWorkItem.Services.Get(Of ConceptService)().CurrentConcept = m_InnerRootWorkItem.Services.Get(Of ConceptService)().CurrentConcept
                    ' Rebuilds the list for the project and type of the ButtonRef button, so
                    ' ButtonRef must be in the session after OK even if ButtonId was empty.
                    SetData(m_InnerRootWorkItem.Services.Get(Of ConceptService)().CurrentConcept.GetButtonTable(.Frame.GetSession(Of Button)("ButtonRef").Project.ID.ToString(), .Frame.GetSession(Of Button)("ButtonRef").ButtonType))
                    Text = String.Format("Button List - Project '{0}'", .Frame.GetSession(Of Button)("ButtonRef").Project.Name)
                End If

            End With
        End Using
    End Sub

#End Region
End Class
