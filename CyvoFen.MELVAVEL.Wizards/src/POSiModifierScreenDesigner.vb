' Shows a screen's buttons as POSiButtonDesigner controls on a grid built on TableLayoutPanel, and
' lets the user rearrange them by drag and drop. Callers assign Screen, fill VisibleButtons
' through AddButton or RemoveButton, then call PerformButtonLayout, which rebuilds the child
' controls either at each button's stored Row and Column or packed column by column. Drag handlers
' turn the cursor into a cell with GetCell and test it with CanGoToPosition. MoveButton or
' SwapButton then updates both the panel cell and the button data's Row and Column. Cell size
' comes from the client size minus padding, divided by ScreenSize columns and RowCount rows;
' OnResize applies it to the styles and OnPaint draws the matching gradient and grid.
Imports TorreTo.Shell.Common.Functions
Imports TorreTo.Data.ValueValidator
Imports Cyvofen.MELVAVEL.DataObjects.ButtonProperties
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Public Class POSiModifierScreenDesigner
    Inherits TableLayoutPanel

#Region " Fields "
    ''' <summary>
    ''' The screen being designed. Assigning it through the Screen property clears VisibleButtons,
    ''' and setting ScreenSize writes the column count into it when one is assigned.
    ''' </summary>
    Private m_Screen As Cyvofen.MELVAVEL.DataObjects.Screen = Nothing
    ''' <summary>
    ''' The buttons to show, held as data. They only become controls when PerformButtonLayout runs;
    ''' adding or removing entries does not change the panel by itself.
    ''' </summary>
    Private m_VisibleButtons As New System.Collections.Generic.List(Of Cyvofen.MELVAVEL.DataObjects.ScreenButton)
    ''' <summary>
    ''' Gates both drag handlers. While False, DragOver sets no effect and DragDrop returns before
    ''' moving anything.
    ''' </summary>
    Private m_AllowDragDrop As Boolean
    ''' <summary>
    ''' Selects the PerformButtonLayout branch: stored Row and Column when False, packed
    ''' column-major order when True.
    ''' </summary>
    Private m_UsePOSitouchButtonLayout As Boolean = True
    ''' <summary>
    ''' Number of columns used for sizing, drawing, hit-testing and fit checks; the enum value is
    ''' itself the count.
    ''' </summary>
    Private m_ScreenSize As ScreenSizes = ScreenSizes.FiveColumn
#End Region

