Imports System.Reflection
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.CompositeUI
Imports TorreTo.Data.Authentication
Imports TorreTo.Shell.Wizard

''' <summary>
''' Runs a wizard family as a user would, behind the licence check: a root work item that holds
''' the ConceptService the way ModuleSetup adds it once the check passes, the family's command,
''' and the AeroWizard it opens, driven page by page from a timer inside the dialog's loop.
''' </summary>
Public Class WizardDriver
    Inherits UserInput

    Public ReadOnly Wizard As AeroWizard

    Private Sub New(ByVal wizard As AeroWizard)
        Me.Wizard = wizard
    End Sub

    ''' <summary>A fresh database on the stand-in, signed in as admin; returns the module's root work item.</summary>
    Public Shared Function Start(ByVal database As String) As WorkItem
        Security.Connection = New TorreTo.Data.Connectivity.Connection(TestDatabase.Create(database & Date.Now.Ticks.ToString()))
        Assert.True(Security.Login("admin", "admin"))
        Dim root As New WorkItem()
        root.Services.AddNew(Of CyvoFen.MELVAVEL.ConceptService)()
        Return root
    End Function

    ''' <summary>Saves a concept with one price level, major and minor category and cost center, and makes it current.</summary>
    Public Shared Function NewConcept(ByVal root As WorkItem, ByVal name As String) As Concept
        Dim c As New Concept With {.Name = name, .Description = name}
        c.PriceLevels.Add(c.CreatePriceLevel("Regular", 1))
        Dim major As MajorCategory = c.CreateMajorCategory("Food", 1, 0, 0)
        c.MajorCategories.Add(major)
        major.MinorCategories.Add(major.CreateMinorCategory("Entrees", 1, 0, 0))
        c.CostCenters.Add(c.CreateCostCenter("Kitchen", 0, 0)).Number = 1
        c.Save(True)
        Dim service As CyvoFen.MELVAVEL.ConceptService = root.Services.Get(Of CyvoFen.MELVAVEL.ConceptService)()
        service.CurrentConcept = service.Concepts(name)
        Return service.CurrentConcept
    End Function

    Public Shared Function NewSite(ByVal concept As Concept) As Site
        Dim site As Site = concept.CreateSite("Main street", "1")
        site.Save(True)
        concept.LoadSites(False)
        Return site
    End Function

    ''' <summary>An unsaved item in the concept's first major and minor category.</summary>
    Public Shared Function NewItem(ByVal concept As Concept, ByVal name As String, ByVal number As Integer) As Item
        Dim item As Item = concept.CreateItem()
        item.Name = name
        item.Number = number
        item.MajorCategory = concept.MajorCategories(0)
        item.MinorCategory = concept.MajorCategories(0).MinorCategories(0)
        Return item
    End Function

    ''' <summary>A saved item priced 5.50 at level 1 of the tier "Downtown" of the group "Main".</summary>
    Public Shared Function PricedItem(ByVal concept As Concept, ByVal name As String, ByVal number As Integer) As Item
        Dim group As PriceTierGroup = concept.CreatePriceTierGroup("Main")
        group.Save(True)
        Dim tier As PriceTier = group.AppendPriceTier("Downtown")
        group.Save(True)
        Dim item As Item = NewItem(concept, name, number)
        item.PriceTierGroup = group
        item.Prices.Add(New Price(1, 5.5D, tier.ID))
        item.Save(True)
        concept.LoadPriceTierGroups(False)
        concept.LoadItems(False)
        Return item
    End Function

    ''' <summary>Opens an AeroWizard at a start page with the session given, as the commands do, and runs the steps on it.</summary>
    Public Shared Sub Run(ByVal startPage As Type, ByVal session As Hashtable, ByVal steps As Action(Of WizardDriver))
        Run(Sub()
                Using wizard As New AeroWizard()
                    For Each key As String In session.Keys
                        wizard.Frame.WizardSession(key) = session(key)
                    Next
                    wizard.Frame.Go(startPage)
                    wizard.ShowDialog()
                End Using
            End Sub, steps)
    End Sub

    Public Shared Sub Run(ByVal command As Commands.Command, ByVal steps As Action(Of WizardDriver))
        Run(Sub() command.Execute(), steps)
    End Sub

    Public Shared Sub Run(ByVal launch As Action, ByVal steps As Action(Of WizardDriver))
        Run(Of AeroWizard)(launch, Sub(w) steps(New WizardDriver(w)))
    End Sub

    ''' <summary>Launches a dialog; once a TForm shows, runs the steps on it, then cancels it if they left it open.</summary>
    Public Shared Sub Run(Of TForm As Form)(ByVal launch As Action, ByVal steps As Action(Of TForm))
        Dim failure As Exception = Nothing
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick,
                Sub()
                    Dim shown As TForm = System.Windows.Forms.Application.OpenForms.OfType(Of TForm)().LastOrDefault()
                    If shown Is Nothing OrElse Not shown.Visible Then Return
                    timer.Stop()
                    Try
                        steps(shown)
                    Catch ex As Exception
                        failure = ex
                    End Try
                    If shown.DialogResult = DialogResult.None Then shown.DialogResult = DialogResult.Cancel
                End Sub
            timer.Start()
            launch()
        End Using
        If failure IsNot Nothing Then Throw New InvalidOperationException(failure.Message, failure)
    End Sub

    ''' <summary>Lets the dialog's loop run until the condition holds (at most ten seconds).</summary>
    Public Shared Sub WaitFor(ByVal condition As Func(Of Boolean))
        Dim limit As Date = Date.Now.AddSeconds(10)
        Do Until condition() OrElse Date.Now > limit
            System.Windows.Forms.Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Assert.True(condition())
    End Sub

    Public Shared Function Find(Of T As Control)(ByVal parent As Control, ByVal name As String) As T
        Dim found As Control() = parent.Controls.Find(name, True)
        Assert.True(found.Length = 1, name & " on " & parent.GetType().Name)
        Return CType(found(0), T)
    End Function

    ''' <summary>Counts the rows a query finds; values are passed as @p0, @p1, ...</summary>
    Public Shared Function Count(ByVal sql As String, ByVal ParamArray values() As Object) As Integer
        Dim parameters = values.Select(Function(v, i) New SqlClient.SqlParameter("@p" & i, v)).ToArray()
        Return CInt(Security.Connection.ExecuteScalar(sql, parameters))
    End Function

    Public ReadOnly Property Page As WizardPage
        Get
            Return Wizard.Frame.CurrentPage
        End Get
    End Property

    Public Function Find(Of T As Control)(ByVal name As String) As T
        Return Find(Of T)(Page, name)
    End Function

    Public Sub Type(ByVal name As String, ByVal text As String)
        Find(Of Control)(name).Text = text
    End Sub

    ''' <summary>Clicks a command button of the page, found by name or else by its Tag.</summary>
    Public Sub Click(ByVal nameOrTag As Object)
        Dim target As Control = If(TypeOf nameOrTag Is String, Find(Of Control)(CStr(nameOrTag)),
            All(Page).First(Function(c) nameOrTag.Equals(c.Tag)))
        Raise(target, "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>Types a value into a grid cell as a user does: the cell changes, then its edit ends.</summary>
    Public Sub Edit(ByVal grid As String, ByVal row As Integer, ByVal column As Integer, ByVal value As Object)
        Dim target As DataGridView = Find(Of DataGridView)(grid)
        target.Rows(row).Cells(column).Value = value
        Raise(target, "OnCellEndEdit", New DataGridViewCellEventArgs(column, row))
    End Sub

    ''' <summary>Adds a grid row as a user does, typing into the new row: the current cell moves into it, its edit begins and ends.</summary>
    Public Sub AddRow(ByVal grid As String, ByVal column As Integer, ByVal value As Object)
        Dim target As DataGridView = Find(Of DataGridView)(grid)
        target.CurrentCell = target.Rows(target.NewRowIndex).Cells(column)
        target.BeginEdit(True)
        target.EditingControl.Text = CStr(value)
        target.EndEdit()
    End Sub

    ''' <summary>Picks an entry in a grid's combo cell as a user does under Mono: the cell is clicked (its list stays shut, also where the click begins the edit), then its arrow, the entry is picked in the list that opens (none for -1), and a click on another cell of the row ends the edit.</summary>
    Public Sub Pick(ByVal grid As String, ByVal column As String, ByVal index As Integer, Optional ByVal row As Integer = 0)
        Dim target As DataGridView = Find(Of DataGridView)(grid)
        Dim area As Drawing.Rectangle = target.GetCellDisplayRectangle(target.Columns(column).Index, row, False)
        MouseClick(target, area)
        If target.EditingControl IsNot Nothing Then Assert.False(CType(target.EditingControl, ComboBox).DroppedDown)
        MouseClick(target, New Drawing.Rectangle(area.Right - 10, area.Y, 4, area.Height))
        Dim combo As ComboBox = CType(target.EditingControl, ComboBox)
        Assert.True(combo.DroppedDown)
        If index >= 0 Then combo.SelectedIndex = index
        combo.DroppedDown = False
        MouseClick(target, target.GetCellDisplayRectangle(target.Columns.Cast(Of DataGridViewColumn)().First(Function(c) c.Visible AndAlso c.Name <> column).Index, row, False))
        Assert.False(target.IsCurrentCellInEditMode)
    End Sub

    ''' <summary>Double-clicks a grid row (first visible cell), as a user picks a row.</summary>
    Public Sub DoubleClick(ByVal grid As String, ByVal row As Integer)
        Dim target As DataGridView = Find(Of DataGridView)(grid)
        Dim column As Integer = target.Columns.Cast(Of DataGridViewColumn)().First(Function(c) c.Visible).Index
        target.CurrentCell = target.Rows(row).Cells(column)
        Raise(target, "OnCellDoubleClick", New DataGridViewCellEventArgs(column, row))
    End Sub

    Private Shared Sub Raise(ByVal target As Control, ByVal method As String, ByVal e As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, New Object() {e})
    End Sub

    ''' <summary>Clicks the wizard's Next (or Finish) button.</summary>
    Public Sub [Next]()
        All(Wizard).OfType(Of System.Windows.Forms.Button)().First(Function(b) b.Text = "Next" OrElse b.Text = "Finish").PerformClick()
    End Sub

    ''' <summary>Clicks the wizard's Back button.</summary>
    Public Sub Back()
        All(Wizard).OfType(Of System.Windows.Forms.Button)().First(Function(b) b.Text = "Back").PerformClick()
    End Sub

    ''' <summary>Clicks a wizard's Next button by mouse, as a user does.</summary>
    Public Shared Sub MouseNext(ByVal wizard As Form)
        Dim button = wizard.Controls.OfType(Of FlowLayoutPanel)().Single().Controls.OfType(Of System.Windows.Forms.Button)().Single(Function(b) b.Text = "Next")
        MouseClick(button, button.ClientRectangle)
    End Sub

    ''' <summary>Clicks the box of a column's select-all header cell by mouse. The grid is drawn first, as the screen shows it, which places the header's box: the first wizard of a test run is not painted while its steps run.</summary>
    Public Shared Sub MouseClickHeaderBox(ByVal grid As DataGridView, ByVal column As String)
        Using shot As New Drawing.Bitmap(grid.Width, grid.Height) : grid.DrawToBitmap(shot, grid.ClientRectangle) : End Using
        Dim header = grid.GetCellDisplayRectangle(grid.Columns(column).Index, -1, False)
        MouseClick(grid, New Drawing.Rectangle(header.X + 3, header.Y, 13, header.Height))
    End Sub

    Private Shared Function All(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(All(c)))
    End Function

End Class
