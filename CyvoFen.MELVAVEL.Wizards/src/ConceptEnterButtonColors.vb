' Lets the user map each of the 14 concept colors to a POS button color through fourteen combo
' boxes named cmbPosiColor1 to cmbPosiColor14. A session DataTable stored under "Colors.DataTable"
' connects the controls to the Concept's ColorMap collection. On load, the table is built with one
' row per concept color, and the combos are filled once. On page enter, saved maps are copied into
' the table and each combo is set from its row. On page leave, the Concept's colors are rebuilt
' from the combo selections.
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Data
Imports TorreTo.Shell
Imports TorreTo.Shell.Wizard
Imports WizardUtilities

Public Class ConceptEnterButtonColors

    Private Sub CurrentWizardPage_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            'Load the colors
            If cmbPosiColor1.Items.Count = 0 Then LoadPosiColors()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ConceptEnterButtonColors_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageLeave

        'Clear the color collection since we reload it.
        Frame.GetSession(Of Concept)("ConceptRef").Colors.Clear(True)

        'Loop the dataset to load the collection.
        With Frame.GetSession(Of DataTable)("Colors.DataTable")
            For Each dr As DataRow In .Rows

                'Add new color relationship.
                Dim cm As ColorMap = Frame.GetSession(Of Concept)("ConceptRef").CreateColorMap
                cm.ConceptColorNumber = dr("ConceptColorNumber")
                ' The row's number picks its combo, so row 5 reads cmbPosiColor5. The saved value
                ' is the list position of the selection, not a color value.
                cm.POSColorNumber = CType(Me.pnlColors.Controls("cmbPosiColor" & dr("ConceptColorNumber").ToString), POSButtonComboBox).SelectedIndex
                Frame.GetSession(Of Concept)("ConceptRef").Colors.Add(cm)

            Next
        End With

    End Sub

    Private Sub ConceptEnterButtonColors_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageEnter

        Title = "Set up menu button colors"
        pbShield.Image = Global.CyvoFen.MELVAVEL.Wizards.Resources.Shields.secure_yellow_32x32

        'Load colors from the database if they exist.
        Frame.GetSession(Of Concept)("ConceptRef").LoadColors()

        With Frame.GetSession(Of Concept)("ConceptRef")
            If Frame.GetSession(Of WizardMode)("WizardMode") = WizardMode.WizardModify Then
                HeaderTitle = String.Format("Managing '{0}'", .Name)
            Else
                HeaderTitle = String.Format("Adding '{0}'", .Name)
            End If
        End With

        'Copy the saved color numbers into the dataset.
        For Each cm As ColorMap In Frame.GetSession(Of Concept)("ConceptRef").Colors
            ' Concept color N updates row N-1, so concept color 3 writes row 2. This holds only
            ' for numbers 1 to 14.
            Frame.GetSession(Of DataTable)("Colors.DataTable").Rows(cm.ConceptColorNumber - 1)("ColorNumber") = cm.POSColorNumber
        Next

        'Loop the dataset assigning the colors.
        For i As Integer = 1 To 14
            With CType(pnlColors.Controls("cmbPosiColor" & i.ToString), POSButtonComboBox)
                ' Row i-1 drives combo i. With no saved maps, row 1 keeps its default of 1, so
                ' combo 1 selects the second list item.
                .SelectedIndex = Frame.GetSession(Of DataTable)("Colors.DataTable").Rows(i - 1)("ColorNumber")
            End With
        Next

    End Sub

    Private Sub ConceptEnterButtonColors_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'This is a crappy way to do this but it's easy to understand when maintaining the code.

        Dim dt As New DataTable

        With dt
            .Columns.Add("ConceptId", GetType(System.Guid))
            .Columns.Add("ConceptColorNumber", GetType(System.Int32))
            .Columns.Add("ColorNumber", GetType(System.Int32))
            .Columns.Add("ColorARGB", GetType(System.Int32))
        End With

        For i As Integer = 1 To 14
            Dim dr As DataRow = dt.NewRow
            dr("ConceptId") = Frame.GetSession(Of Concept)("ConceptRef").ID
            dr("ConceptColorNumber") = i
            dr("ColorNumber") = i
            dr("ColorARGB") = 0 'Not used for POSitouch.
            dt.Rows.Add(dr)
        Next

        ' The enter and leave handlers read the table from the session, so it must be stored here
        ' before either runs.
        Frame.WizardSession("Colors.DataTable") = dt

        Me.Dock = DockStyle.Fill
        Me.NextPage = GetType(ConceptSaveExit)

    End Sub

    Public Sub LoadPosiColors()

        Dim colors As Dictionary(Of Color, String) = POSiButtonColors.ToDictionary()
        For Each c As Color In colors.Keys

            For i As Integer = 1 To 14
                Dim cmb As POSButtonComboBox = CType(pnlColors.Controls("cmbPosiColor" & i.ToString), POSButtonComboBox)
                ' Every combo gets the same items in the dictionary's key order, so a stored index
                ' points to the same color in any combo.
                cmb.Items.Add(New POSButtonComboBox.POSButtonComboItem(c, colors(c)))
            Next
        Next

    End Sub

End Class
