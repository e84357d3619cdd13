' Lays out POSiButtonDesigner controls on a table grid of four or five columns for a Screen data
' object, and lets the user add, drag, swap, resize, select and delete buttons before writing the
' result back to the Screen. LoadLayout clears the grid and rebuilds it from the screen's master
' buttons; when a ScreenTier is set it then disables those and adds that tier's buttons. AddButton
' places each button only where CanGoToPosition allows. In master mode, CanGoToPosition,
' CanExpand, GetAvailableCell and the lock icons in OnPaint all consult BuildTableLayout, which
' marks cells covered by tiered buttons so master buttons cannot take them. Removed designers wait
' in m_RemovedButtons until SaveLayout deletes them and then saves coupons, overrides, associated
' items and the screen, while selection flows through ControlSelected, which repaints the
' highlight and raises ButtonSelected.
Imports System.ComponentModel

Public Class POSiScreenDesigner

#Region " Member Variables "

    ''' <summary>
    ''' Raised by ControlSelected with the newly selected designer, or with Nothing when the
    ''' selection is cleared.
    ''' </summary>
    Public Event ButtonSelected(ByVal button As POSiButtonDesigner)
    ''' <summary>
    ''' Raised from the WithEvents handler on m_SelectedButton, so only a double-click on the
    ''' currently selected designer reaches listeners.
    ''' </summary>
    Public Event ButtonDoubleClick(ByVal button As POSiButtonDesigner)
    ''' <summary>
    ''' Raised by RemoveButton and by ButtonModified so a host can mark the layout as changed.
    ''' </summary>
    Public Event ButtonChanged()

    ''' <summary>
    ''' Screen being edited. LoadLayout, AddButton(ScreenButton), DeleteButton and CanExpand
    ''' dereference it, and the ScreenTier setter reads it, so it has to be assigned first.
    ''' </summary>
    Dim m_Screen As Cyvofen.MELVAVEL.DataObjects.Screen
    ''' <summary>
    ''' Nothing means the master layout is being edited; otherwise the grid edits this tier's
    ''' buttons, with the master buttons shown but disabled.
    ''' </summary>
    Dim m_ScreenTier As Cyvofen.MELVAVEL.DataObjects.ScreenTier
    ''' <summary>
    ''' Designers whose underlying buttons SaveLayout saves in its associated-items step; when this
    ''' is Nothing that step is skipped.
    ''' </summary>
    Dim m_UpdatedAssociatedItems As List(Of POSiButtonDesigner)

    <Description("Gets or Sets the current screen to design")> _
    <Browsable(False)> _
    <Category("Default")> _
    Public Property Screen() As Cyvofen.MELVAVEL.DataObjects.Screen
        Get
            Return Me.m_Screen
        End Get
        Set(ByVal value As Cyvofen.MELVAVEL.DataObjects.Screen)
            Me.m_Screen = value
        End Set
    End Property

    <Description("Gets or Sets the current screen tier")> _
    <Browsable(False)> _
    <Category("Default")> _
    Public Property ScreenTier() As Cyvofen.MELVAVEL.DataObjects.ScreenTier
        Get
            Return Me.m_ScreenTier
        End Get
        Set(ByVal value As Cyvofen.MELVAVEL.DataObjects.ScreenTier)
            ' The screen must be set before the tier: with no Screen the assignment is dropped and
            ' the old tier is kept, and with an untiered screen the tier becomes Nothing, which
            ' puts the grid in master mode.
            If Me.Screen IsNot Nothing Then
                If Me.Screen.IsTiered Then
                    Me.m_ScreenTier = value
                Else
                    Me.m_ScreenTier = Nothing
                End If
            End If
        End Set
    End Property

    Public Property UpdatedAssociatedItems() As List(Of POSiButtonDesigner)
        Get
            Return m_UpdatedAssociatedItems
        End Get
        Set(ByVal value As List(Of POSiButtonDesigner))
            Me.m_UpdatedAssociatedItems = value
        End Set
    End Property

    ''' <summary>
    ''' WithEvents lets m_SelectedButton_DoubleClick follow whichever designer is currently
    ''' selected; OnPaint draws the highlight behind this control.
    ''' </summary>
    Private WithEvents m_SelectedButton As POSiButtonDesigner = Nothing
    ''' <summary>
    ''' Drives the column count, the cell width in CalcCellSize, the painted grid width and the
    ''' column bound in CanGoToPosition; it starts at five columns.
    ''' </summary>
    Private m_ScreenSize As ScreenSizes = ScreenSizes.FiveColumn
    ''' <summary>
    ''' Designers taken off the grid and waiting for SaveLayout to remove their buttons from the
    ''' screen lists and delete them; LoadLayout(True) forgets them without deleting.
    ''' </summary>
    Private m_RemovedButtons As New List(Of POSiButtonDesigner)

#End Region

#Region " Constructor "

    Public Sub New()
        MyBase.New()

        ' The base properties are set directly because the shadowing setters below ignore their
        ' argument. Twelve rows are created, but CanGoToPosition only accepts rows 0 to 10.
        MyBase.ColumnCount = 5
        MyBase.RowCount = 12
        ' Me.ColumnCount reads the base value just set, so five 100 pixel column styles are added.
        For i As Integer = 1 To Me.ColumnCount
            Me.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 100))
        Next
        ' Eleven fixed 37 pixel rows are added, and then the twelfth row is added as AutoSize.
        For i As Integer = 1 To Me.RowCount - 1
            Me.RowStyles.Add(New RowStyle(SizeType.Absolute, 37))
        Next
        Dim r As New RowStyle(SizeType.AutoSize)
        MyBase.RowStyles.Add(r)

        ' AllowDrop is what makes the DragOver and DragDrop handlers receive events, and double
        ' buffering covers the full repaints that follow every resize and selection change.
        Me.AllowDrop = True
        Me.DoubleBuffered = True
    End Sub

#End Region

#Region " Properties "

    Public Overloads Property Font() As System.Drawing.Font
        Get
            Return MyBase.Font
        End Get
        Set(ByVal value As System.Drawing.Font)
            ' The assigned value is ignored and a fixed 8.25 point regular font is always applied;
            ' AddButton derives each button's bold font from this.
            MyBase.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point)
        End Set
    End Property

    ''' <summary>
    ''' Shadowed only to hide the collection from the property grid; it returns the base collection
    ''' unchanged.
    ''' </summary>
    <Browsable(False)> _
    Public Shadows ReadOnly Property ColumnStyles() As System.Windows.Forms.TableLayoutColumnStyleCollection
        Get
            Return MyBase.ColumnStyles
        End Get
    End Property

    <Browsable(False)> _
    <DefaultValue(GetType(Integer), "5")> _
    Public Shadows Property ColumnCount() As Integer
        Get
            Return MyBase.ColumnCount
        End Get
        Set(ByVal value As Integer)
            ' The assigned value is ignored; the base count follows m_ScreenSize, so
            ' ResizeForScreenSize can assign 4 or 5 only because ScreenSize was updated before it
            ' runs.
            Select Case Me.m_ScreenSize
                Case ScreenSizes.FourColumn
                    MyBase.ColumnCount = 4
                Case ScreenSizes.FiveColumn
                    MyBase.ColumnCount = 5
            End Select
        End Set
    End Property

    <Browsable(False)> _
    Public Shadows ReadOnly Property RowStyles() As System.Windows.Forms.TableLayoutRowStyleCollection
        Get
            Return MyBase.RowStyles
        End Get
    End Property

    <Browsable(False)> _
    <DefaultValue(GetType(Integer), "11")> _
    Public Shadows Property RowCount() As Integer
        Get
            Return MyBase.RowCount
        End Get
        Set(ByVal value As Integer)
            ' Any assigned value results in 11 base rows; the constructor goes through MyBase to
            ' get its twelve rows.
            MyBase.RowCount = 11
        End Set
    End Property

    <Browsable(True)> _
    <DefaultValue(GetType(ScreenSizes), "FiveColumn")> _
    <Category("Default")> _
    <Description("Gets or Sets the Screen Designer Size")> _
    Public Property ScreenSize() As ScreenSizes
        Get
            Return m_ScreenSize
        End Get
        Set(ByVal value As ScreenSizes)
            ' The order matters: the field is stored, then written to the screen (the enum value
            ' equals the column count), then OnResize recomputes the cell widths, and
            ' ResizeForScreenSize shrinks buttons in column 4 and finally sets the column count.
            m_ScreenSize = value
            If Me.Screen IsNot Nothing Then Me.Screen.NumberOfColumns = m_ScreenSize
            Me.OnResize(EventArgs.Empty)
            ResizeForScreenSize()
        End Set
    End Property

    ''' <summary>
    ''' The numeric values are the column counts themselves and are used directly in loops, in
    ''' divisions and in Screen.NumberOfColumns.
    ''' </summary>
    Public Enum ScreenSizes
        FourColumn = 4
        FiveColumn = 5
    End Enum

    ''' <summary>
    ''' Step direction used by CanMove, MoveButton(Button, Direction) and Expand(Direction, Button).
    ''' </summary>
    Public Enum ExpandDirection
        Up
        Down
        Left
        Right
    End Enum

    Protected Overrides ReadOnly Property DefaultSize() As System.Drawing.Size
        Get
            Return New Size(402, 409)
        End Get
    End Property

