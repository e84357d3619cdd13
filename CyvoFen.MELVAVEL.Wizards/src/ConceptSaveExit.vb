' On entry, shows the name of the concept stored under the ConceptRef session entry. Save persists
' that concept, first giving it a language from the current thread culture if it has none, then
' stores the SetToActive checkbox in the session and finishes the frame. Cancel ends the frame
' without saving.
Imports Cyvofen.MELVAVEL.DataObjects

Public Class ConceptSaveExit

    ''' <summary>
    ''' Each access reads ConceptRef from the frame session again rather than keeping its own copy.
    ''' </summary>
    Public ReadOnly Property Concept() As Concept
        Get
            Return Me.Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

    Private Sub ConceptSaveExit_Load(ByVal sender As System.Object, _
                                     ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
        ' With NextPage cleared, no page follows this one.
        Me.NextPage = Nothing
    End Sub

    Private Sub ConceptSaveExit_WizardPageEnter(ByVal sender As Object, _
                                                ByVal e As TorreTo.Shell.Wizard.PageEventArgs) _
                                                Handles Me.WizardPageEnter

        Me.Title = String.Format("Set up is complete, save changes to {0}?", Me.Frame.GetSession(Of Concept)("ConceptRef").Name)
        Me.HeaderTitle = String.Format("Saving '{0}' concept", Me.Frame.GetSession(Of Concept)("ConceptRef").Name)

        cmdSave.Image = Resources.Concept.Images.concept_check_48x48
        cmdCancel.Image = Resources.Concept.Images.concept_delete_48x48

    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) Handles cmdSave.Click

        Dim newLanguage As Language = Nothing
        If Me.Frame.GetSession(Of Concept)("ConceptRef").Languages.Count = 0 Then
            ' A concept with no languages gets one named from the culture's English name, cut just
            ' before the space and parenthesis. For example, "English (United States)" gives
            ' "English". The full display name becomes the language's description.
            newLanguage = Me.Frame.GetSession(Of Concept)("ConceptRef").Languages.Add(New Language(System.Threading.Thread.CurrentThread.CurrentCulture.EnglishName.Substring(0, _
                                                       System.Threading.Thread.CurrentThread.CurrentCulture.EnglishName.IndexOf("(") - 1)))
            newLanguage.Description = System.Threading.Thread.CurrentThread.CurrentCulture.DisplayName
        End If

        ' The language is added before Save runs, and it is made the default only after the save.
        Concept.Save(True)

        If newLanguage IsNot Nothing Then
            Me.Frame.GetSession(Of Concept)("ConceptRef").SetDefaultLanguage(newLanguage.ID)
        End If

        Me.Frame.SetSession(Of Boolean)("SetToActive", ckSetToActive.Checked)
        Me.Frame.Finish()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Frame.Cancel()
    End Sub

End Class
