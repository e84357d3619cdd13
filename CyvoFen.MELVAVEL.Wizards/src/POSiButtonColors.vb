' Supplies a fixed palette of opaque button colors and turns them into lists and preview images.
' Each shared property rebuilds its color from RGB values on every read. ToDictionary and ToArray
' gather fifteen of those colors in one shared order, leaving out DarkBlue and Grey. ToDictionary
' also pairs each color with a display label. The ToImage overloads draw a color as a bitmap
' swatch: the plain ones fill the whole image, the ButtonSizes ones place a scaled rectangle
' inside a maximum-sized square, and the Integer overload feeds a square size into that path.
Imports Cyvofen.MELVAVEL.DataObjects

Public Class POSiButtonColors

    ''' <summary>
    ''' Three-argument FromArgb sets alpha to 255, so every palette color is fully opaque.
    ''' </summary>
    Public Shared ReadOnly Property Yellow() As System.Drawing.Color
        Get
            Return Color.FromArgb(214, 165, 41)
        End Get
    End Property

    Public Shared ReadOnly Property Orange() As System.Drawing.Color
        Get
            Return Color.FromArgb(198, 82, 16)
        End Get
    End Property

    Public Shared ReadOnly Property Red() As System.Drawing.Color
        Get
            Return Color.FromArgb(255, 16, 33)
        End Get
    End Property

    Public Shared ReadOnly Property Maroon() As System.Drawing.Color
        Get
            Return Color.FromArgb(156, 34, 57)
        End Get
    End Property

    Public Shared ReadOnly Property LightMagenta() As System.Drawing.Color
        Get
            Return Color.FromArgb(206, 33, 198)
        End Get
    End Property

    Public Shared ReadOnly Property Purple() As System.Drawing.Color
        Get
            Return Color.FromArgb(148, 0, 115)
        End Get
    End Property

    Public Shared ReadOnly Property Blue() As System.Drawing.Color
        Get
            Return Color.FromArgb(33, 57, 82)
        End Get
    End Property

    Public Shared ReadOnly Property DarkBlue() As System.Drawing.Color
        Get
            Return Color.FromArgb(66, 92, 120)
        End Get
    End Property

    Public Shared ReadOnly Property LightGreen() As System.Drawing.Color
        Get
            Return Color.FromArgb(82, 173, 123)
        End Get
    End Property

    Public Shared ReadOnly Property Green() As System.Drawing.Color
        Get
            Return Color.FromArgb(41, 107, 66)
        End Get
    End Property

    Public Shared ReadOnly Property LightCyan() As System.Drawing.Color
        Get
            Return Color.FromArgb(0, 165, 165)
        End Get
    End Property

    Public Shared ReadOnly Property DarkCyan() As System.Drawing.Color
        Get
            Return Color.FromArgb(107, 132, 132)
        End Get
    End Property

    Public Shared ReadOnly Property LightBlue() As System.Drawing.Color
        Get
            Return Color.FromArgb(0, 107, 165)
        End Get
    End Property

    Public Shared ReadOnly Property LightGrey() As System.Drawing.Color
        Get
            Return Color.FromArgb(99, 99, 99)
        End Get
    End Property

    Public Shared ReadOnly Property Grey() As System.Drawing.Color
        Get
            Return Color.FromArgb(96, 96, 96)
        End Get
    End Property

    Public Shared ReadOnly Property DarkGrey() As System.Drawing.Color
        Get
            Return Color.FromArgb(66, 66, 66)
        End Get
    End Property

    Public Shared ReadOnly Property Black() As System.Drawing.Color
        Get
            Return Color.FromArgb(49, 49, 49)
        End Get
    End Property

    Public Shared Function ToDictionary() As Dictionary(Of Color, String)
        ' A new dictionary is built on each call. Colors made by FromArgb compare by ARGB value,
        ' so adding a second color with the same RGB as an existing key would make Add throw; the
        ' fifteen values here are all distinct.
        Dim Dict As Dictionary(Of Color, String) = New Dictionary(Of Color, String)
        ' The label is display text and does not always match the property name: DarkCyan is
        ' labelled Cyan, Maroon is Red, Purple is Magenta, Orange is Brown and Red is Light Red.
        Dict.Add(Black, "Black")
        Dict.Add(Blue, "Blue")
        Dict.Add(Green, "Green")
        Dict.Add(DarkCyan, "Cyan")
        Dict.Add(Maroon, "Red")
        Dict.Add(Purple, "Magenta")
        Dict.Add(Orange, "Brown")
        Dict.Add(LightGrey, "Light Grey")
        Dict.Add(DarkGrey, "Dark Grey")
        Dict.Add(LightBlue, "Light Blue")
        Dict.Add(LightGreen, "Light Green")
        Dict.Add(LightCyan, "Light Cyan")
        Dict.Add(Red, "Light Red")
        Dict.Add(LightMagenta, "Light Magenta")
        Dict.Add(Yellow, "Yellow")
        Return Dict
    End Function


    Public Shared Function ToArray() As System.Drawing.Color()
        ' Lists the same fifteen colors in the same order as ToDictionary adds them, and returns a
        ' new array on each call.
        Dim Arr As List(Of Color) = New List(Of Color)
        Arr.Add(Black)
        Arr.Add(Blue)
        Arr.Add(Green)
        Arr.Add(DarkCyan)
        Arr.Add(Maroon)
        Arr.Add(Purple)
        Arr.Add(Orange)
        Arr.Add(LightGrey)
        Arr.Add(DarkGrey)
        Arr.Add(LightBlue)
        Arr.Add(LightGreen)
        Arr.Add(LightCyan)
        Arr.Add(Red)
        Arr.Add(LightMagenta)
        Arr.Add(Yellow)
        Return Arr.ToArray
    End Function

    'Create a 16x16 color swatch
    Public Shared Function ToImage(ByVal ColorToDraw As System.Drawing.Color) As System.Drawing.Image
        Return POSiButtonColors.ToImage(ColorToDraw, New Size(16, 16))
    End Function

    Public Shared Function ToImage(ByVal ColorToDraw As System.Drawing.Color, ByVal ImageSize As System.Drawing.Size) As System.Drawing.Image
        Dim Bmp As Bitmap = New Bitmap(ImageSize.Width, ImageSize.Height)
        Using g As Graphics = Graphics.FromImage(Bmp)
            ' The outline is black at alpha 125, so the border darkens the fill rather than hiding
            ' it. Using disposes the brush, pen and graphics but not the bitmap, which the caller
            ' receives.
            Using fillBrush As New SolidBrush(ColorToDraw), outlinePen As New Pen(System.Drawing.Color.FromArgb(125, 0, 0, 0))
                g.FillRectangle(fillBrush, New Rectangle(0, 0, ImageSize.Width, ImageSize.Height))
                ' A one-pixel pen paints on the rectangle's right and bottom edges, so shrinking
                ' by one keeps the border inside the bitmap: for 16 by 16 the outline spans pixels
                ' 0 to 15.
                g.DrawRectangle(outlinePen, New Rectangle(0, 0, ImageSize.Width - 1, ImageSize.Height - 1))
            End Using
        End Using
        Return Bmp
    End Function

    'Create color swatch that simulates the size of button based on the max image size
    Public Shared Function ToImage(ByVal ColorToDraw As System.Drawing.Color, ByVal MaxImageSize As System.Drawing.Size, ByVal ButtonSize As ButtonProperties.ButtonSizes)
        ' The bitmap always has the full maximum size; only the painted rectangle shrinks with the
        ' button size, and the rest stays transparent, showing the button's footprint within that
        ' square.
        Dim Bmp As Bitmap = New Bitmap(MaxImageSize.Width, MaxImageSize.Height)
        Dim DrawSize As System.Drawing.Size = New System.Drawing.Size
        ' A ButtonSizes value matching none of these four cases returns the bitmap unpainted.
        Select Case ButtonSize
            Case ButtonProperties.ButtonSizes.Quarter
                ' Here / yields a Double that is implicitly converted to Integer with banker's
                ' rounding: a width of 50 gives 25, and the offset 25 / 2 = 12.5 becomes 12.
                DrawSize = New System.Drawing.Size(MaxImageSize.Width / 2, MaxImageSize.Height / 2)
                Using g As Graphics = Graphics.FromImage(Bmp)
                    g.FillRectangle(Brushes.Transparent, New Rectangle(0, 0, MaxImageSize.Width, MaxImageSize.Height))
                    ' Offsetting by half the drawn size centres the rectangle: a 64 by 64 maximum
                    ' gives a 32 by 32 swatch at (16, 16).
                    g.FillRectangle(New Pen(ColorToDraw).Brush, New Rectangle(DrawSize.Width / 2, DrawSize.Height / 2, DrawSize.Width, DrawSize.Height))
                    g.DrawRectangle(New Pen(System.Drawing.Color.FromArgb(125, 0, 0, 0)), New Rectangle(DrawSize.Width / 2, DrawSize.Height / 2, DrawSize.Width, DrawSize.Height))
                End Using

            Case ButtonProperties.ButtonSizes.Wide
                ' Full width, half height, centred vertically: 64 by 64 gives a 64 by 32 band
                ' starting at y = 16.
                DrawSize = New System.Drawing.Size(MaxImageSize.Width, MaxImageSize.Height / 2)
                Using g As Graphics = Graphics.FromImage(Bmp)
                    g.FillRectangle(Brushes.Transparent, New Rectangle(0, 0, MaxImageSize.Width, MaxImageSize.Height))
                    g.FillRectangle(New Pen(ColorToDraw).Brush, New Rectangle(0, DrawSize.Height / 2, DrawSize.Width, DrawSize.Height))
                    g.DrawRectangle(New Pen(System.Drawing.Color.FromArgb(125, 0, 0, 0)), New Rectangle(0, DrawSize.Height / 2, DrawSize.Width, DrawSize.Height))
                End Using

            Case ButtonProperties.ButtonSizes.Tall
                ' Half width, full height, centred horizontally: 64 by 64 gives a 32 by 64 column
                ' starting at x = 16.
                DrawSize = New System.Drawing.Size(MaxImageSize.Width / 2, MaxImageSize.Height)
                Using g As Graphics = Graphics.FromImage(Bmp)
                    g.FillRectangle(Brushes.Transparent, New Rectangle(0, 0, MaxImageSize.Width, MaxImageSize.Height))
                    g.FillRectangle(New Pen(ColorToDraw).Brush, New Rectangle(DrawSize.Width / 2, 0, DrawSize.Width, DrawSize.Height))
                    g.DrawRectangle(New Pen(System.Drawing.Color.FromArgb(125, 0, 0, 0)), New Rectangle(DrawSize.Width / 2, 0, DrawSize.Width, DrawSize.Height))
                End Using

            ' The swatch covers the whole bitmap, leaving no transparent margin.
            Case ButtonProperties.ButtonSizes.Full
                Using g As Graphics = Graphics.FromImage(Bmp)
                    g.FillRectangle(New Pen(ColorToDraw).Brush, New Rectangle(0, 0, MaxImageSize.Width, MaxImageSize.Height))
                    g.DrawRectangle(New Pen(System.Drawing.Color.FromArgb(125, 0, 0, 0)), New Rectangle(0, 0, MaxImageSize.Width, MaxImageSize.Height))
                End Using

        End Select
        Return Bmp

    End Function

    ''' <summary>
    ''' Turns one integer into a square frame, so 48 gives a 48 by 48 maximum in which the
    ''' button-shaped swatch is placed.
    ''' </summary>
    Public Shared Function ToImage(ByVal ColorToDraw As System.Drawing.Color, ByVal SquareSize As Integer, ByVal ButtonSize As ButtonProperties.ButtonSizes) As System.Drawing.Image
        Return ToImage(ColorToDraw, New Size(SquareSize, SquareSize), ButtonSize)
    End Function
End Class
