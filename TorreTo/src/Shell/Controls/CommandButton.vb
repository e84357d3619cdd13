Namespace Shell

    ''' <summary>
    ''' A command link: an image, a bold caption and a description below it, highlighted under the
    ''' mouse. With StretchToFit it keeps the width of its parent's client area.
    ''' </summary>
    Public Class CommandButton
        Inherits Control

        Private m_Image As Image
        Private m_Description As String = String.Empty
        Private m_StretchToFit As Boolean
        ''' <summary>
        ''' True between MouseEnter and MouseLeave. Together with m_Pressed, it decides whether
        ''' OnPaint draws the highlight and which fill it uses.
        ''' </summary>
        Private m_Hot As Boolean
        Private m_Pressed As Boolean

        Public Sub New()
            ' UserPaint with double buffering and ResizeRedraw repaints the whole face on every
            ' resize without flicker. SupportsTransparentBackColor is required before BackColor
            ' can be set to Transparent below.
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint Or ControlStyles.SupportsTransparentBackColor, True)
            Cursor = Cursors.Hand
            BackColor = Color.Transparent
        End Sub

        Protected Overrides ReadOnly Property DefaultSize As Size
            Get
                Return New Size(400, 64)
            End Get
        End Property

        Public Property Image As Image
            Get
                Return m_Image
            End Get
            Set(ByVal value As Image)
                m_Image = value
                Invalidate()
            End Set
        End Property

        ''' <summary>Set by the designers (always to Nothing); the Image is shown.</summary>
        Public Property ClickImage As Image

        Public Property Description As String
            Get
                Return m_Description
            End Get
            Set(ByVal value As String)
                ' Nothing is stored as an empty string, so OnPaint can draw the description
                ' without a null check.
                m_Description = If(value, String.Empty)
                Invalidate()
            End Set
        End Property

        Public Property StretchToFit As Boolean
            Get
                Return m_StretchToFit
            End Get
            Set(ByVal value As Boolean)
                m_StretchToFit = value
                ' Turning the flag on resizes at once when a parent already exists; turning it off
                ' leaves the current width as it is.
                Stretch()
            End Set
        End Property

        Protected Overrides Sub OnParentChanged(ByVal e As EventArgs)
            MyBase.OnParentChanged(e)
            If Parent IsNot Nothing Then
                ' Removing before adding keeps a single subscription when the control is
                ' reparented to the same parent, so Stretch is not run twice per resize.
                RemoveHandler Parent.Resize, AddressOf Parent_Resize
                AddHandler Parent.Resize, AddressOf Parent_Resize
            End If
            Stretch()
        End Sub

        Private Sub Parent_Resize(ByVal sender As Object, ByVal e As EventArgs)
            ' A former parent keeps its subscription, because only the current parent is
            ' unsubscribed before the handler is re-added. This check ignores Resize events from
            ' any parent other than the current one.
            If sender Is Parent Then Stretch()
        End Sub

        Private Sub Stretch()
            If Not m_StretchToFit OrElse Parent Is Nothing Then Return
            ' Example: a parent client width of 500, with padding of 10 on each side and a margin
            ' of 3 on each side, gives 474. If a vertical scroll bar is visible, its width is also
            ' taken off. A result of zero or less leaves Width unchanged.
            Dim w As Integer = Parent.ClientSize.Width - Parent.Padding.Horizontal - Margin.Horizontal
            If TypeOf Parent Is ScrollableControl AndAlso DirectCast(Parent, ScrollableControl).VerticalScroll.Visible Then w -= SystemInformation.VerticalScrollBarWidth
            If w > 0 Then Width = w
        End Sub

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
            MyBase.OnMouseEnter(e)
            m_Hot = True
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
            MyBase.OnMouseLeave(e)
            m_Hot = False
            m_Pressed = False
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            m_Pressed = True
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            m_Pressed = False
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            ' One pixel smaller than the client size so that DrawRectangle's outline stays inside
            ' the control.
            Dim r As New Rectangle(0, 0, Width - 1, Height - 1)
            ' A pressed button gets the darker fill (220,235,252) and a hovered one the lighter
            ' fill (240,246,253); both share the same border. A disabled button never shows a
            ' highlight.
            If Enabled AndAlso (m_Hot OrElse m_Pressed) Then
                Using b As New SolidBrush(If(m_Pressed, Color.FromArgb(220, 235, 252), Color.FromArgb(240, 246, 253))), p As New Pen(Color.FromArgb(180, 205, 235))
                    g.FillRectangle(b, r)
                    g.DrawRectangle(p, r)
                End Using
            End If
            Dim img As Image = m_Image
            Dim left As Integer = 8
            If img IsNot Nothing Then
                ' The image is scaled to a square of at most 48 px and at least 8 px shorter than
                ' the control. At the default height of 64 this gives a 48 px square at y = 8, and
                ' the text then starts at 8 + 48 + 8 = 64. Without an image the text starts at 8.
                Dim s As Integer = Math.Min(48, Height - 8)
                g.DrawImage(img, New Rectangle(8, (Height - s) \ 2, s, s))
                left = 8 + s + 8
            End If
            Dim textColor As Color = If(Enabled, ForeColor, SystemColors.GrayText)
            Using bold As New Font(Font, FontStyle.Bold)
                ' "Ag" includes an ascender and a descender, so th is the height of one bold line.
                ' The caption is drawn in that single line at y = 6, and the description starts
                ' directly below it.
                Dim th As Integer = TextRenderer.MeasureText(g, "Ag", bold).Height
                TextRenderer.DrawText(g, Text, bold, New Rectangle(left, 6, Width - left - 4, th), textColor, TextFormatFlags.EndEllipsis)
                ' The description fills the remaining height, less 8 px. It wraps at word
                ' boundaries and is cut with an ellipsis when it does not fit.
                TextRenderer.DrawText(g, m_Description, Font, New Rectangle(left, 6 + th, Width - left - 4, Height - th - 8), textColor, TextFormatFlags.WordBreak Or TextFormatFlags.EndEllipsis)
            End Using
        End Sub

    End Class

End Namespace
