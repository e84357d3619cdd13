Namespace Shell

    ''' <summary>
    ''' A touch-screen button as the point-of-sale terminal shows it: a rounded face in BackColor
    ''' with FormattedText centred in ForeColor, optionally over a drop shadow.
    ''' </summary>
    Public Class POSButton
        Inherits Control

        Private m_DropShadow As Boolean

        Public Sub New()
            ' These styles let OnPaint and OnPaintBackground draw the whole control themselves,
            ' double-buffered and redrawn on resize.
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint Or ControlStyles.SupportsTransparentBackColor, True)
        End Sub

        ''' <summary>The text as painted on the button (subclasses add line breaks).</summary>
        Public Overridable ReadOnly Property FormattedText As String
            Get
                ' OnPaint draws this value rather than Text. An override can therefore change what
                ' appears on the face without changing Text itself.
                Return Text
            End Get
        End Property

        Public Property DropShadow As Boolean
            Get
                Return m_DropShadow
            End Get
            Set(ByVal value As Boolean)
                m_DropShadow = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            Invalidate()
        End Sub

        ''' <summary>
        ''' Filling with the parent's BackColor makes the corners outside the rounded face, and the
        ''' area beside the shadow, match the surrounding surface. With no parent, nothing is
        ''' painted here.
        ''' </summary>
        Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
            If Parent IsNot Nothing Then
                Using b As New SolidBrush(Parent.BackColor)
                    e.Graphics.FillRectangle(b, ClientRectangle)
                End Using
            End If
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            ' With a shadow, the face shrinks by 3 px on the right and bottom, and the shadow is
            ' the same shape shifted 3 px down and right. Example: a 100×50 control gets a 96×46
            ' face at (0,0) and a shadow at (3,3).
            Dim off As Integer = If(m_DropShadow, 3, 0)
            Dim face As New Rectangle(0, 0, Width - 1 - off, Height - 1 - off)
            If m_DropShadow Then
                ' Black at alpha 96, so the background shows through the shadow partly.
                Using shadow As Drawing2D.GraphicsPath = RoundRect(New Rectangle(off, off, face.Width, face.Height)), b As New SolidBrush(Color.FromArgb(96, Color.Black))
                    g.FillPath(b, shadow)
                End Using
            End If
            ' The outline uses a darker shade of the face colour, so it follows whatever BackColor
            ' is set.
            Using path As Drawing2D.GraphicsPath = RoundRect(face), b As New SolidBrush(BackColor), p As New Pen(ControlPaint.Dark(BackColor))
                g.FillPath(b, path)
                g.DrawPath(p, path)
            End Using
            ' The text is centred in the face rectangle only, not over the shadow strip, and wraps
            ' at word boundaries.
            TextRenderer.DrawText(g, FormattedText, Font, face, ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.WordBreak)
        End Sub

        Private Shared Function RoundRect(ByVal r As Rectangle) As Drawing2D.GraphicsPath
            ' The corner diameter is a quarter of the shorter side, clamped to 2..12. Examples: a
            ' 96×46 face gives 11, a 200×100 face gives 12 (25 clamped), and a 6×6 face gives 2 (1
            ' raised).
            Dim d As Integer = Math.Max(2, Math.Min(12, Math.Min(r.Width, r.Height) \ 4))
            Dim path As New Drawing2D.GraphicsPath()
            ' Quarter arcs are added clockwise from the top-left corner, starting at 180°. The
            ' path joins consecutive arcs with straight edges, and CloseFigure closes the last
            ' side.
            path.AddArc(r.X, r.Y, d, d, 180, 90)
            path.AddArc(r.Right - d, r.Y, d, d, 270, 90)
            path.AddArc(r.Right - d, r.Bottom - d, d, d, 0, 90)
            path.AddArc(r.X, r.Bottom - d, d, d, 90, 90)
            path.CloseFigure()
            Return path
        End Function

    End Class

End Namespace
