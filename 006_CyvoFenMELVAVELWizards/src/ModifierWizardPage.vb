Imports Cyvofen.MELVAVEL.DataObjects
Imports Cyvofen.MELVAVEL.DataObjects.Modifier.ModifierTypes
Public Class ModifierWizardPage
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

    ''' <summary>
    ''' Gives the display label for a modifier type; any value not listed yields an empty string.
    ''' </summary>
    Public Function ModifierTypeToString(ByVal modifierType As Modifier.ModifierTypes) As String
        Dim returnString As String = String.Empty
        Select Case modifierType
            Case Modifier.ModifierTypes.Combo
                returnString = "Combo"
            Case Modifier.ModifierTypes.MaySelectMultiple
                returnString = "May Select Multiple"
            Case Modifier.ModifierTypes.MaySelectOne
                returnString = "May Select One"
            Case Modifier.ModifierTypes.MaySelectOnlyOne
                returnString = "May Select Only One"
            Case Modifier.ModifierTypes.MustSelect
                returnString = "Must Select"
        End Select
        Return returnString
    End Function

End Class