#End Region

#Region " Methods "

    ''' <summary>
    ''' Recomputes one cell size from the padded client area and applies it to the first
    ''' m_ScreenSize columns and to every row. With a 402 by 409 control and no padding, five
    ''' columns give cells of 80 by 34 (402/5 and 409/12, rounded to integers).
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal eventargs As EventArgs)
        MyBase.OnResize(eventargs)
        Dim CellSize As Size = CalcCellSize()
        For c As Integer = 0 To Me.m_ScreenSize - 1
            Me.ColumnStyles(c).Width = CSng(CellSize.Width)
        Next
        For r As Integer = 0 To Me.RowCount - 1
            Me.RowStyles(r).Height = CSng(CellSize.Height)
        Next
        For Each ctl As Control In Me.Controls
            ' The exact type is compared, so only POSiButtonDesigner children, not subclasses, are
            ' invalidated to redraw at the new size.
            If ctl.GetType Is GetType(POSiButtonDesigner) Then
                ctl.Invalidate()
            End If
        Next
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' The drop is handled in one of three ways: a button that fits the target cell is moved if it
    ''' is already on the grid or added if it is new; a grid button dropped on an enabled button of
    ''' the same size swaps places with it; in any other case nothing moves. The dropped designer is
    ''' marked selected afterwards in every case.
    ''' </summary>
    Private Sub POSiScreenDesigner_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        If e.Data.GetDataPresent(GetType(POSiButtonDesigner)) Then
            Dim newbtn As POSiButtonDesigner = CType(e.Data.GetData(GetType(POSiButtonDesigner)), POSiButtonDesigner)
            ' The drop point arrives in screen coordinates, so it is converted to client
            ' coordinates before GetCell maps it to a cell.
            Dim newCell As TableLayoutPanelCellPosition = Me.GetCell(Me.PointToClient(New Drawing.Point(e.X, e.Y)))

            If Me.CanGoToPosition(newbtn, newCell) Then
                If Me.Controls.Contains(newbtn) Then 'Already in screen
                    MoveButton(newbtn, newCell)
                Else
                    AddButton(newbtn, newCell.Row, newCell.Column)
                End If
            ElseIf Not Me.GetControlFromPosition(newCell.Column, newCell.Row) Is Nothing _
                AndAlso CType(e.Data.GetData(GetType(POSiButtonDesigner)), POSiButtonDesigner).ButtonSize = CType(Me.GetControlFromPosition(newCell.Column, newCell.Row), POSiButtonDesigner).ButtonSize Then 'Swap!
                If Me.Controls.Contains(newbtn) Then 'Already in screen
                    If Me.GetControlFromPosition(newCell.Column, newCell.Row).Enabled Then
                        SwapButton(newbtn, Me.GetControlFromPosition(newCell.Column, newCell.Row))
                    End If
                End If
            End If
            newbtn.Selected = True
        End If
    End Sub

    ''' <summary>
    ''' Applies the same rules as DragDrop, so the cursor shows Move only where a drop will act. It
    ''' also refuses Move when the target holds a button with the same Button.ID, which prevents
    ''' showing a swap of a button with itself.
    ''' </summary>
    Private Sub POSiScreenDesigner_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragOver
        If e.Data.GetDataPresent(GetType(POSiButtonDesigner)) Then
            Dim newCell As TableLayoutPanelCellPosition = Me.GetCell(Me.PointToClient(New Drawing.Point(e.X, e.Y)))
            If Me.CanGoToPosition(CType(e.Data.GetData(GetType(POSiButtonDesigner)), POSiButtonDesigner), newCell) Then
                e.Effect = System.Windows.Forms.DragDropEffects.Move
            ElseIf Not Me.GetControlFromPosition(newCell.Column, newCell.Row) Is Nothing _
                    AndAlso Me.Controls.Contains(CType(e.Data.GetData(GetType(POSiButtonDesigner)), POSiButtonDesigner)) _
                    AndAlso CType(e.Data.GetData(GetType(POSiButtonDesigner)), POSiButtonDesigner).Button.ID <> CType(Me.GetControlFromPosition(newCell.Column, newCell.Row), POSiButtonDesigner).Button.ID _
                    AndAlso CType(e.Data.GetData(GetType(POSiButtonDesigner)), POSiButtonDesigner).ButtonSize = CType(Me.GetControlFromPosition(newCell.Column, newCell.Row), POSiButtonDesigner).ButtonSize Then
                ' Disabled designers are the master buttons shown while a tier is edited; they are
                ' never swap targets.
                If Me.GetControlFromPosition(newCell.Column, newCell.Row).Enabled Then
                    e.Effect = System.Windows.Forms.DragDropEffects.Move
                Else
                    e.Effect = System.Windows.Forms.DragDropEffects.None
                End If
            Else
                e.Effect = System.Windows.Forms.DragDropEffects.None
            End If
        End If
    End Sub

    Protected Overrides Sub OnPaddingChanged(ByVal e As System.EventArgs)
        MyBase.OnPaddingChanged(e)
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Paints beneath the child buttons: first a gradient background over the grid area, then the
    ''' selection highlight, then lock icons on reserved cells, and finally the grid lines on top.
    ''' Each layer covers the one before it, so the order decides what stays visible.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)

        MyBase.OnPaint(e)
        Dim CellSize As Size = CalcCellSize()
        'Draw Grid Lines
        Dim grbrush As System.Drawing.Drawing2D.LinearGradientBrush
        Dim selectbrush As System.Drawing.Drawing2D.LinearGradientBrush
        Dim PaintPen As New Pen(Color.FromArgb(87, 87, 87), 1)
        PaintPen.Dispose()
        'Modified to support both Office 2003 & Office 2007 color themes
        PaintPen = New Pen(TorreTo.Shell.Common.Functions.Office2007ColorScheme.PanelBorder, 1)

        Dim StartPen As Pen = New Pen(Color.FromArgb(87, 87, 87))
        ' The background covers the cell width times the column count by the cell height times
        ' RowCount; with 80 by 34 cells and five columns that is 400 by 408 from the padding
        ' origin.
        grbrush = New Drawing2D.LinearGradientBrush(New Rectangle(Me.Padding.Left, Me.Padding.Top, CellSize.Width * CInt(Me.m_ScreenSize), (CellSize.Height * Me.RowCount)), TorreTo.Shell.Common.Functions.Office2007ColorScheme.PanelBackground, TorreTo.Shell.Common.Functions.Office2007ColorScheme.PanelBackground2, TorreTo.Shell.Common.Functions.Office2007ColorScheme.PanelBackgroundGradientAngle)
        e.Graphics.FillRectangle(grbrush, grbrush.Rectangle)
        grbrush.Dispose()

        If Me.m_SelectedButton IsNot Nothing Then
            ' The highlight starts at the button's cell corner and is sized by
            ' GetBackgroundRectangle; a Wide button at column 1, row 2 with 80 by 34 cells gets
            ' the rectangle (80, 68, 160, 34).
            Dim ButtonPosition As TableLayoutPanelCellPosition = GetPositionFromControl(Me.m_SelectedButton)

            selectbrush = New Drawing2D.LinearGradientBrush(Me.GetBackgroundRectangle(New Drawing.Point(ButtonPosition.Column * CellSize.Width, ButtonPosition.Row * CellSize.Height), Me.m_SelectedButton), TorreTo.Shell.Common.Functions.Office2007ColorScheme.ItemPressedBackground, TorreTo.Shell.Common.Functions.Office2007ColorScheme.ItemPressedBackground2, TorreTo.Shell.Common.Functions.Office2007ColorScheme.ItemPressedBackgroundGradientAngle)
            e.Graphics.FillRectangle(selectbrush, selectbrush.Rectangle)
            selectbrush.Dispose()
        End If

        'If not master, populate with locks
        If Not Me.DesignMode Then
            ' Locks are drawn only in master mode at run time; they mark cells that tiered buttons
            ' occupy and master buttons may not use.
            If Me.ScreenTier Is Nothing Then
                For r As Integer = 0 To Me.RowCount - 1
                    For c As Integer = 0 To Me.ColumnCount - 1
                        ' Each call rebuilds the lookup through BuildTableLayout, so this runs
                        ' once per cell, 60 times for five columns and twelve rows.
                        If Me.IsNonMasterButtonAtPosition(New System.Windows.Forms.TableLayoutPanelCellPosition(c, r)) Then
                            ' The 48 pixel lock resource is scaled to 32 by 32 and drawn at the
                            ' cell's top-left corner; Using disposes each bitmap after it is
                            ' drawn.
                            Using lockImage As New System.Drawing.Bitmap(CyvoFen.MELVAVEL.Wizards.Resources.PNG_eVista_48x48.lock_48x48, 32, 32)
                                e.Graphics.DrawImage(lockImage, New Drawing.PointF(CellSize.Width * c, CellSize.Height * r))
                            End Using
                        End If
                    Next
                Next
            End If
        End If


        ' Draws the top and left borders, then vertical lines at each multiple of the cell width
        ' and horizontal lines at each multiple of the cell height; five 80 pixel columns give
        ' verticals at 80, 160, 240, 320 and 400.
        e.Graphics.DrawLine(PaintPen, Me.Padding.Left, Me.Padding.Top, Me.m_ScreenSize * CellSize.Width, Me.Padding.Top)
        e.Graphics.DrawLine(PaintPen, Me.Padding.Left, Me.Padding.Top, Me.Padding.Left, CellSize.Height * Me.RowCount)

        For c As Integer = 1 To CInt(Me.m_ScreenSize)
            e.Graphics.DrawLine(PaintPen, c * CellSize.Width, Me.Padding.Top, c * CellSize.Width, CellSize.Height * Me.RowCount)
        Next
        For r As Integer = 1 To Me.RowCount
            e.Graphics.DrawLine(PaintPen, Me.Padding.Left, r * CellSize.Height, CellSize.Width * CInt(Me.m_ScreenSize), r * CellSize.Height)
        Next
        PaintPen.Dispose()
        StartPen.Dispose()

    End Sub

    ''' <summary>
    ''' Set of reserved (row, column) pairs. This overload swaps the Column-first cell position into
    ''' the Row-first order the pairs are stored in.
    ''' </summary>
    Private Class ButtonLookup
        Inherits DoubleDictionary(Of Integer, Integer)
        Public Overloads Function Contains(ByVal Pos As TableLayoutPanelCellPosition) As Boolean
            Return Contains(Pos.Row, Pos.Column)
        End Function
    End Class

    ''' <summary>
    ''' True when a tiered button reserves the cell in master mode. The result is always False while
    ''' a tier is set or when the screen is not tiered, because BuildTableLayout then returns an
    ''' empty lookup.
    ''' </summary>
    Public Function IsNonMasterButtonAtPosition(ByVal Pos As TableLayoutPanelCellPosition) As Boolean
        Dim Contains As Boolean = False
        Dim btns As ButtonLookup = BuildTableLayout()
        Contains = btns.Contains(Pos)
        Return Contains
    End Function
    ''' <summary>
    ''' Also checks the extra cells a button of CheckSize would cover: the right neighbour for Wide,
    ''' the cell below for High, and all three others for Large. A Large button at column 3, row 2
    ''' checks (3,2), (4,2), (3,3) and (4,3), and the first reserved cell found decides.
    ''' </summary>
    Public Function IsNonMasterButtonAtPosition(ByVal Pos As TableLayoutPanelCellPosition, ByVal CheckSize As Cyvofen.MELVAVEL.DataObjects.ButtonProperties.ButtonSizes) As Boolean
        Dim Contains As Boolean = False
        Dim p As TableLayoutPanelCellPosition
        Contains = IsNonMasterButtonAtPosition(Pos)
        If Not Contains Then
            Select Case CheckSize
                Case Cyvofen.MELVAVEL.DataObjects.ButtonProperties.ButtonSizes.Wide
                    p = New TableLayoutPanelCellPosition(Pos.Column + 1, Pos.Row)
                    Contains = IsNonMasterButtonAtPosition(p)
                Case Cyvofen.MELVAVEL.DataObjects.ButtonProperties.ButtonSizes.High
                    p = New TableLayoutPanelCellPosition(Pos.Column, Pos.Row + 1)
                    Contains = IsNonMasterButtonAtPosition(p)
                Case Cyvofen.MELVAVEL.DataObjects.ButtonProperties.ButtonSizes.Large
                    p = New TableLayoutPanelCellPosition(Pos.Column + 1, Pos.Row)
                    Contains = IsNonMasterButtonAtPosition(p)
                    If Not Contains Then
                        p = New TableLayoutPanelCellPosition(Pos.Column, Pos.Row + 1)
                        Contains = IsNonMasterButtonAtPosition(p)
                    End If
                    If Not Contains Then
                        p = New TableLayoutPanelCellPosition(Pos.Column + 1, Pos.Row + 1)
                        Contains = IsNonMasterButtonAtPosition(p)
                    End If
            End Select
        End If
        Return Contains
    End Function

    ''' <summary>
    ''' Gives the designer its shadow and bold font. If the row and column are valid and the cell
    ''' fits, it is docked into that cell, its data Row and Column are updated and its span is set
    ''' from its size. Otherwise it is reset to Small and passed to RemoveButton, which queues it
    ''' for deletion at SaveLayout. The selection handler is attached in both cases.
    ''' </summary>
    Public Function AddButton(ByVal Button As POSiButtonDesigner, ByVal Row As Integer, ByVal Column As Integer) As POSiButtonDesigner

        Button.DropShadow = True
        Button.Font = New Font(Me.Font, FontStyle.Bold)
        ' Row or Column is -1 when GetAvailableCell found no free cell; AndAlso skips the fit
        ' check in that case.
        If Not (Row = -1 Or Column = -1) _
            AndAlso Me.CanGoToPosition(Button, New TableLayoutPanelCellPosition(Column, Row)) Then
            Me.Controls.Add(Button, Column, Row)
            Button.Dock = DockStyle.Fill
            Button.TabStop = True
            Button.Button.Row = Row
            Button.Button.Column = Column
            ' Spans follow the size: Small covers 1 by 1, Wide covers two columns, High covers two
            ' rows and Large covers 2 by 2.
            Select Case Button.ButtonSize
                Case Cyvofen.MELVAVEL.DataObjects.ButtonProperties.ButtonSizes.Small
                    SetColumnSpan(Button, 1)
                    SetRowSpan(Button, 1)
                Case Cyvofen.MELVAVEL.DataObjects.ButtonProperties.ButtonSizes.Wide
                    SetColumnSpan(Button, 2)
                    SetRowSpan(Button, 1)
                Case Cyvofen.MELVAVEL.DataObjects.ButtonProperties.ButtonSizes.High
                    SetColumnSpan(Button, 1)
                    SetRowSpan(Button, 2)
                Case Cyvofen.MELVAVEL.DataObjects.ButtonProperties.ButtonSizes.Large
                    SetColumnSpan(Button, 2)
                    SetRowSpan(Button, 2)
            End Select
        Else
            Button.ButtonSize = Cyvofen.MELVAVEL.DataObjects.ButtonProperties.ButtonSizes.Small
            Me.RemoveButton(Button)
        End If
        AddHandler Button.ControlSelected, AddressOf ControlSelected
        Return Button
    End Function

    ''' <summary>
    ''' Adds a data button. A button new to the lists is appended to the master list in master mode,
    ''' or to the tiered list in tier mode unless it is already a master button, and is given the
    ''' first free cell for its default size. A button already in a list keeps its stored Row and
    ''' Column, which is how LoadLayout restores saved positions.
    ''' </summary>
    Public Function AddButton(ByVal Button As Cyvofen.MELVAVEL.DataObjects.ScreenButton) As POSiButtonDesigner
        ' The free cell is computed on every call but is used only when the button is new to the
        ' lists.
        Dim cell As TableLayoutPanelCellPosition = Me.GetAvailableCell(Button.ButtonProperties.DefaultSize)

        If Me.ScreenTier Is Nothing Then
            'Master
            If Not Me.Screen.MasterScreenButtons.Contains(Button) Then
                Me.Screen.MasterScreenButtons.Add(Button)
                Button.Row = cell.Row
                Button.Column = cell.Column
            End If

        Else
            'Tiered
            If Not Me.Screen.MasterScreenButtons.Contains(Button) Then
                If Not Me.Screen.TieredScreenButtons.Contains(Button) Then
                    Me.Screen.TieredScreenButtons.Add(Button)
                    Button.Row = cell.Row
                    Button.Column = cell.Column
                End If
            End If
        End If

        ' With no free cell, Row and Column are -1, so the designer overload routes the new
        ' designer to RemoveButton instead of placing it.
        Return AddButton(New POSiButtonDesigner(Button), Button.Row, Button.Column)
    End Function

    ''' <summary>
    ''' Wraps a plain Button in a ScreenButton tied to the current tier when one is set, so it lands
    ''' in the tiered list rather than the master list.
    ''' </summary>
    Public Function AddButton(ByVal Button As Cyvofen.MELVAVEL.DataObjects.Button) As POSiButtonDesigner
        If Me.ScreenTier IsNot Nothing Then
            Return AddButton(New Cyvofen.MELVAVEL.DataObjects.ScreenButton(Button, Me.ScreenTier))
        Else
            Return AddButton(New Cyvofen.MELVAVEL.DataObjects.ScreenButton(Button))
        End If
    End Function

    ''' <summary>
    ''' Takes the designer off the grid and queues it for deletion; the screen's button lists are
    ''' left alone until SaveLayout or DeleteButton.
    ''' </summary>
    Public Function RemoveButton(ByVal Button As POSiButtonDesigner) As POSiButtonDesigner
        If Me.Controls.Contains(Button) Then Me.Controls.Remove(Button)
        RaiseEvent ButtonChanged()
        Me.m_RemovedButtons.Add(Button)
        ' Passing Nothing clears the selection, deselects every designer and raises
        ' ButtonSelected(Nothing) when a Screen is set.
        ControlSelected(Nothing, EventArgs.Empty)
        Return Button
    End Function

    ''' <summary>
    ''' Removes the button from both screen lists at once, queues the designer and rebuilds the
    ''' grid. LoadLayout is called without clearing m_RemovedButtons, so the pending deletion
    ''' survives the rebuild.
    ''' </summary>
    Public Sub DeleteButton(ByVal Button As POSiButtonDesigner)
        If Me.Screen.MasterScreenButtons.Contains(Button.Button) Then
            Me.Screen.MasterScreenButtons.Remove(Button.Button, True)
        End If
        If Me.Screen.TieredScreenButtons.Contains(Button.Button) Then
            Me.Screen.TieredScreenButtons.Remove(Button.Button, True)
        End If

        RemoveButton(Button)
        LoadLayout()

    End Sub

    ''' <summary>
    ''' Deletes the button from the master layout and the grid, then adds one new ScreenButton per
    ''' tier of the screen's tier group to the tiered list. ScreenTierID is set on the source before
    ''' each construction, so each new ScreenButton is built while the source carries that tier's
    ''' ID. The grid is rebuilt inside DeleteButton, before the tiered buttons are added.
    ''' </summary>
    Public Sub CloneMasterButtonToScreenTiers(ByVal Button As POSiButtonDesigner)
        DeleteButton(Button)
        For Each tier As Cyvofen.MELVAVEL.DataObjects.ScreenTier In Me.Screen.ScreenTierGroup.ScreenTiers
            Button.Button.ScreenTierID = tier.ID

            Me.Screen.TieredScreenButtons.Add(New Cyvofen.MELVAVEL.DataObjects.ScreenButton(Button.Button))
        Next
    End Sub

    ''' <summary>
    ''' Gives outside editors a way to raise ButtonChanged after changing a button's properties.
    ''' </summary>
    Public Sub ButtonModified()
        RaiseEvent ButtonChanged()
    End Sub
    'Load all buttons within the screen and screentier object 
    Public Sub LoadLayout(Optional ByVal clearRemovedButtons As Boolean = False)
        If clearRemovedButtons Then
            'Clear removed buttons as currently this is used as deleted buttons
            m_RemovedButtons.Clear()
        End If


        Me.Controls.Clear()
        If Me.Screen IsNot Nothing Then
            ScreenSize = Me.Screen.NumberOfColumns

            For Each newbtn As Cyvofen.MELVAVEL.DataObjects.ScreenButton In Me.Screen.MasterScreenButtons
                If newbtn.Button.ButtonType = Cyvofen.MELVAVEL.DataObjects.Button.ButtonTypes.Custom Then
                    ' For Custom buttons, only those whose Coupon is set are shown; an exception
                    ' while reading the coupon is swallowed and the button is left off the grid.
                    Try
                        If newbtn.Button.Coupon IsNot Nothing Then
                            AddButton(newbtn)
                        End If
                    Catch
                    End Try
                Else
                    AddButton(newbtn)
                End If
            Next
            If Me.ScreenTier IsNot Nothing Then
                LoadLayout(Me.ScreenTier)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Disables the master designers already on the grid, so clicks and swaps ignore them while
    ''' they still occupy their cells as obstacles for CanGoToPosition. Then it adds only the
    ''' buttons belonging to this tier.
    ''' </summary>
    Private Sub LoadLayout(ByVal Tier As Cyvofen.MELVAVEL.DataObjects.ScreenTier)
        For Each ctl As Control In Me.Controls
            If ctl.GetType Is GetType(POSiButtonDesigner) Then
                ctl.Enabled = False
            End If
        Next
        For Each newbtn As Cyvofen.MELVAVEL.DataObjects.ScreenButton In Me.Screen.TieredScreenButtonsForTier(Tier.ID)
            AddButton(newbtn)
        Next
    End Sub

    ''' <summary>
    ''' Saves in a fixed order: pending removals first, then coupons and prep overrides for master
    ''' and then tiered buttons, then associated items, and the screen last. Any exception
    ''' propagates and stops the remaining steps, leaving m_RemovedButtons uncleared.
    ''' </summary>
    Public Sub SaveLayout()
        If Me.Screen IsNot Nothing Then
            Debug.WriteLine(String.Format("Save Removed Buttons Start: {0} ", Date.Now.ToString))
            For Each btn As POSiButtonDesigner In m_RemovedButtons
                If Screen.MasterScreenButtons.Contains(btn.Button) Then
                    Screen.MasterScreenButtons.Remove(btn.Button, True)
                End If
                If Screen.TieredScreenButtons.Contains(btn.Button) Then
                    Screen.TieredScreenButtons.Remove(btn.Button, True)
                End If
                ' Delete is called only for buttons whose ID is not Guid.Empty.
                If btn.Button.ID <> Guid.Empty Then btn.Button.Delete(True)
                ' The designer is disposed here, so a designer on the removed list cannot be put
                ' back on the grid after a save.
                btn.Dispose()
            Next
            Debug.WriteLine(String.Format("Save Removed Buttons End: {0} ", Date.Now.ToString))

            Debug.WriteLine(String.Format("Save Master Screen Buttons Start: {0} ", Date.Now.ToString))
            For Each btn As Cyvofen.MELVAVEL.DataObjects.ScreenButton In Screen.MasterScreenButtons
                ' A failing save stops the layout save and is reported, as for the tiered buttons.
                Try
                    'If the coupon (DTC) changed, save it before saving the button...
                    If btn.Button.Coupon IsNot Nothing Then
                        btn.Button.Coupon.Save(True)
                    End If
                    ' Prep category and sequence overrides are saved per button, after its coupon.
                    btn.Button.Properties.SavePrepCategoryOverrides()
                    btn.Button.Properties.SavePrepSequenceOverrides()
                Catch
                    Throw
                End Try
            Next
            Debug.WriteLine(String.Format("Save Master Screen Buttons End: {0} ", Date.Now.ToString))

            Debug.WriteLine(String.Format("Save Tiered Screen Buttons Start: {0} ", Date.Now.ToString))
            For Each btn As Cyvofen.MELVAVEL.DataObjects.ScreenButton In Screen.TieredScreenButtons
                Try
                    'If the coupon (DTC) changed, save it before saving the button...
                    If btn.Button.Coupon IsNot Nothing Then
                        btn.Button.Coupon.Save(True)
                    End If
                    btn.Button.Properties.SavePrepCategoryOverrides()
                    btn.Button.Properties.SavePrepSequenceOverrides()

                Catch
                    Throw
                End Try
            Next
            Debug.WriteLine(String.Format("Save Tiered Screen Buttons End: {0} ", Date.Now.ToString))

            Debug.WriteLine(String.Format("Save Associated Items Start: {0} ", Date.Now.ToString))
            If UpdatedAssociatedItems IsNot Nothing Then
                For Each drp As POSiButtonDesigner In UpdatedAssociatedItems
                    drp.Button.Button.Save(True)
                Next
            End If
            Debug.WriteLine(String.Format("Save Associated Items End: {0} ", Date.Now.ToString))
            Debug.WriteLine(String.Format("Save Screen Start: {0} ", Date.Now.ToString))
            ' The screen itself is saved only after every button-level save has succeeded.
            Screen.Save(True)
            Debug.WriteLine(String.Format("Save Screen End: {0} ", Date.Now.ToString))
            ' Cleared only after a full successful save, so a failed save still holds the pending
            ' removals.
            m_RemovedButtons.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Probes each cell with a temporary designer of the requested size. Columns are scanned in
    ''' order and rows within each column, and the first cell that fits is returned, or (-1, -1)
    ''' when none does. On an empty five-column grid a Small button gets column 0, row 0; if rows 0
    ''' to 10 of column 0 are taken, it gets column 1, row 0.
    ''' </summary>
    Public Function GetAvailableCell(Optional ByVal ButtonSize As Cyvofen.MELVAVEL.DataObjects.ButtonProperties.ButtonSizes = Cyvofen.MELVAVEL.DataObjects.ButtonProperties.ButtonSizes.Small) As TableLayoutPanelCellPosition
        Dim availablecell As New TableLayoutPanelCellPosition(-1, -1)
        ' The probe is never added to the grid, so it never matches a control already present and
        ' cannot count any occupied cell as its own.
        Dim btn As New POSiButtonDesigner
        btn.ButtonSize = ButtonSize
        For col As Integer = 0 To Me.ColumnCount - 1
            For row As Integer = 0 To Me.RowCount - 1
                If Me.CanGoToPosition(btn, New TableLayoutPanelCellPosition(col, row)) Then
                    availablecell.Column = col
                    availablecell.Row = row
                    Return availablecell
                End If
            Next
        Next

        Return availablecell
    End Function

    ''' <summary>
    ''' Counts non-overlapping placements with a greedy scan in the same order as GetAvailableCell:
    ''' each placement counted marks the cells it covers as sequence numbers, and later origins
    ''' inside a marked cell are skipped. On an empty five-column grid, Wide gives 22: eleven in
    ''' column 0 (marking column 1), eleven in column 2 (marking column 3), and none in column 4.
    ''' </summary>
    Public Function GetAvailableCellCount(Optional ByVal ButtonSize As Cyvofen.MELVAVEL.DataObjects.ButtonProperties.ButtonSizes = Cyvofen.MELVAVEL.DataObjects.ButtonProperties.ButtonSizes.Small) As Integer
        Dim count As Integer
        Dim btn As New POSiButtonDesigner
        Dim idPos As New List(Of Integer)
        btn.ButtonSize = ButtonSize
        For col As Integer = 0 To Me.ColumnCount - 1
            For row As Integer = 0 To Me.RowCount - 1
                ' Sequence numbers give each cell a single integer key, as produced by
                ' GetSequenceNumberFromRowCol.
                If Not idPos.Contains(GetSequenceNumberFromRowCol(row, col)) Then
                    If Me.CanGoToPosition(btn, New TableLayoutPanelCellPosition(col, row)) Then
                        count = count + 1
                        'Add item to list so we can avoid double counting
                        Select Case ButtonSize
                            Case Cyvofen.MELVAVEL.DataObjects.ButtonProperties.ButtonSizes.Small
                                'Just add the id of the current button position
                                If Not idPos.Contains(GetSequenceNumberFromRowCol(row, col)) Then
                                    idPos.Add(GetSequenceNumberFromRowCol(row, col))
                                End If
                            Case Cyvofen.MELVAVEL.DataObjects.ButtonProperties.ButtonSizes.Wide
                                'Add id of current button position (CellBtn) and the id that is wide
                                If Not idPos.Contains(GetSequenceNumberFromRowCol(row, col)) Then
                                    idPos.Add(GetSequenceNumberFromRowCol(row, col))
                                End If
                                If Not idPos.Contains(GetSequenceNumberFromRowCol(row, col + 1)) Then
                                    idPos.Add(GetSequenceNumberFromRowCol(row, col + 1))
                                End If
                            Case Cyvofen.MELVAVEL.DataObjects.ButtonProperties.ButtonSizes.High
                                'Add id of current button position (CellBtn) and the id that is high
                                If Not idPos.Contains(GetSequenceNumberFromRowCol(row, col)) Then
                                    idPos.Add(GetSequenceNumberFromRowCol(row, col))
                                End If
                                If Not idPos.Contains(GetSequenceNumberFromRowCol(row + 1, col)) Then
                                    idPos.Add(GetSequenceNumberFromRowCol(row + 1, col))
                                End If
                            Case Cyvofen.MELVAVEL.DataObjects.ButtonProperties.ButtonSizes.Large
                                'Large - Add cellBTN plus the 3 other positions
                                If Not idPos.Contains(GetSequenceNumberFromRowCol(row, col)) Then
                                    idPos.Add(GetSequenceNumberFromRowCol(row, col))
                                End If
                                If Not idPos.Contains(GetSequenceNumberFromRowCol(row, col + 1)) Then
                                    idPos.Add(GetSequenceNumberFromRowCol(row, col + 1))
                                End If
                                If Not idPos.Contains(GetSequenceNumberFromRowCol(row + 1, col)) Then
                                    idPos.Add(GetSequenceNumberFromRowCol(row + 1, col))
                                End If
                                If Not idPos.Contains(GetSequenceNumberFromRowCol(row + 1, col + 1)) Then
                                    idPos.Add(GetSequenceNumberFromRowCol(row + 1, col + 1))
                                End If
                                If row <> 0 Then
                                    If Not idPos.Contains(GetSequenceNumberFromRowCol(row - 1, col + 1)) Then
                                        idPos.Add(GetSequenceNumberFromRowCol(row - 1, col + 1))
                                    End If
                                End If

                        End Select
                    End If
                End If
            Next
        Next
        Return count
    End Function

    ''' <summary>
    ''' Growing to five columns is always allowed. Shrinking to four checks rows 0 to 10 of column
    ''' 4: a row with no control and no reserved tiered cell moves on to the next row, and any other
    ''' row makes the result False.
    ''' </summary>
    Public Function CanResize(ByVal NewSize As ScreenSizes) As Boolean
        Dim resizable As Boolean = True
        Select Case NewSize
            Case ScreenSizes.FiveColumn
                'Always can upgrade screen size...
            Case ScreenSizes.FourColumn
                For r As Integer = 0 To 10
                    'Verify column is empty
                    If Me.GetControlFromPosition(4, r) Is Nothing AndAlso Not Me.IsNonMasterButtonAtPosition(New TableLayoutPanelCellPosition(4, r)) Then
                        'Verify this button is not in the spot that has to violate a master screen...
                        If Me.IsNonMasterButtonAtPosition(New TableLayoutPanelCellPosition(4, r)) Then resizable = False Else Continue For
                        Continue For
                    End If
                    resizable = False
                Next

        End Select

        Return resizable

    End Function

    ''' <summary>
    ''' Expansion is allowed only on Normal or Balance screens, and every answer excludes cells
    ''' reserved by tiered buttons. Small is always allowed. Wide needs the right neighbour empty or
    ''' held by this button and inside the grid, and High needs the same for the cell below. Large
    ''' passes if the button is already Large, or if both Wide and High pass and the diagonal cell
    ''' is empty. A Small button in column 4 of a five-column grid cannot become Wide, because 5 is
    ''' not less than 5.
    ''' </summary>
    Public Function CanExpand(ByVal Button As POSiButtonDesigner, ByVal TargetSize As Cyvofen.MELVAVEL.DataObjects.ButtonProperties.ButtonSizes) As Boolean
        Dim expandable As Boolean = False
        Dim CellBtn As TableLayoutPanelCellPosition
        If Me.Screen.ScreenType = Cyvofen.MELVAVEL.DataObjects.Screen.ScreenTypes.Normal _
      Or Me.Screen.ScreenType = Cyvofen.MELVAVEL.DataObjects.Screen.ScreenTypes.Balance Then

            CellBtn = GetPositionFromControl(Button)
            Select Case TargetSize
                Case Cyvofen.MELVAVEL.DataObjects.ButtonProperties.ButtonSizes.Small
                    expandable = True
                Case Cyvofen.MELVAVEL.DataObjects.ButtonProperties.ButtonSizes.Wide
                    If Me.GetControlFromPosition(CellBtn.Column + 1, CellBtn.Row) Is Nothing _
                    Or Me.GetControlFromPosition(CellBtn.Column + 1, CellBtn.Row) Is Button Then
                        If CellBtn.Column + 1 < Me.ColumnCount Then
                            expandable = Not (Me.IsNonMasterButtonAtPosition(CellBtn, TargetSize))
                        End If
                    End If
                Case Cyvofen.MELVAVEL.DataObjects.ButtonProperties.ButtonSizes.High
                    If Me.GetControlFromPosition(CellBtn.Column, CellBtn.Row + 1) Is Nothing _
                    Or Me.GetControlFromPosition(CellBtn.Column, CellBtn.Row + 1) Is Button Then
                        If CellBtn.Row + 1 < Me.RowCount Then
                            expandable = Not (Me.IsNonMasterButtonAtPosition(CellBtn, TargetSize))
                        End If
                    End If
                Case Cyvofen.MELVAVEL.DataObjects.ButtonProperties.ButtonSizes.Large
                    If Button.ButtonSize = TargetSize Then
                        expandable = Not (Me.IsNonMasterButtonAtPosition(CellBtn, TargetSize))
                    End If
                    If Not expandable Then
                        If Me.CanExpand(Button, Cyvofen.MELVAVEL.DataObjects.ButtonProperties.ButtonSizes.Wide) _
                        And Me.CanExpand(Button, Cyvofen.MELVAVEL.DataObjects.ButtonProperties.ButtonSizes.High) _
                        And Me.GetControlFromPosition(CellBtn.Column + 1, CellBtn.Row + 1) Is Nothing Then
                            expandable = Not (Me.IsNonMasterButtonAtPosition(CellBtn, TargetSize))
                        End If
                    End If
            End Select
        Else
            expandable = False
        End If

        Return expandable

    End Function

    ''' <summary>
    ''' Shifts the button's current cell one step and asks CanGoToPosition. Cells the button already
    ''' covers do not block it, so a Wide button at column 2, row 0 can move Right when column 4 is
    ''' free.
    ''' </summary>
    Public Function CanMove(ByVal Button As POSiButtonDesigner, ByVal Direction As ExpandDirection) As Boolean
        Dim CellBtn As TableLayoutPanelCellPosition = GetPositionFromControl(Button)
        Select Case Direction
            Case ExpandDirection.Up
                CellBtn.Row -= 1
            Case ExpandDirection.Down
                CellBtn.Row += 1
            Case ExpandDirection.Left
                CellBtn.Column -= 1
            Case ExpandDirection.Right
                CellBtn.Column += 1
        End Select

        Return CanGoToPosition(Button, CellBtn)
    End Function
    ''' <summary>
    ''' The move happens only if it fits, but the tab order is renumbered either way.
    ''' </summary>
    Public Sub MoveButton(ByVal Button As POSiButtonDesigner, ByVal Direction As ExpandDirection)
        Dim CellBtn As TableLayoutPanelCellPosition = GetPositionFromControl(Button)
        Select Case Direction
            Case ExpandDirection.Up
                CellBtn.Row -= 1
            Case ExpandDirection.Down
                CellBtn.Row += 1
            Case ExpandDirection.Left
                CellBtn.Column -= 1
            Case ExpandDirection.Right
                CellBtn.Column += 1
        End Select
        If Me.CanGoToPosition(Button, CellBtn) Then
            MoveButton(Button, CellBtn)
        End If
        UpdateTabOrder()
    End Sub

    ''' <summary>
    ''' Sets the new size and reapplies the spans at the current cell without any fit check of its
    ''' own; CanExpand is the matching test.
    ''' </summary>
    Public Sub Expand(ByVal Button As POSiButtonDesigner, ByVal NewSize As Cyvofen.MELVAVEL.DataObjects.ButtonProperties.ButtonSizes)
        Button.ButtonSize = NewSize
        Expand(ExpandDirection.Right, Button)
    End Sub

