Imports System.Windows.Forms
Imports Cyvofen.MELVAVEL.DataObjects
Imports System.Drawing

Public Class WizardUtilities
    Enum WizardMode
        WizardAdd = 1
        WizardCopy = 2
        WizardModify = 3
        WizardDesign = 4
        WizardMultiRecordChange = 5
        WizardChangeLinkage = 6
        ' Set by the module's commands; the pages read Add as WizardAdd, Design as WizardDesign and
        ' the modes that open an existing object (Modify, Manage, Redirect, EditExisting) as
        ' WizardModify.
        None = 0
        Add = WizardAdd
        Modify = WizardModify
        Manage = WizardModify
        Redirect = WizardModify
        EditExisting = WizardModify
        Design = WizardDesign
        Selection = 7
    End Enum

    Enum SalesMultipleRecordChangeType
        Color = 1
        TaxabilityAndPrep = 2
        Modifiers = 3
        AdvancedOptions = 4
        Project = 5
        ButtonModifiers = 6
    End Enum

    Enum ItemsMultipleRecordChangeType
        NameDescriptionAndColor = 1
        TaxabilityAndPrep = 2
        PricingModel = 3
        AdvancedOptions = 4
        Project = 5
    End Enum

    ''' <summary>
    ''' Adds the button to Parent, lays Parent out and wires ClickHandler. The handler finds
    ''' DataObject in Tag.
    ''' </summary>
    Public Shared Function CreateCommandButton( _
     ByVal Text As String, _
     ByVal Description As String, _
     ByVal DataObject As Object, _
     ByVal Image As Image, _
     ByVal ClickHandler As EventHandler, _
     ByVal Parent As Control) As TorreTo.Shell.CommandButton

        Dim btn As New TorreTo.Shell.CommandButton
        With btn
            .Text = Text
            .Description = Description
            .Height = 64
            .Width = 1000
            .Image = Image
            .Tag = DataObject
            Parent.Controls.Add(btn)
            .StretchToFit = True
            Parent.PerformLayout()
            AddHandler .Click, ClickHandler
        End With
        Return btn
    End Function


    ''' <summary>
    ''' Unlike the other overload, this adds the button to no parent and attaches no click handler;
    ''' the caller does both.
    ''' </summary>
    Public Shared Function CreateCommandButton( _
     ByVal Name As String, _
     ByVal Text As String, _
     ByVal Description As String, _
     ByVal DataObject As Object, _
     ByVal Image As Image) As TorreTo.Shell.CommandButton
        Dim btn As New TorreTo.Shell.CommandButton
        With btn
            .Name = Name
            .Text = Text
            .Description = Description
            .Height = 64
            .Width = 410
            .Image = Image
            .Tag = DataObject
            .StretchToFit = True
        End With
        Return btn
    End Function

    ''' <summary>
    ''' Checks only the wizards that own ParentForm, not ParentForm itself. Returns True once an
    ''' owner's session entry has MatchObject's exact type and a matching name, ignoring case.
    ''' </summary>
    Public Shared Function OwnerWizardHasDupes(ByVal ParentForm As TorreTo.Shell.Wizard.AeroWizard, _
    ByVal WizardSession As String, _
    ByVal MatchObject As Object, _
    ByVal MatchName As String) As Boolean

        Dim returnValue As Boolean = False
        Dim formList As New Generic.List(Of TorreTo.Shell.Wizard.AeroWizard)
        Dim frm As TorreTo.Shell.Wizard.AeroWizard = ParentForm

        Do Until frm Is Nothing
            ' The search stops at the first owner that is not a wizard.
            If TypeOf frm.Owner Is TorreTo.Shell.Wizard.AeroWizard Then
                Dim wiz As TorreTo.Shell.Wizard.AeroWizard = frm.Owner
                If Not wiz.Frame.WizardSession.Item(WizardSession) Is Nothing Then
                    ' A subclass of MatchObject's type does not count, and MatchObject must not be
                    ' Nothing.
                    If wiz.Frame.WizardSession.Item(WizardSession).GetType Is MatchObject.GetType Then
                        ' Only MatchName is trimmed; the stored name is compared untrimmed, so
                        ' surrounding spaces in it stop a match.
                        If wiz.Frame.WizardSession.Item(WizardSession).Name.ToLower = MatchName.Trim.ToLower Then returnValue = True : Exit Do
                    End If
                End If
                frm = frm.Owner
            Else
                Exit Do
            End If
        Loop
        Return returnValue
    End Function

    ''' <summary>
    ''' The trimmed values of a grid column, one a row, the new row left out.
    ''' </summary>
    Public Shared Function GridNames(ByVal grid As DataGridView, ByVal column As String) As List(Of String)
        Dim names As New List(Of String)
        For Each row As DataGridViewRow In grid.Rows
            If Not row.IsNewRow Then names.Add(CStr(row.Cells(column).Value & String.Empty).Trim)
        Next
        Return names
    End Function

    ''' <summary>
    ''' Numbers the grid's rows 1, 2, ... in the given column.
    ''' </summary>
    Public Shared Sub NumberRows(ByVal grid As DataGridView, ByVal column As String)
        For Each row As DataGridViewRow In grid.Rows
            If Not row.IsNewRow Then row.Cells(column).Value = row.Index + 1
        Next
    End Sub

    ''' <summary>
    ''' Runs reload, which binds the grid to a new DataView, then puts back the ticks its check
    ''' column held, matched by the ID column, so ticks not yet written back are kept.
    ''' </summary>
    Public Shared Sub ReloadKeepingTicks(ByVal grid As DataGridView, ByVal idColumn As String, ByVal tickColumn As String, ByVal reload As Action)
        Dim ticks As New Hashtable
        For Each row As DataRow In DirectCast(grid.DataSource, DataView).Table.Rows
            ticks(row(idColumn).ToString) = row(tickColumn)
        Next
        reload()
        For Each row As DataRow In DirectCast(grid.DataSource, DataView).Table.Rows
            If ticks.ContainsKey(row(idColumn).ToString) Then row(tickColumn) = ticks(row(idColumn).ToString)
        Next
    End Sub

    ''' <summary>
    ''' Runs reload, which binds the grid to a new DataView, and gives the new view the sort the
    ''' old one had.
    ''' </summary>
    Public Shared Sub ReloadKeepingSort(ByVal grid As DataGridView, ByVal reload As Action)
        Dim sort As String = DirectCast(grid.DataSource, DataView).Sort
        reload()
        DirectCast(grid.DataSource, DataView).Sort = sort
    End Sub

    ''' <summary>
    ''' The error line for the first blank or repeated name (case ignored), or "" if there is none.
    ''' </summary>
    Public Shared Function CheckNames(ByVal names As List(Of String), ByVal noun As String) As String
        Dim seen As New Hashtable
        For Each name As String In names
            If name.Length = 0 Then Return String.Format("* Every {0} needs a name.", noun) & Environment.NewLine
            If seen.ContainsKey(name.ToLower) Then Return String.Format("* The '{0}' {1} name already exists. Please rename one of the duplicates.", name, noun) & Environment.NewLine
            seen.Add(name.ToLower, name)
        Next
        Return String.Empty
    End Function

    ''' <summary>
    ''' Disposes every control the container holds, such as the command buttons a page rebuilds on
    ''' each entry, through the deployment pages' ModuleExtender.DisposeControls.
    ''' </summary>
    Public Shared Sub DisposeControls(ByVal container As Control)
        Deployment.ModuleExtender.DisposeControls(container)
    End Sub
End Class
