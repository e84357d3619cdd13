' Lists the rows returned by the concept query as command buttons and sends the chosen concept to
' the next wizard page. Each button's Tag holds its Concept. ClickHandler combines that Tag with
' the WizardMode and NextPage session entries to choose the target. A copy goes to naming, a
' disabled concept to the on/off page, and an enabled one to the modify actions, unless NextPage
' was preset. With no rows, one untagged add button starts a new concept.
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Wizard

Public Class ConceptSelectConcept

    Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
        Get
            ' The value is set by an earlier page; ConceptSelectAction sets Modify before showing
            ' this page.
            Return Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
    End Property

    Private Sub ConceptSelectConcept_Load(ByVal sender As System.Object, _
                                          ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
    End Sub

    Private Sub ConceptSelectConcept_WizardPageEnter(ByVal sender As Object, _
                                                     ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Dim currentConcept As Concept = Nothing
        ' A blank Concept supplies the QueryBuilder. It gives the select query and later fills
        ' each Concept from a row.
        Dim builder As TorreTo.Data.QueryBuilder = New Concept().QueryBuilder
        Dim query As String = builder.GetSelectQuery
        ' Buttons from an earlier visit are disposed before the panel is cleared, because Clear
        ' only detaches them.
        WizardUtilities.DisposeControls(flpConcepts)
        flpConcepts.Controls.Clear()

        ' An empty query leaves the panel empty and the title unchanged.
        If query.Length > 0 Then
            Using dt As DataTable = TorreTo.Data.Authentication.Security.Connection.ExecuteDataTable(query)
                If dt.Rows.Count > 0 Then
                    Me.Title = Resources.Concept.Text.ConceptSelectConcept_Title


                    For Each row As DataRow In dt.Rows
                        'Get the concept object.
                        currentConcept = New Concept
                        builder.Fill(currentConcept, row)

                        ' Only the icon differs between the two branches: enabled concepts get the
                        ' blue-right image and disabled ones the shield-warning image.
                        If currentConcept.Disabled = False Then
                            WizardUtilities.CreateCommandButton(currentConcept.Name, currentConcept.Description, currentConcept, Resources.Concept.Images.concept_blue_right_48x48, AddressOf ClickHandler, flpConcepts)
                        Else
                            WizardUtilities.CreateCommandButton(currentConcept.Name, currentConcept.Description, currentConcept, Resources.Concept.Images.concept_shield_warn_48x48, AddressOf ClickHandler, flpConcepts)
                        End If
                    Next
                Else
                    Me.Title = Resources.Concept.Text.ConceptWizardTitle

                    ' Its Nothing tag tells ClickHandler to start a new concept rather than open
                    ' an existing one.
                    WizardUtilities.CreateCommandButton(Resources.Concept.Text.ConceptSelectAction_CmdAddText, _
                                                        Resources.Concept.Text.ConceptSelectAction_CmdAddDescription, _
                                                        Nothing, _
                                                        Resources.Concept.Images.concept_add_48x48, _
                                                        AddressOf ClickHandler, _
                                                        flpConcepts)

                End If
            End Using
        End If
    End Sub

    Private Sub ClickHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not sender Is Nothing Then
            Dim button As TorreTo.Shell.CommandButton = TryCast(sender, TorreTo.Shell.CommandButton)
            If button IsNot Nothing Then
                If Not button.Tag Is Nothing Then
                    ' Copy mode stores a new Concept built from the tagged one as ConceptRef, then
                    ' asks for a name.
                    If Me.WizardMode = WizardUtilities.WizardMode.WizardCopy Then
                        'Set the concept that will be used as a basis of the copy
                        'Create a copy of the basis concept
                        Dim copyConcept As Concept = New Concept(DirectCast(button.Tag, Concept))

                        Me.Frame.WizardSession("ConceptRef") = copyConcept
                        Me.Frame.Go(GetType(ConceptEnterName))
                    Else
                        ' A NextPage entry left by an earlier page overrides the default routing;
                        ' the selected concept is still stored first.
                        If Me.Frame.WizardSession("NextPage") IsNot Nothing Then
                            Me.Frame.WizardSession("ConceptRef") = button.Tag
                            Me.Frame.Go(Me.Frame.WizardSession("NextPage"))
                        Else
                            Me.Frame.WizardSession("ConceptRef") = button.Tag
                            ' A disabled concept switches the mode to Modify and goes to the
                            ' on/off page.
                            If DirectCast(button.Tag, Concept).Disabled = True Then
                                'We want to turn the concept back on.
                                Me.Frame.WizardSession("WizardMode") = WizardUtilities.WizardMode.WizardModify
                                Me.Frame.Go(GetType(ConceptTurnOnOff))
                            Else
                                Me.Frame.Go(GetType(ConceptSelectModifyAction))
                            End If

                        End If
                    End If

                Else
                    ' An untagged button is the add button, so a fresh Concept and Add mode
                    ' replace any earlier session values.
                    Me.Frame.WizardSession("ConceptRef") = New Concept
                    Me.Frame.WizardSession("WizardMode") = WizardUtilities.WizardMode.WizardAdd
                    Me.Frame.Go(GetType(ConceptEnterName))
                End If
            End If
        End If
    End Sub
End Class
