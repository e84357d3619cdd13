' Stand-in for the style and colour types and the enums of the DevComponents DotNetBar library
' (ElementStyle, ItemStyle, ColorEx, ColorScheme, eDotNetBarStyle ...): plain holders of the values
' the forms set; the stand-in controls paint with WinForms' own look.

Namespace DotNetBar

    Public Enum eDotNetBarStyle
        Office2007
    End Enum

    Public Enum eOrientation
        Horizontal
        Vertical
    End Enum

    Public Enum eTooltipColor
        Office2003
        Office2007
        Office2007Yellow
    End Enum

    Public Enum eButtonStyle
        ImageAndText
    End Enum

    Public Enum eBorderType
        None
        SingleLine
        RaisedInner
    End Enum

    Public Enum eMenuVisibility
        VisibleAlways
    End Enum

    Public Enum eImagePosition
        Top
    End Enum

    Public Enum eColorSchemePart
        PanelBackground
        PanelBackground2
        PanelText
        PanelBorder
        ItemText
        BarDockedBorder
    End Enum

    Public Enum eButtonColor
        OrangeWithBackground
    End Enum

    Public Enum eHotTrackingStyle
        Image
    End Enum

    Public Enum eHorizontalItemsAlignment
        Center
        Right
    End Enum

    Public Enum eBarType
        StatusBar
    End Enum

    Public Enum eBorderSide
        Bottom
    End Enum

    ''' <summary>Style class name of an element (e.g. "TextBoxBorder").</summary>
    Public Class ElementStyle
        Public Property [Class] As String = String.Empty
    End Class

    ''' <summary>A colour that may follow a part of the colour scheme.</summary>
    Public Class ColorEx
        Public Property Color As Color = Color.Empty
        Public Property ColorSchemePart As eColorSchemePart
    End Class

    ''' <summary>Look of a panel or its title.</summary>
    Public Class ItemStyle
        Public Property Alignment As StringAlignment
        Public ReadOnly Property BackColor1 As New ColorEx
        Public ReadOnly Property BackColor2 As New ColorEx
        Public ReadOnly Property BorderColor As New ColorEx
        Public ReadOnly Property ForeColor As New ColorEx
        Public Property Border As eBorderType
        Public Property GradientAngle As Integer
    End Class

    ''' <summary>Colours of the Office 2007 look.</summary>
    Public Class ColorScheme
        Public Property ItemDesignTimeBorder As Color = SystemColors.ControlDark
        Public Property PanelBorder As Color = Color.FromArgb(101, 147, 207)
        Public Property PanelBackground As Color = Color.FromArgb(227, 239, 255)
        Public Property PanelBackground2 As Color = Color.FromArgb(175, 210, 255)
        Public Property PanelBackgroundGradientAngle As Integer = 90
        Public Property ItemPressedBackground As Color = Color.FromArgb(248, 181, 106)
        Public Property ItemPressedBackground2 As Color = Color.FromArgb(255, 208, 134)
        Public Property ItemPressedBackgroundGradientAngle As Integer = 90
    End Class

    ''' <summary>Arguments of CheckBoxItem.CheckedChanged.</summary>
    Public Class CheckBoxChangeEventArgs
        Inherits EventArgs
    End Class

End Namespace
