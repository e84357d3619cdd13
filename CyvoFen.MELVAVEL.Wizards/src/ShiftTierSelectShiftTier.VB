Imports System.ComponentModel
Imports CyvoFen.MELVAVEL.DataObjects
Imports TorreTo.Data
Imports TorreTo.Shell
Imports TorreTo.Shell.Wizard
Imports System.Windows.Forms
Imports CyvoFen.MELVAVEL.Wizards.WizardUtilities


<ToolboxItem(False)> _
Partial Public Class ShiftTierSelectShiftTier
    Inherits SegoeUIWizardPage

    Private ReadOnly Property Concept As Concept
        Get
            Return Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property


    Private Sub ShiftTierSelectShiftTier_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dock = DockStyle.Fill
    End Sub


    Private Sub ShiftTierSelectShiftTier_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles MyBase.WizardPageEnter

        SetPropertiesFromResources()

        Concept.LoadShiftTiers(False)
        With Concept
            .LoadShiftTiers(False)
            Dim st As ShiftTier

            flpShiftTier.Controls.Clear()

            If ((.ShiftTiers.Count > 0)) Then
                For Each st In .ShiftTiers
                    If (Not st.Disabled) Then
                        CreateCommandButton( _
                            st.Name, _
                            st.Description, _
                            st, _
                            CyvoFen.MELVAVEL.Wizards.Resources.Shifts.Images.time_blue_right_48x48, _
                            AddressOf Me.ClickHandler, _
                            flpShiftTier _
                            )
                    Else
                        CreateCommandButton( _
                            st.Name, _
                            st.Description, _
                            st, _
                            CyvoFen.MELVAVEL.Wizards.Resources.Shifts.Images.time_shield_warn_48x48, _
                            AddressOf Me.ClickHandler, _
                            flpShiftTier _
                            )

                    End If
                Next
            Else
                ' no shift tiers exist. create a shift tier
                Me.Title = "Add a new shift tier"
                CreateCommandButton( _
                      "Add a new shift tier", _
                      "Create a new shift tier", _
                      Nothing, _
                      CyvoFen.MELVAVEL.Wizards.Resources.Shifts.Images.time_add_48x48, _
                      AddressOf Me.ClickHandler, _
                      flpShiftTier _
                      )

            End If

        End With

        ' Set Button Property
        flpShiftTier.Update()
        For Each cmdButton As CommandButton In flpShiftTier.Controls
            cmdButton.Invalidate()
        Next


    End Sub

    Private Sub ClickHandler(ByVal sender As Object, ByVal e As EventArgs)
        Dim myBtn As CommandButton
        If Not sender Is Nothing Then
            myBtn = TryCast(sender, CommandButton)
            If Not myBtn Is Nothing Then
                If Not myBtn.Tag Is Nothing Then
                    If Frame.GetSession(Of WizardMode)("WizardMode") = WizardMode.WizardCopy Then
                        Frame.WizardSession("ShiftTierRef") = Concept.CreateShiftTier(CType(myBtn.Tag, ShiftTier))
                        Frame.Go(GetType(ShiftTierEnterName))
                    Else
                        Frame.WizardSession("ShiftTierRef") = myBtn.Tag

                        If Frame.WizardSession("ShiftTierRef").Disabled = True Then ''Check if disabled
                            Frame.Go(GetType(ShiftTierTurnOnOff))
                        Else
                            Frame.Go(GetType(ShiftTierSelectModifyAction))
                        End If

                    End If

                Else
                    Frame.WizardSession("WizardMode") = WizardMode.WizardAdd
                    Frame.WizardSession("ShiftTierRef") = Concept.CreateShiftTier(False)
                    Frame.Go(GetType(ShiftTierEnterName))
                End If
            End If
        End If
    End Sub

    Private Sub SetPropertiesFromResources()
        If Frame.GetSession(Of WizardMode)("WizardMode") = WizardMode.WizardCopy Then
            Me.Title = "Select the shift tier you want to copy"
        Else
            Me.Title = "Select the shift tier you want to manage"
        End If
    End Sub

End Class
