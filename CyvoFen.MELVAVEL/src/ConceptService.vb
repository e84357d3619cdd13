' Tracks which concept is current as a position in the shared Concept.Concepts list and keeps that
' position in a one-row, one-column settings table. The constructor loads or creates that table
' and drops a stored position past the end of the list. Reads of CurrentConcept fall back to an
' enabled or first concept, and writes save the new position and raise ConceptChanged.
Imports System.ComponentModel
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Data
Imports TorreTo.Shell.Common

Public Class ConceptService

    Private Const ConceptSettingsName As String = "CurrentConcept"

    Public Event ConceptChanged(ByVal NewConcept As Concept)

    ''' <summary>
    ''' -1 means no current concept; it also seeds a newly created settings table.
    ''' </summary>
    Private m_CurrentConceptIndex As Integer = -1
    Private m_Concepts As NamedObjectList(Of Concept)

    Public Sub New()
        Dim Data As DataTable = Settings.Load(ConceptSettingsName)
        If Data Is Nothing Then
            Data = New DataTable(ConceptSettingsName)
            Data.Columns.Add("CurrentConceptId")
            Data.Rows.Add(m_CurrentConceptIndex)
            Settings.Save(ConceptSettingsName, Data)
        End If
        m_CurrentConceptIndex = CInt(Data.Rows(0)(0))
        ' Reading Concepts reloads the list first; for example, a stored 3 with two concepts
        ' resets to -1.
        If Concepts.Count <= m_CurrentConceptIndex Then
            m_CurrentConceptIndex = -1
        ElseIf m_CurrentConceptIndex >= 0 Then
            Concepts(m_CurrentConceptIndex).LoadAssociatedObjects()
        End If
        Data.Dispose()
        Data = Nothing

    End Sub

    <Description("Gets or Sets the Current Concept Object"), Browsable(True), Category("Default")> _
    Public Property CurrentConcept() As Concept
        Get
            If Concept.Concepts.Count > m_CurrentConceptIndex And m_CurrentConceptIndex > -1 Then
                ' A disabled current concept is passed over for the first enabled one without
                ' changing the stored position; if all are disabled the result is Nothing.
                If Not Concept.Concepts.Item(m_CurrentConceptIndex).Disabled Then
                    Return Concept.Concepts.Item(m_CurrentConceptIndex)
                Else
                    For Each cpt As Concept In Concept.Concepts
                        If Not cpt.Disabled Then Return Concept.Concepts.Item(cpt.ID)
                    Next
                    Return Nothing
                End If
            ElseIf Concepts.Count > 0 Then
                ' Reading with no valid position selects the first concept, so later reads give
                ' that same instance instead of reloading the list each time.
                m_CurrentConceptIndex = 0
                Return Concept.Concepts.Item(0)
            Else
                Return Nothing
            End If
        End Get
        Set(ByVal value As Concept)
            ' The position, not the object, is saved, so the setting follows list order.
            m_CurrentConceptIndex = Concept.Concepts.IndexOf(value)
            Dim Data As DataTable = Settings.Load(ConceptSettingsName)
            Data.Rows(0)(0) = m_CurrentConceptIndex
            Settings.Save(ConceptSettingsName, Data)
            RaiseEvent ConceptChanged(Concept.Concepts.Item(m_CurrentConceptIndex))
        End Set
    End Property

    <Category("Default"), Description("Gets a list of the currently configured Concepts in the System."), Browsable(True)> _
    Public ReadOnly Property Concepts() As NamedObjectList(Of Concept)
        Get
            Concept.LoadConcepts()
            Return Concept.Concepts
        End Get
    End Property

End Class