#Region " Private Methods "

    ''' <summary>
    ''' Integer cell size from the padded client area. The width is divided by the column count and
    ''' the height by RowCount (twelve rows), and each quotient is rounded when it is stored in the
    ''' Size.
    ''' </summary>
    Private Function CalcCellSize() As Size
        Dim s As New Size(0, 0)
        s.Width = (Me.Width - Me.Padding.Left - Me.Padding.Right) / Me.m_ScreenSize
        s.Height = (Me.Height - Me.Padding.Top - Me.Padding.Bottom) / Me.RowCount
        Return s
    End Function

    ''' <summary>
    ''' Moves the control and mirrors its cell into the data button's Row and Column, so saved
    ''' positions follow the grid. No fit check is done here; DragDrop and MoveButton(Button,
    ''' Direction) check first.
    ''' </summary>
    Friend Sub MoveButton(ByVal Button As POSiButtonDesigner, ByVal Location As TableLayoutPanelCellPosition)
        Me.SetCellPosition(Button, Location)
        Button.Button.Row = Location.Row
        Button.Button.Column = Location.Column
    End Sub

    ''' <summary>
    ''' Button1 is first parked at (-1, -1) so its cell is free for Button2. Each button then takes
    ''' the other's cell from the data Row and Column, which still hold the old values because they
    ''' are updated only after both moves. This relies on data positions matching the grid, which
    ''' AddButton and MoveButton maintain.
    ''' </summary>
    Friend Sub SwapButton(ByVal Button1 As POSiButtonDesigner, ByVal Button2 As POSiButtonDesigner)

        Me.SetCellPosition(Button1, New TableLayoutPanelCellPosition(-1, -1))
        Me.SetCellPosition(Button2, New TableLayoutPanelCellPosition(Button1.Button.Column, Button1.Button.Row))
        Me.SetCellPosition(Button1, New TableLayoutPanelCellPosition(Button2.Button.Column, Button2.Button.Row))


        Button1.Button.Row = GetCellPosition(Button1).Row
        Button1.Button.Column = GetCellPosition(Button1).Column
        Button2.Button.Row = GetCellPosition(Button2).Row
        Button2.Button.Column = GetCellPosition(Button2).Column

    End Sub

    ''' <summary>
    ''' Up and Left shift the origin one cell before the spans are reapplied, while Down and Right
    ''' keep the origin, so growth to the right or downward comes from the spans alone. The spans
    ''' are reset to one before the size-based spans are set, and the result is always True.
    ''' </summary>
    Friend Function Expand(ByVal Direction As ExpandDirection, ByVal Button As POSiButtonDesigner) As Boolean
        Dim CanExpand As Boolean = True
        Dim CellBtn As TableLayoutPanelCellPosition = GetPositionFromControl(Button)
        Select Case Direction
            Case ExpandDirection.Up
                CellBtn.Row -= 1
                MoveButton(Button, CellBtn)
            Case ExpandDirection.Down
            Case ExpandDirection.Left
                CellBtn.Column -= 1
                MoveButton(Button, CellBtn)
            Case ExpandDirection.Right
        End Select
        SetColumnSpan(Button, 1)
        SetRowSpan(Button, 1)
        Select Case Button.ButtonSize
            Case Cyvofen.MELVAVEL.DataObjects.ButtonProperties.ButtonSizes.Small
                SetColumnSpan(Button, 1)
                SetRowSpan(Button, 1)
            Case Cyvofen.MELVAVEL.DataObjects.ButtonProperties.ButtonSizes.Wide
                SetColumnSpan(Button, 2)
                SetRowSpan(Button, 1)
            Case Cyvofen.MELVAVEL.DataObjects.ButtonProperties.ButtonSizes.High
                SetColumnSpan(Button, 1)
                SetRowSpan(Button, 2)
            Case Cyvofen.MELVAVEL.DataObjects.ButtonProperties.ButtonSizes.Large
                SetColumnSpan(Button, 2)
                SetRowSpan(Button, 2)
        End Select
        Return CanExpand
    End Function

    ''' <summary>
    ''' One cell at the given corner, doubled in width for Wide, in height for High and in both for
    ''' Large.
    ''' </summary>
    Private Function GetBackgroundRectangle(ByVal Position As System.Drawing.Point, ByVal button As POSiButtonDesigner) As Rectangle
        Dim r As New Rectangle(Position.X, Position.Y, CalcCellSize.Width, CalcCellSize.Height)
        Select Case button.ButtonSize
            Case Cyvofen.MELVAVEL.DataObjects.ButtonProperties.ButtonSizes.Small
            Case Cyvofen.MELVAVEL.DataObjects.ButtonProperties.ButtonSizes.Wide
                r.Width *= 2
            Case Cyvofen.MELVAVEL.DataObjects.ButtonProperties.ButtonSizes.High
                r.Height *= 2
            Case Cyvofen.MELVAVEL.DataObjects.ButtonProperties.ButtonSizes.Large
                r.Width *= 2
                r.Height *= 2
        End Select
        Return r
    End Function

    ''' <summary>
    ''' Floors each coordinate divided by the cell size; with 80 pixel columns, an X of 170 gives
    ''' column 2. Points past the grid give out-of-range cells, which CanGoToPosition rejects.
    ''' </summary>
    Private Function GetCell(ByVal Position As System.Drawing.Point) As TableLayoutPanelCellPosition
        Dim c As New TableLayoutPanelCellPosition()
        c.Column = System.Math.Floor(Position.X / CalcCellSize.Width)
        c.Row = System.Math.Floor(Position.Y / CalcCellSize.Height)
        Return c
    End Function

    ''' <summary>
    ''' Returns an empty lookup in tier mode or for an untiered screen. In master mode on a tiered
    ''' screen it marks every cell covered by any button in TieredScreenButtons, across all tiers,
    ''' using each button's DefaultSize rather than its designer's current size.
    ''' </summary>
    Private Function BuildTableLayout() As ButtonLookup
        Dim Buttons As New ButtonLookup
        If Me.ScreenTier IsNot Nothing Then

        Else
            If Me.Screen IsNot Nothing AndAlso Me.Screen.IsTiered Then
                For Each btn As Cyvofen.MELVAVEL.DataObjects.ScreenButton In Me.Screen.TieredScreenButtons
                    Buttons.Add(btn.Row, btn.Column)

                    'For any button that is size medium or large, add the intersecting button in the same row ->  look right
                    'and then also add the button that is beneath the button that is in the same row and starts in the row that is 1 higher than the original button

                    Select Case btn.ButtonProperties.DefaultSize
                        Case Cyvofen.MELVAVEL.DataObjects.ButtonProperties.ButtonSizes.Wide
                            Buttons.Add(btn.Row, btn.Column + 1)
                        Case Cyvofen.MELVAVEL.DataObjects.ButtonProperties.ButtonSizes.High
                            Buttons.Add(btn.Row + 1, btn.Column)
                        Case Cyvofen.MELVAVEL.DataObjects.ButtonProperties.ButtonSizes.Large
                            Buttons.Add(btn.Row + 1, btn.Column)
                            Buttons.Add(btn.Row, btn.Column + 1)
                            Buttons.Add(btn.Row + 1, btn.Column + 1)
                    End Select

                Next
            End If
        End If

        Return Buttons

    End Function
    'I *could* see problems if a button intersects two other buttons but doesn't actually intersect a cell.
    Private Function CanGoToPosition(ByVal Button As POSiButtonDesigner, ByVal newCell As TableLayoutPanelCellPosition) As Boolean
        Dim CanGoThere As Boolean = True
        If newCell.Column < 0 Or newCell.Row < 0 Or newCell.Row >= 11 Or newCell.Column >= Me.m_ScreenSize Then
            CanGoThere = False
        Else


            Dim btns As ButtonLookup = BuildTableLayout()

            Select Case Button.ButtonSize
                Case Cyvofen.MELVAVEL.DataObjects.ButtonProperties.ButtonSizes.Small
                    CanGoThere = Not btns.Contains(newCell)
                    If CanGoThere Then
                        ' A cell holding another control blocks the move, while a cell holding
                        ' this button does not, so a button can always shift within its own
                        ' current footprint.
                        If Not Me.GetControlFromPosition(newCell.Column, newCell.Row) Is Nothing And Me.GetControlFromPosition(newCell.Column, newCell.Row) IsNot Button Then CanGoThere = False
                    End If
                Case Cyvofen.MELVAVEL.DataObjects.ButtonProperties.ButtonSizes.Wide
                    CanGoThere = Not btns.Contains(newCell)
                    If CanGoThere Then
                        ' Uses ColumnCount rather than m_ScreenSize because the second column of
                        ' the span is what must fit.
                        CanGoThere = newCell.Column + 1 < Me.ColumnCount 'Fits into the column
                    End If
                    If CanGoThere Then
                        'if intersects with other button
                        CanGoThere = Not btns.Contains(newCell.Row, newCell.Column + 1)
                    End If
                    'The cell this button is going to must either be empty or the cell its currently at
                    If CanGoThere Then
                        If Not Me.GetControlFromPosition(newCell.Column, newCell.Row) Is Nothing And Me.GetControlFromPosition(newCell.Column, newCell.Row) IsNot Button Then CanGoThere = False
                    End If
                    'The cell to the right this button is going to must either be empty or the cell its currently at
                    If CanGoThere Then
                        If Not Me.GetControlFromPosition(newCell.Column + 1, newCell.Row) Is Nothing And Me.GetControlFromPosition(newCell.Column + 1, newCell.Row) IsNot Button Then CanGoThere = False
                    End If

                Case Cyvofen.MELVAVEL.DataObjects.ButtonProperties.ButtonSizes.High
                    CanGoThere = Not btns.Contains(newCell)
                    If CanGoThere Then
                        CanGoThere = Not btns.Contains(newCell.Row + 1, newCell.Column) 'Predicted new cell below current cell has no buttons
                    End If

                    If CanGoThere Then
                        ' Uses RowCount, which is twelve after construction, so this test alone
                        ' accepts a High origin up to row 10.
                        CanGoThere = newCell.Row + 1 < Me.RowCount
                    End If


                    'The cell this button is going to must either be empty or the cell its currently at
                    If CanGoThere Then
                        If Not Me.GetControlFromPosition(newCell.Column, newCell.Row) Is Nothing And Me.GetControlFromPosition(newCell.Column, newCell.Row) IsNot Button Then CanGoThere = False
                    End If
                    'The cell below this button must either be empty or the cell its currently at
                    If CanGoThere Then
                        If Not Me.GetControlFromPosition(newCell.Column, newCell.Row + 1) Is Nothing And Me.GetControlFromPosition(newCell.Column, newCell.Row + 1) IsNot Button Then CanGoThere = False
                    End If

                Case Cyvofen.MELVAVEL.DataObjects.ButtonProperties.ButtonSizes.Large

                    CanGoThere = Not btns.Contains(newCell)
                    If CanGoThere Then
                        CanGoThere = Not btns.Contains(newCell.Row + 1, newCell.Column) 'Predicted new cell below current cell has no buttons
                    End If

                    If CanGoThere Then
                        ' Both spans must fit. A Large button at column 3 fits in five columns but
                        ' not in four, since 4 is not less than 4.
                        CanGoThere = (newCell.Column + 1 < Me.ColumnCount And newCell.Row + 1 < Me.RowCount) 'Fits into the column
                    End If

                    If CanGoThere Then
                        'if intersects with other button
                        CanGoThere = Not btns.Contains(newCell.Row, newCell.Column + 1)
                    End If

                    If CanGoThere Then
                        'if intersects with other button
                        CanGoThere = (Not btns.Contains(newCell.Row + 1, newCell.Column + 1))
                    End If

                    If CanGoThere Then
                        If Not Me.GetControlFromPosition(newCell.Column, newCell.Row) Is Nothing And Me.GetControlFromPosition(newCell.Column, newCell.Row) IsNot Button Then CanGoThere = False
                    End If

                    If CanGoThere Then
                        If Not Me.GetControlFromPosition(newCell.Column + 1, newCell.Row) Is Nothing And Me.GetControlFromPosition(newCell.Column + 1, newCell.Row) IsNot Button Then CanGoThere = False
                    End If

                    If CanGoThere Then
                        If Not Me.GetControlFromPosition(newCell.Column, newCell.Row + 1) Is Nothing And Me.GetControlFromPosition(newCell.Column, newCell.Row + 1) IsNot Button Then CanGoThere = False
                    End If

                    If CanGoThere Then
                        If Not Me.GetControlFromPosition(newCell.Column + 1, newCell.Row + 1) Is Nothing And Me.GetControlFromPosition(newCell.Column + 1, newCell.Row + 1) IsNot Button Then CanGoThere = False
                    End If


            End Select
        End If
        Return CanGoThere
    End Function

    ''' <summary>
    ''' Numbers the controls row by row and left to right across each row, so tabbing follows
    ''' reading order. Buttons at (row 0, column 1), (row 0, column 3) and (row 1, column 0) get tab
    ''' indexes 0, 1 and 2.
    ''' </summary>
    Private Sub UpdateTabOrder()
        Dim tab As Integer
        'Loop through cells
        tab = 0
        For r As Integer = 0 To 10
            'Loop through columns
            For c As Integer = 0 To Me.m_ScreenSize - 1
                If Me.GetControlFromPosition(c, r) IsNot Nothing Then
                    Me.GetControlFromPosition(c, r).TabIndex = tab
                    tab += 1
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' For four columns, every control found in column 4 loses one column of width: Large becomes
    ''' High and Wide becomes Small, and its spans are reapplied. Small and High buttons there are
    ''' left as they are. The column count is set afterwards, and the selection field is cleared
    ''' directly, without raising ButtonSelected.
    ''' </summary>
    Private Sub ResizeForScreenSize()
        Dim btn As POSiButtonDesigner
        Select Case Me.ScreenSize
            Case ScreenSizes.FourColumn
                For r As Integer = 0 To 10
                    If Me.GetControlFromPosition(4, r) IsNot Nothing Then
                        btn = CType(Me.GetControlFromPosition(4, r), POSiButtonDesigner)
                        If btn.ButtonSize = Cyvofen.MELVAVEL.DataObjects.ButtonProperties.ButtonSizes.Large Then
                            btn.ButtonSize = Cyvofen.MELVAVEL.DataObjects.ButtonProperties.ButtonSizes.High
                            Expand(ExpandDirection.Right, btn)
                        ElseIf btn.ButtonSize = Cyvofen.MELVAVEL.DataObjects.ButtonProperties.ButtonSizes.Wide Then
                            btn.ButtonSize = Cyvofen.MELVAVEL.DataObjects.ButtonProperties.ButtonSizes.Small
                            Expand(ExpandDirection.Right, btn)
                        End If
                    End If
                Next
                Me.ColumnCount = 4
            Case Else
                Me.ColumnCount = 5
        End Select
        m_SelectedButton = Nothing
        Me.Invalidate()

    End Sub

    Private Sub ButtonColorChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Inverse of GetSequenceNumberFromRowCol, with twelve numbers per column starting at 1. For
    ''' example, 15 gives column 1 and row 15 - 12 - 1 = 2.
    ''' </summary>
    Private Function GetCellPositionFromSequenceNumber(ByVal SequenceNumber As Integer) As TableLayoutPanelCellPosition
        Dim cellPosition As New TableLayoutPanelCellPosition
        cellPosition.Row = GetRowFromSequenceNumber(SequenceNumber)
        cellPosition.Column = GetColumnFromSequenceNumber(SequenceNumber)
        Return cellPosition
    End Function

    Private Function GetRowFromSequenceNumber(ByVal SequenceNumber As Integer) As Integer
        Return SequenceNumber - (GetColumnFromSequenceNumber(SequenceNumber) * 12) - 1
    End Function

    ''' <summary>
    ''' Numbers 1 to 12 map to column 0, 13 to 24 to column 1 and so on up to 60; any number above
    ''' 60 falls to Case Else and returns 0.
    ''' </summary>
    Private Function GetColumnFromSequenceNumber(ByVal SequenceNumber As Integer) As Integer
        Dim Column As Integer
        Select Case SequenceNumber
            Case Is <= 12
                Column = 0
            Case Is <= 24
                Column = 1
            Case Is <= 36
                Column = 2
            Case Is <= 48
                Column = 3
            Case Is <= 60
                Column = 4
            Case Else
        End Select
        Return Column
    End Function

    ''' <summary>
    ''' One-based cell key with twelve slots per column: row 0, column 0 gives 1; row 10, column 4
    ''' gives 59.
    ''' </summary>
    Private Function GetSequenceNumberFromRowCol(ByVal row As Integer, ByVal col As Integer) As Integer
        Return row + 1 + (col * 12)
    End Function
    ''' <summary>
    ''' Same formula as GetSequenceNumberFromRowCol, taking a cell position instead of a row and
    ''' column.
    ''' </summary>
    Private Function GetSequenceNumberFromTableLayoutPanelCellPosition(ByVal CellPosition As TableLayoutPanelCellPosition) As Integer
        Return CellPosition.Row + 1 + (CellPosition.Column * 12)
    End Function

    Private Sub m_SelectedButton_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_SelectedButton.DoubleClick
        If m_SelectedButton IsNot Nothing Then RaiseEvent ButtonDoubleClick(Me.m_SelectedButton)
    End Sub

    ''' <summary>
    ''' Clicks that land on the grid itself rather than on a child button are mapped to a cell. An
    ''' enabled control there becomes selected; an empty cell or a disabled master button clears the
    ''' selection. Clicking the current selection changes nothing.
    ''' </summary>
    Protected Overloads Overrides Sub OnMouseClick(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseClick(e)

        Dim ctl As Control = Me.GetControlFromPosition(Me.GetCell(e.Location).Column, Me.GetCell(e.Location).Row)
        If ctl IsNot m_SelectedButton Then
            If ctl IsNot Nothing AndAlso ctl.Enabled Then
                ControlSelected(ctl, EventArgs.Empty)
            Else
                ControlSelected(Nothing, EventArgs.Empty)
            End If
        End If

    End Sub

    ''' <summary>
    ''' The setter goes through ControlSelected, so the highlight, the Selected flags and the
    ''' ButtonSelected event stay consistent; a designer that is not a child of this grid clears the
    ''' selection.
    ''' </summary>
    Public Property SelectedButton() As POSiButtonDesigner
        Get
            Return Me.m_SelectedButton
        End Get
        Set(ByVal value As POSiButtonDesigner)
            ControlSelected(value, EventArgs.Empty)
        End Set
    End Property

    ''' <summary>
    ''' Also handles each designer's ControlSelected event, which AddButton attaches. It does
    ''' nothing while Screen is Nothing. It selects the sender only if the sender is a child of this
    ''' grid, repaints so OnPaint moves the highlight, raises ButtonSelected, flags only the sender
    ''' as Selected and renumbers the tab order.
    ''' </summary>
    Private Sub ControlSelected(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ctl As Control
        If Me.Screen IsNot Nothing Then
            If sender IsNot Nothing AndAlso CType(sender, Control).Parent Is Me Then
                Me.m_SelectedButton = CType(sender, POSiButtonDesigner)

            Else
                Me.m_SelectedButton = Nothing
            End If
            Me.Invalidate()
            RaiseEvent ButtonSelected(m_SelectedButton)
            For Each ctl In Me.Controls
                If TypeOf ctl Is POSiButtonDesigner Then
                    If ctl Is sender Then
                        CType(ctl, POSiButtonDesigner).Selected() = True
                    Else
                        CType(ctl, POSiButtonDesigner).Selected() = False
                    End If
                End If
            Next
            UpdateTabOrder()

        End If
    End Sub

#End Region

#End Region

#Region " Reference Classes "

    ''' <summary>
    ''' Set of pairs stored as a list of distinct second values for each first value; Add ignores a
    ''' pair already present, and Contains is False for an unknown first value.
    ''' </summary>
    Private Class DoubleDictionary(Of T1, T2)
        Private m_InternalList As New Dictionary(Of T1, List(Of T2))
        Public Sub Add(ByVal Val1 As T1, ByVal Val2 As T2)
            ' A new first value gets its list created together with its first entry, so no stored
            ' list is ever empty.
            If Not m_InternalList.ContainsKey(Val1) Then
                m_InternalList.Add(Val1, New List(Of T2))
                m_InternalList.Item(Val1).Add(Val2)
            Else
                If Not m_InternalList.Item(Val1).Contains(Val2) Then
                    m_InternalList.Item(Val1).Add(Val2)
                End If

            End If
        End Sub

        Public Sub Clear()
            m_InternalList.Clear()
        End Sub

        Public Function Contains(ByVal Val1 As T1, ByVal Val2 As T2) As Boolean
            Dim isContained As Boolean = False
            If m_InternalList.ContainsKey(Val1) Then
                If m_InternalList.Item(Val1).Contains(Val2) Then
                    isContained = True
                End If
            End If
            Return isContained
        End Function

    End Class

#End Region

End Class
