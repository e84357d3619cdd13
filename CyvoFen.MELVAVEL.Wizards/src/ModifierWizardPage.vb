Imports Cyvofen.MELVAVEL.DataObjects
Imports Cyvofen.MELVAVEL.DataObjects.Modifier.ModifierTypes
''' <summary>
''' Adds to the wizard page base only a mapping from modifier types to display labels.
''' </summary>
Public Class ModifierWizardPage
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

    ''' <summary>
    ''' Gives the display label for a modifier type; any value not listed yields an empty string.
    ''' </summary>
    Public Function ModifierTypeToString(ByVal modifierType As Modifier.ModifierTypes) As String
        Dim returnString As String = String.Empty
        Select Case modifierType
            ' Each label spells out the enum member's words with spaces, so MaySelectOnlyOne
            ' becomes "May Select Only One"; Combo is a single word and stays as it is.
            Case DataObjects.Modifier.ModifierTypes.Combo
                returnString = "Combo"
            Case DataObjects.Modifier.ModifierTypes.MaySelectMultiple
                returnString = "May Select Multiple"
            Case DataObjects.Modifier.ModifierTypes.MaySelectOne
                returnString = "May Select One"
            Case DataObjects.Modifier.ModifierTypes.MaySelectOnlyOne
                returnString = "May Select Only One"
            Case DataObjects.Modifier.ModifierTypes.MustSelect
                returnString = "Must Select"
        End Select
        ' The labels are literals written here, so renaming an enum member leaves its label
        ' unchanged.
        Return returnString
    End Function

End Class
