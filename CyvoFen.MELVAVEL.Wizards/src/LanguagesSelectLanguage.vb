Imports System.Windows.Forms
Imports TorreTo.Shell
Imports TorreTo.Shell.Wizard
Imports System.ComponentModel
Imports TorreTo.Data
Imports Cyvofen.MELVAVEL.DataObjects

<ToolboxItem(False)> _
Public Class LanguagesSelectLanguage
    Inherits SegoeUIWizardPage

    Private Sub LanguagesSelectLanguage_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
    End Sub

    Private Sub LanguagesSelectLanguage_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter


        ' Only WizardCopy and WizardModify are accepted. Any other mode, including WizardAdd,
        ' throws before the list is built.
        Select Case Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
            Case WizardUtilities.WizardMode.WizardCopy
                Me.Title = "Select the language you want to copy"
            Case WizardUtilities.WizardMode.WizardModify
                Me.Title = "Select the language you want to manage"
            Case Else
                Throw New NullReferenceException("WizardSession(""WizardMode"") can not be blank.")
        End Select

        ' Buttons from an earlier visit are passed to DisposeControls and then removed, so
        ' entering the page again does not stack duplicate buttons.
        WizardUtilities.DisposeControls(flpLanguages)
        flpLanguages.Controls.Clear()
        Dim objConcept As Concept = Frame.GetSession(Of Concept)("ConceptRef")
        Dim objLanguage As Language

        ' Languages are reloaded on every entry, so the buttons reflect changes made earlier in
        ' the wizard.
        objConcept.LoadLanguages(False)

        If objConcept.Languages.Count > 0 Then
            For Each objLanguage In objConcept.Languages
                ' Disabled languages get the warning image. In modify mode, clicking one leads to
                ' LanguagesTurnOnOff instead of LanguagesModifyAction.
                If objLanguage.Disabled Then
                    WizardUtilities.CreateCommandButton(objLanguage.Name, objLanguage.Description, objLanguage, Resources.Languages.Image.language_Shield_Warning_48x48 _
                                                        , AddressOf ClickHandler, flpLanguages)
                Else
                    WizardUtilities.CreateCommandButton(objLanguage.Name, objLanguage.Description, objLanguage, Resources.Languages.Image.language_Blue_Right_48x48 _
                                                        , AddressOf ClickHandler, flpLanguages)
                End If
            Next
        Else
            ' This replaces the mode title set above. The button's Nothing tag is what
            ' ClickHandler treats as a request to create a new language.
            Me.Title = "Add a new language"
            WizardUtilities.CreateCommandButton("Add a new language", "Create a new language" _
                                                , Nothing, Resources.Languages.Image.language_48x48 _
                                                , AddressOf ClickHandler, flpLanguages)
        End If
        objConcept = Nothing

    End Sub

    ''' <summary>
    ''' Every button on the page shares this handler. It tells languages apart by the button's Tag:
    ''' a Language means one was chosen, and Nothing means the "Add a new language" button was
    ''' clicked. Senders that are not CommandButtons are ignored, and no page change happens for
    ''' them.
    ''' </summary>
    Private Sub ClickHandler(ByVal sender As Object, ByVal e As EventArgs)
        Select Case Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")

            Case WizardUtilities.WizardMode.WizardCopy
                If Not sender Is Nothing Then
                    Dim objcb As CommandButton = TryCast(sender, CommandButton)
                    If Not objcb Is Nothing Then
                        If Not objcb.Tag Is Nothing Then
                            ' A new language is created from the tagged one and stored as
                            ' "LanguageRef". It is then read back from the session and added to
                            ' the concept's language list.
                            Frame.WizardSession.Item("LanguageRef") = Frame.GetSession(Of Concept)("ConceptRef").CreateLanguage(CType(objcb.Tag, Language))
                            Frame.GetSession(Of Concept)("ConceptRef").Languages.Add(Frame.GetSession(Of Language)("LanguageRef"))
                        Else
                            ' An untagged click in copy mode switches the session to WizardAdd, so
                            ' later pages treat this as a plain add rather than a copy.
                            Frame.WizardSession.Item("WizardMode") = WizardUtilities.WizardMode.WizardAdd
                            Frame.WizardSession.Item("LanguageRef") = Frame.GetSession(Of Concept)("ConceptRef").CreateLanguage()
                            Frame.GetSession(Of Concept)("ConceptRef").Languages.Add(Frame.GetSession(Of Language)("LanguageRef"))
                        End If
                        Frame.Go(GetType(LanguagesEnterName))
                    End If
                End If
            Case WizardUtilities.WizardMode.WizardModify
                If Not sender Is Nothing Then
                    Dim objcb As CommandButton = TryCast(sender, CommandButton)
                    If Not objcb Is Nothing Then
                        If Not objcb.Tag Is Nothing Then
                            ' The tagged Language from the concept's list becomes "LanguageRef",
                            ' and no new language is created.
                            Frame.WizardSession.Item("LanguageRef") = objcb.Tag
                            If CType(objcb.Tag, Language).Disabled Then
                                Frame.Go(GetType(LanguagesTurnOnOff))
                            Else
                                Frame.Go(GetType(LanguagesModifyAction))
                            End If
                        Else
                            ' Unlike the copy branch, the mode stays WizardModify when a blank
                            ' language is created here.
                            Frame.WizardSession.Item("LanguageRef") = Frame.GetSession(Of Concept)("ConceptRef").CreateLanguage()
                            Frame.GetSession(Of Concept)("ConceptRef").Languages.Add(Frame.GetSession(Of Language)("LanguageRef"))
                            Frame.Go(GetType(LanguagesEnterName))
                        End If
                    End If
                End If
            ' This is reached only if "WizardMode" changed after the page was entered, because
            ' entering the page already rejects other modes.
            Case Else
                Throw New NullReferenceException("WizardSession(""WizardMode"") can not be left blank")
        End Select
    End Sub

End Class