#Region " Constructor "
    ''' <summary>
    ''' Creates the screen designer
    ''' </summary>
Sub New()
        ' Counts are written to MyBase because the shadowed setters ignore the assigned value. The
        ' panel starts with 12 rows: the loop adds 11 fixed 37-pixel row styles (RowCount - 1),
        ' and the final style is auto-size.
        MyBase.ColumnCount = 5
        MyBase.RowCount = 12

        ' These 100-pixel starting widths are replaced by OnResize with the computed cell width.
        For intColumns As Int32 = 1 To ColumnCount
            ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 100))
        Next intColumns
        For intRows As Int32 = 1 To RowCount - 1
            RowStyles.Add(New RowStyle(SizeType.Absolute, 37))
        Next intRows
        RowStyles.Add(New RowStyle(SizeType.AutoSize))

        ' AllowDrop lets the drag handlers receive events; whether they act still depends on
        ' AllowDragDrop.
        AllowDrop = True
        DoubleBuffered = True
    End Sub

#End Region


#Region "Properties"
    ''' <summary>
    ''' Hidden from the property grid. Because setting a screen clears VisibleButtons, buttons must
    ''' be added after the screen is assigned.
    ''' </summary>
    <Category("Default")> _
    <Description("Gets or Sets the current screen to design")> _
    <Browsable(False)> _
    Public Property Screen() As Cyvofen.MELVAVEL.DataObjects.Screen
        Get
            Return m_Screen
        End Get
        Set(ByVal value As Cyvofen.MELVAVEL.DataObjects.Screen)
            m_Screen = value
            VisibleButtons.Clear()
        End Set
    End Property

    ''' <summary>
    ''' Returns the live list itself, so callers can change it directly, without the duplicate check
    ''' in AddButton.
    ''' </summary>
    Public ReadOnly Property VisibleButtons() As System.Collections.Generic.List(Of Cyvofen.MELVAVEL.DataObjects.ScreenButton)
        Get
            Return m_VisibleButtons
        End Get
    End Property

    <Category("Behavior"), _
     DefaultValue(False), _
     Browsable(True), _
     Description("Sets weather or not drag and drop is enabled")> _
    Public Property AllowDragDrop() As Boolean
        Get
            Return m_AllowDragDrop
        End Get
        Set(ByVal value As Boolean)
            m_AllowDragDrop = value
        End Set
    End Property

    <Category("Layout"), _
    DefaultValue(True), _
    Description("Set to true to cause control to layout buttons in POSitouch default layout."), _
    Browsable(True)> _
    Public Property UsePOSitouchButtonLayout() As Boolean
        Get
            Return m_UsePOSitouchButtonLayout
        End Get
        Set(ByVal value As Boolean)
            m_UsePOSitouchButtonLayout = value
        End Set
    End Property

    ''' <summary>
    ''' Member values equal the column counts, so ScreenSize is used directly as a number in loops,
    ''' divisions and Screen.NumberOfColumns.
    ''' </summary>
    Public Enum ScreenSizes
        FourColumn = 4
        FiveColumn = 5
    End Enum

    <Browsable(False)> _
    Public Shadows ReadOnly Property ColumnStyles() As System.Windows.Forms.TableLayoutColumnStyleCollection
        Get
            Return MyBase.ColumnStyles
        End Get
    End Property

    ''' <summary>
    ''' The assigned value is ignored; the base column count becomes 4 or 5 according to ScreenSize.
    ''' </summary>
    <Browsable(False), DefaultValue(GetType(Int32), "5")> _
    Public Shadows Property ColumnCount() As Integer
        Get
            Return MyBase.ColumnCount
        End Get
        Set(ByVal value As Integer)
            Select Case m_ScreenSize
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

    ''' <summary>
    ''' Any assigned value is ignored and the base count becomes 11. The getter returns the base
    ''' count, so CalcCellSize divides by the 12 rows from the constructor until this setter runs.
    ''' </summary>
    <Browsable(False), DefaultValue(GetType(Int32), "11")> _
    Public Shadows Property RowCount() As Integer
        Get
            Return MyBase.RowCount
        End Get
        Set(ByVal value As Integer)
            MyBase.RowCount = 11
        End Set
    End Property

    ''' <summary>
    ''' Setting it copies the count to the assigned screen and reruns OnResize to recompute cell
    ''' sizes. It does not change the base ColumnCount, so with FourColumn only the first four
    ''' column widths are recomputed.
    ''' </summary>
    <Category("Default")> _
    <Description("Gets or Sets the Screen Designer Size")> _
    <Browsable(True)> _
    <DefaultValue(GetType(ScreenSizes), "FiveColumn")> _
    Public Shadows Property ScreenSize() As ScreenSizes
        Get
            Return m_ScreenSize
        End Get
        Set(ByVal value As ScreenSizes)
            m_ScreenSize = value
            If Not Screen Is Nothing Then Screen.NumberOfColumns = m_ScreenSize
            OnResize(EventArgs.Empty)
        End Set
    End Property


    Protected Overrides ReadOnly Property DefaultSize() As System.Drawing.Size
        Get
            Return New System.Drawing.Size(402, 409)
        End Get
    End Property

#End Region

#Region " Methods "

    ''' <summary>
    ''' Recomputes the cell size and applies it to the first ScreenSize column styles and to every
    ''' row style, so children lay out on the same grid that OnPaint draws. Children whose type is
    ''' exactly POSiButtonDesigner are invalidated so they redraw at the new size.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal eventargs As System.EventArgs)
        MyBase.OnResize(eventargs)

        Dim sizCellSize As System.Drawing.Size = CalcCellSize()

        For intColumns As Int32 = 0 To m_ScreenSize - 1
            ColumnStyles.Item(intColumns).Width = sizCellSize.Width
        Next intColumns
        For intRows As Int32 = 0 To RowCount - 1
            RowStyles.Item(intRows).Height = sizCellSize.Height
        Next intRows

        For Each ctlChild As Control In Me.Controls
            If ctlChild.GetType Is GetType(POSiButtonDesigner) Then
                ctlChild.Invalidate()
            End If
        Next
        Invalidate()
    End Sub

    ''' <summary>
    ''' The drop point arrives in screen coordinates and is converted to client coordinates before
    ''' GetCell. A fitting cell moves the button; otherwise, an occupied cell holding a button of
    ''' equal ButtonSize leads to a swap. Both paths act only when the dragged control is already a
    ''' child of this panel. The dragged button is marked Selected whether or not it moved.
    ''' </summary>
    Private Sub POSiModifierScreenDesigner_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        If Not AllowDragDrop Then Exit Sub

        If e.Data.GetDataPresent(GetType(POSiButtonDesigner)) Then
            Dim btn As POSiButtonDesigner = CType(e.Data.GetData(GetType(POSiButtonDesigner)), POSiButtonDesigner)

            Dim tlpCell As TableLayoutPanelCellPosition = GetCell(PointToClient(New Point(e.X, e.Y)))

            If CanGoToPosition(btn, tlpCell) Then
                If Me.Controls.Contains(btn) Then
                    MoveButton(btn, tlpCell)
                End If
            Else
                ' A swap needs a control in the target cell with the same ButtonSize, so the two
                ' buttons' spans exchange without overlapping other cells.
                If (Not GetControlFromPosition(tlpCell.Column, tlpCell.Row) Is Nothing AndAlso CType(e.Data.GetData(GetType(POSiButtonDesigner)), POSiButtonDesigner).ButtonSize = CType(GetControlFromPosition(tlpCell.Column, tlpCell.Row), POSiButtonDesigner).ButtonSize) Then
                    If Me.Controls.Contains(btn) Then
                        SwapButton(btn, CType(GetControlFromPosition(tlpCell.Column, tlpCell.Row), POSiButtonDesigner))
                    End If
                End If
            End If

            btn.Selected = True
        End If

    End Sub

    ''' <summary>
    ''' Mirrors DragDrop so the cursor shows Move where a drop can act: a fitting cell, or an
    ''' occupied cell that qualifies for a swap. Drag data of any other type leaves the effect
    ''' unchanged.
    ''' </summary>
    Private Sub POSiModifierScreenDesigner_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragOver

        If Not AllowDragDrop Then Exit Sub

        If e.Data.GetDataPresent(GetType(POSiButtonDesigner)) Then
            Dim tlpCell As TableLayoutPanelCellPosition = GetCell(PointToClient(New Point(e.X, e.Y)))
            If CanGoToPosition(CType(e.Data.GetData(GetType(POSiButtonDesigner)), POSiButtonDesigner), tlpCell) Then
                e.Effect = DragDropEffects.Move
            Else
                ' A swap target needs a child dragged control, a different button compared by
                ' UniqueObject ID (so a button is not offered a swap with itself), and an equal
                ' ButtonSize.
                If (Not GetControlFromPosition(tlpCell.Column, tlpCell.Row) Is Nothing AndAlso Me.Controls.Contains(CType(e.Data.GetData(GetType(POSiButtonDesigner)), POSiButtonDesigner)) AndAlso CType(CType(e.Data.GetData(GetType(POSiButtonDesigner)), POSiButtonDesigner).Button, TorreTo.Data.UniqueObject).ID <> CType(CType(GetControlFromPosition(tlpCell.Column, tlpCell.Row), POSiButtonDesigner).Button, TorreTo.Data.UniqueObject).ID AndAlso CType(e.Data.GetData(GetType(POSiButtonDesigner)), POSiButtonDesigner).ButtonSize = CType(GetControlFromPosition(tlpCell.Column, tlpCell.Row), POSiButtonDesigner).ButtonSize) Then
                    e.Effect = DragDropEffects.Move
                Else
                    e.Effect = DragDropEffects.None
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Padding changes the cell size and the painted area, so a repaint is requested.
    ''' </summary>
    Protected Overrides Sub OnPaddingChanged(ByVal e As System.EventArgs)
        MyBase.OnPaddingChanged(e)
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Fills the ScreenSize by RowCount cell area with a gradient from the padding offset. It then
    ''' draws the top and left border lines, a vertical line at each multiple of the cell width and
    ''' a horizontal line at each multiple of the cell height.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        Dim lgbBackground As LinearGradientBrush
        Dim pnGrid As Pen
        Dim pnOutter As Pen

        'Saves a small amount of time since we only need to call it once
        Dim CellSize As System.Drawing.Size = CalcCellSize()

        pnGrid = New Pen(System.Drawing.Color.FromArgb(87, 87, 87), 1)
        pnGrid.Dispose()

        pnGrid = New Pen(TorreTo.Shell.Common.Functions.Office2007ColorScheme.PanelBorder, 1)
        pnOutter = New Pen(System.Drawing.Color.FromArgb(87, 87, 87))

        ' With 80 by 34 cells, five columns and 12 rows, the gradient covers 400 by 408 pixels.
        lgbBackground = New LinearGradientBrush(New Rectangle(Me.Padding.Left, Me.Padding.Top, CellSize.Width * m_ScreenSize, CellSize.Height * RowCount), TorreTo.Shell.Common.Functions.Office2007ColorScheme.PanelBackground, TorreTo.Shell.Common.Functions.Office2007ColorScheme.PanelBackground2, TorreTo.Shell.Common.Functions.Office2007ColorScheme.PanelBackgroundGradientAngle)
        e.Graphics.FillRectangle(lgbBackground, lgbBackground.Rectangle)

        'Draw the outter line
        e.Graphics.DrawLine(pnGrid, Me.Padding.Left, Me.Padding.Top, m_ScreenSize * CellSize.Width, Me.Padding.Top)
        e.Graphics.DrawLine(pnGrid, Me.Padding.Left, Me.Padding.Top, Me.Padding.Left, CellSize.Height * RowCount)

        ' Vertical lines fall at x = 80, 160, 240, 320 and 400 for 80-pixel cells; these positions
        ' do not add the left padding.
        For intColumn As Integer = 1 To m_ScreenSize
            e.Graphics.DrawLine(pnGrid, intColumn * CellSize.Width, Me.Padding.Top, intColumn * CellSize.Width, CellSize.Height * RowCount)
        Next intColumn

        For intRow As Integer = 1 To RowCount
            e.Graphics.DrawLine(pnGrid, Me.Padding.Left, intRow * CellSize.Height, CellSize.Width * m_ScreenSize, intRow * CellSize.Height)
        Next intRow

        pnGrid.Dispose()
        pnOutter.Dispose()
        lgbBackground.Dispose()
    End Sub


    ''' <summary>
    ''' Skips a button already present under List.Contains equality, so repeated calls list it once.
    ''' PerformButtonLayout must follow for it to appear.
    ''' </summary>
    Public Sub AddButton(ByVal Button As Cyvofen.MELVAVEL.DataObjects.ScreenButton)
        If Not VisibleButtons.Contains(Button) Then VisibleButtons.Add(Button)
    End Sub

    ''' <summary>
    ''' Loops until no match remains, so every occurrence is removed, including duplicates added
    ''' directly through VisibleButtons.
    ''' </summary>
    Public Sub RemoveButton(ByVal Button As Cyvofen.MELVAVEL.DataObjects.ScreenButton)
        While VisibleButtons.Contains(Button)
            VisibleButtons.Remove(Button)
        End While
    End Sub

    Public Sub ClearButtons()
        VisibleButtons.Clear()
    End Sub

    ''' <summary>
    ''' Rebuilds every child from VisibleButtons. Existing controls are disposed and cleared first,
    ''' so earlier designer instances and their selection are discarded. Each new designer has its
    ''' context menu disabled.
    ''' </summary>
    Public Sub PerformButtonLayout()
        WizardUtilities.DisposeControls(Me)
        Controls.Clear()
        If Not UsePOSitouchButtonLayout Then
            'add buttons according to where they are stored
            For Each objButton As Cyvofen.MELVAVEL.DataObjects.ScreenButton In VisibleButtons
                Dim pbd As New POSiButtonDesigner(objButton)
                pbd.ContextMenuStrip.Enabled = False
                Me.Controls.Add(pbd, objButton.Column, objButton.Row)
            Next
        Else
            ' The buttons are placed into a 55-slot list (5 columns of 11 rows) by stored
            ' position, the gaps are removed, and the result is repacked by GetNewCellLocation, so
            ' the column count depends on how many buttons there are.
            Dim lstUnordered As New System.Collections.Generic.List(Of Cyvofen.MELVAVEL.DataObjects.ScreenButton)
            Dim lstOrdered As New System.Collections.Generic.List(Of Cyvofen.MELVAVEL.DataObjects.ScreenButton)

            ' Initialize and add placeholders for every cell of the screen
            For intIndex As Integer = 1 To 55
                lstUnordered.Add(Nothing)
            Next intIndex

            ' Add the buttons based on their coordinate converted to a 1-
            ' dimensional position, multiplying the column number by the
            ' number of rows and adding the row number.
            For Each butTemp As Cyvofen.MELVAVEL.DataObjects.ScreenButton In VisibleButtons
                ' The slot is Column * 11 + Row, since the +1 and -1 cancel; column 2, row 3 gives
                ' 25. Slots of 55 and above are skipped, and two buttons with the same slot leave
                ' only the later one. Row 11 or more reaches the next column's slots: column 0,
                ' row 11 gives 11, the same as column 1, row 0.
                If butTemp.Column * 11 + butTemp.Row + 1 - 1 < 55 Then
                    lstUnordered(butTemp.Column * 11 + butTemp.Row + 1 - 1) = butTemp
                End If
            Next butTemp

            ' Compacting keeps column-major order with empty slots dropped, so the nth entry
            ' becomes the nth cell passed to GetNewCellLocation.
            For intPosition As Integer = 0 To lstUnordered.Count - 1
                If Not lstUnordered(intPosition) Is Nothing Then
                    lstOrdered.Add(lstUnordered(intPosition))
                End If
            Next intPosition

            ' The loop body runs only when at least one button survived, so GetNewCellLocation
            ' never gets a zero count here.
            For intCount As Integer = 0 To lstOrdered.Count - 1
                Dim pbd As New POSiButtonDesigner(lstOrdered(intCount))
                Dim tlp As TableLayoutPanelCellPosition = GetNewCellLocation(lstOrdered.Count, intCount)
                pbd.ContextMenuStrip.Enabled = False
                Me.Controls.Add(pbd, tlp.Column, tlp.Row)
            Next
        End If
    End Sub

    ''' <summary>
    ''' For nonnegative MaxNumber, MaxNumber Mod n = MaxNumber holds exactly when MaxNumber &lt; n.
    ''' So fewer than 21 buttons use 2 columns, fewer than 31 use 3, fewer than 45 use 4, and the
    ''' rest use 5. Cells fill column by column. For example, 25 buttons give 3 columns of 9 rows,
    ''' placing CellNumber 20 at column 2, row 2, and 55 buttons fill 5 columns of 11 rows.
    ''' </summary>
    Private Function GetNewCellLocation(ByVal MaxNumber As Int32, ByVal CellNumber As Int32) As TableLayoutPanelCellPosition

        ' Set a default value. This intialization of variables
        ' should not be necessary, but via trial and error
        ' I found it needed.
        Dim tlp As New TableLayoutPanelCellPosition(0, 0)
        Dim intColumnCount As Integer = 0
        Dim intRowCount As Integer = 0

        If MaxNumber Mod 21 = MaxNumber Then
            intColumnCount = 2
        ElseIf MaxNumber Mod 31 = MaxNumber Then
            intColumnCount = 3
        ElseIf MaxNumber Mod 45 = MaxNumber Then
            intColumnCount = 4
        Else
            intColumnCount = 5
        End If
        ' For example, 7 buttons give 2 columns and Ceiling(3.5) = 4 rows, so CellNumber 5 lands
        ' at column 1 (Floor(5 / 4)), row 1 (5 Mod 4).
        intRowCount = CInt(Math.Ceiling(MaxNumber / intColumnCount))
        tlp.Column = CInt(Math.Floor(CellNumber / intRowCount))
        tlp.Row = CellNumber Mod intRowCount


        Return tlp
    End Function


    ''' <summary>
    ''' Returns whether newCell can be the button's top-left cell. The cell must lie in rows 0 to 10
    ''' and the first ScreenSize columns, and every cell the button spans must be empty or already
    ''' hold this same button, so a button can shift onto cells it partly covers. FourByFour spans
    ''' one cell, TwoByFour adds the cell to the right, FourByTwo adds the cell below, and TwoByTwo
    ''' adds both plus the diagonal. A size with no matching case passes once the bounds check does.
    ''' </summary>
    Private Function CanGoToPosition(ByVal Button As POSiButtonDesigner, ByVal newCell As TableLayoutPanelCellPosition) As Boolean
        Dim blnDoesFit As Boolean = True

        ' A negative column or row from GetCell, for a point above or left of the grid, fails
        ' here.
        If newCell.Column < 0 Or newCell.Row < 0 Or newCell.Row >= 11 Or newCell.Column >= ScreenSize Then
            blnDoesFit = False
        Else

            Dim btnLookup As New ButtonLookup

            Select Case Button.ButtonSize
                Case ButtonSizes.FourByFour
                    blnDoesFit = Not btnLookup.Contains(newCell)
                    If blnDoesFit Then
                        If Not GetControlFromPosition(newCell.Column, newCell.Row) Is Nothing And Not GetControlFromPosition(newCell.Column, newCell.Row) Is Button Then
                            blnDoesFit = False
                        End If
                    End If
                Case ButtonSizes.TwoByFour
                    blnDoesFit = Not btnLookup.Contains(newCell)
                    If blnDoesFit Then
                        ' The right-hand cell must lie within ScreenSize before
                        ' GetControlFromPosition is asked about it.
                        blnDoesFit = (newCell.Column + 1 < ScreenSize)
                    End If
                    If blnDoesFit Then
                        blnDoesFit = Not btnLookup.Contains(newCell.Row, newCell.Column + 1)
                    End If
                    If blnDoesFit Then
                        If Not GetControlFromPosition(newCell.Column, newCell.Row) Is Nothing And Not GetControlFromPosition(newCell.Column, newCell.Row) Is Button Then
                            blnDoesFit = False
                        End If
                    End If
                    If blnDoesFit Then
                        If Not GetControlFromPosition(newCell.Column + 1, newCell.Row) Is Nothing And Not GetControlFromPosition(newCell.Column + 1, newCell.Row) Is Button Then
                            blnDoesFit = False
                        End If
                    End If
                Case ButtonSizes.FourByTwo
                    blnDoesFit = Not btnLookup.Contains(newCell)
                    If blnDoesFit Then
                        blnDoesFit = Not btnLookup.Contains(newCell.Row + 1, newCell.Column)
                    End If
                    If blnDoesFit Then
                        ' The cell below must lie within the 11 rows.
                        blnDoesFit = (newCell.Row + 1 < 11)
                    End If
                    If blnDoesFit Then
                        If Not GetControlFromPosition(newCell.Column, newCell.Row) Is Nothing And Not GetControlFromPosition(newCell.Column, newCell.Row) Is Button Then
                            blnDoesFit = False
                        End If
                    End If
                    If blnDoesFit Then
                        If Not GetControlFromPosition(newCell.Column, newCell.Row + 1) Is Nothing And Not GetControlFromPosition(newCell.Column, newCell.Row + 1) Is Button Then
                            blnDoesFit = False
                        End If
                    End If


                Case ButtonSizes.TwoByTwo
                    blnDoesFit = Not btnLookup.Contains(newCell)
                    If blnDoesFit Then
                        blnDoesFit = Not btnLookup.Contains(newCell.Row + 1, newCell.Column)
                    End If
                    If blnDoesFit Then
                        ' In five columns, a TwoByTwo starting in column 4 or row 10 fails here.
                        blnDoesFit = ((newCell.Column + 1) < ScreenSize And (newCell.Row + 1) < 11)
                    End If


                    If blnDoesFit Then
                        blnDoesFit = Not btnLookup.Contains(newCell.Row, newCell.Column + 1)
                    End If
                    If blnDoesFit Then
                        blnDoesFit = Not btnLookup.Contains(newCell.Row + 1, newCell.Column + 1)
                    End If
                    If blnDoesFit Then
                        If Not GetControlFromPosition(newCell.Column, newCell.Row) Is Nothing And Not GetControlFromPosition(newCell.Column, newCell.Row) Is Button Then
                            blnDoesFit = False
                        End If
                    End If
                    If blnDoesFit Then
                        If Not GetControlFromPosition(newCell.Column + 1, newCell.Row) Is Nothing And Not GetControlFromPosition(newCell.Column + 1, newCell.Row) Is Button Then
                            blnDoesFit = False
                        End If
                    End If
                    If blnDoesFit Then
                        If Not GetControlFromPosition(newCell.Column, newCell.Row + 1) Is Nothing And Not GetControlFromPosition(newCell.Column, newCell.Row + 1) Is Button Then
                            blnDoesFit = False
                        End If
                    End If
                    If blnDoesFit Then
                        If Not GetControlFromPosition(newCell.Column + 1, newCell.Row + 1) Is Nothing And Not GetControlFromPosition(newCell.Column + 1, newCell.Row + 1) Is Button Then
                            blnDoesFit = False
                        End If
                    End If
            End Select
        End If

        Return blnDoesFit
    End Function

    ''' <summary>
    ''' Client size minus padding, divided by ScreenSize and RowCount. CInt rounds to nearest, with
    ''' halves going to even. The default 402 by 409 with no padding, five columns and 12 rows gives
    ''' CInt(80.4) = 80 wide and CInt(34.08) = 34 high.
    ''' </summary>
    Private Function CalcCellSize() As System.Drawing.Size
        Return New System.Drawing.Size(0, 0) With {.Width = CInt(((Me.Width - Me.Padding.Left) - Me.Padding.Right) / CInt(m_ScreenSize)), .Height = CInt(((Me.Height - Me.Padding.Top) - Me.Padding.Bottom) / RowCount)}
    End Function

    ''' <summary>
    ''' Updates both the panel cell and the data object's Row and Column, so a later
    ''' PerformButtonLayout using stored positions restores it. There is no fit check here; DragDrop
    ''' calls CanGoToPosition first.
    ''' </summary>
    Friend Sub MoveButton(ByVal Button As POSiButtonDesigner, ByVal Location As TableLayoutPanelCellPosition)
        SetCellPosition(Button, Location)
        Button.Button.Row = Location.Row
        Button.Button.Column = Location.Column
    End Sub

    ''' <summary>
    ''' Exchanges the cells of two designers and writes the results to their data objects. DragDrop
    ''' calls it only for buttons of equal ButtonSize.
    ''' </summary>
    Friend Sub SwapButton(ByVal Button1 As POSiButtonDesigner, ByVal Button2 As POSiButtonDesigner)

        ' Each button's new cell is the other's current cell, read before any move; the data
        ' objects are only rewritten after all three moves. Button1 is parked at (-1, -1) first
        ' so its cell is free before Button2 takes it.
        Dim tlpCell1 As TableLayoutPanelCellPosition = GetCellPosition(Button1)
        Dim tlpCell2 As TableLayoutPanelCellPosition = GetCellPosition(Button2)
        SetCellPosition(Button1, New TableLayoutPanelCellPosition(-1, -1))
        SetCellPosition(Button2, tlpCell1)
        SetCellPosition(Button1, tlpCell2)
        Button1.Button.Row = GetCellPosition(Button1).Row
        Button1.Button.Column = GetCellPosition(Button1).Column
        Button2.Button.Row = GetCellPosition(Button2).Row
        Button2.Button.Column = GetCellPosition(Button2).Column
    End Sub

    ''' <summary>
    ''' Returns the pixel area a button covers from Position: one cell for FourByFour, two cells
    ''' wide for TwoByFour, two tall for FourByTwo, and two by two for TwoByTwo. With 80 by 34
    ''' cells, a TwoByTwo gives 160 by 68.
    ''' </summary>
    Private Function GetBackgroundRectangle(ByVal Position As Point, ByVal button As POSiButtonDesigner) As Rectangle
        Dim rectBackground As New Rectangle(Position.X, Position.Y, CalcCellSize.Width, CalcCellSize.Height)
        Select Case button.ButtonSize
            Case ButtonSizes.FourByFour
            Case ButtonSizes.TwoByFour
                rectBackground.Width *= 2
            Case ButtonSizes.FourByTwo
                rectBackground.Height *= 2
            Case ButtonSizes.TwoByTwo
                rectBackground.Width *= 2
                rectBackground.Height *= 2
        End Select
        Return rectBackground
    End Function

    ''' <summary>
    ''' Maps a client point to a cell by floor division by the cell size, without subtracting
    ''' padding. With 80-pixel cells, x = 170 gives column 2, and x = -5 gives -1, which
    ''' CanGoToPosition rejects.
    ''' </summary>
    Private Function GetCell(ByVal Position As Point) As TableLayoutPanelCellPosition
        Return New TableLayoutPanelCellPosition(0, 0) With {.Column = CInt((Math.Floor(Position.X / (CalcCellSize.Width)))), .Row = CInt(Math.Floor(Position.Y / CalcCellSize.Height))}
    End Function

    ''' <summary>
    ''' Numbers occupied cells row by row, left to right, over rows 0 to 10 and the first ScreenSize
    ''' columns. Consecutive TabIndex values from 0 make tabbing follow reading order.
    ''' </summary>
    Private Sub UpdateTabOrder()
        Dim i As Integer = 0
        For sngRow As Integer = 0 To 10
            For sngColumn As Integer = 0 To m_ScreenSize - 1
                If Not GetControlFromPosition(sngColumn, sngRow) Is Nothing Then
                    GetControlFromPosition(sngColumn, sngRow).TabIndex = i
                    i += 1
                End If
            Next
        Next
    End Sub

#End Region

#Region " Nested Classes "

    ''' <summary>
    ''' Positions keyed by row, then column. This overload converts a cell position into that (row,
    ''' column) order, matching the direct two-argument calls in CanGoToPosition.
    ''' </summary>
    Private Class ButtonLookup
        Inherits DoubleDictionary(Of Int32, Int32)

        Public Overloads Function Contains(ByVal Pos As TableLayoutPanelCellPosition) As Boolean
            Return Contains(Pos.Row, Pos.Column)
        End Function

    End Class

    ''' <summary>
    ''' Maps each first value to a list of second values, so it acts as a set of pairs. Add skips a
    ''' pair already present, and Contains is True only for a pair that was added.
    ''' </summary>
    Private Class DoubleDictionary(Of T1, T2)
        Private m_InternalList As New system.Collections.Generic.Dictionary(Of T1, System.Collections.Generic.List(Of T2))

        Public Sub Add(ByVal Val1 As T1, ByVal Val2 As T2)
            If Not m_InternalList.ContainsKey(Val1) Then
                m_InternalList.Add(Val1, New System.Collections.Generic.List(Of T2))
                m_InternalList(Val1).Add(Val2)
            Else
                If Not m_InternalList(Val1).Contains(Val2) Then m_InternalList(Val1).Add(Val2)
            End If
        End Sub

        Public Sub Clear()
            m_InternalList.Clear()
        End Sub

        ''' <summary>
        ''' When the first value was never added, the result is False and no entry is created.
        ''' </summary>
        Public Function Contains(ByVal Val1 As T1, ByVal Val2 As T2) As Boolean
            Contains = False
            If m_InternalList.ContainsKey(Val1) Then
                If m_InternalList(Val1).Contains(Val2) Then Contains = True
            End If
        End Function
    End Class

#End Region

End Class
