' Stand-in for the DevComponents DotNetBar text box and list view (DotNetBar.Controls.TextBoxX,
' ListViewEx): the WinForms TextBox and ListView with the border style and watermark the forms set.

Namespace DotNetBar.Controls

    ''' <summary>A TextBox with a border style and a watermark shown while it is empty.</summary>
    Public Class TextBoxX
        Inherits TextBox

        Public ReadOnly Property Border As New ElementStyle

        ''' <summary>Hint shown (greyed) while the box is empty and not focused.</summary>
        Public Property WatermarkText As String = String.Empty

        Protected Overrides Sub WndProc(ByRef m As Message)
            MyBase.WndProc(m)
            Const WM_PAINT As Integer = &HF
            If m.Msg = WM_PAINT AndAlso TextLength = 0 AndAlso Not Focused AndAlso Not String.IsNullOrEmpty(WatermarkText) Then
                Using g As Graphics = CreateGraphics()
                    TextRenderer.DrawText(g, WatermarkText, Font, ClientRectangle, SystemColors.GrayText, TextFormatFlags.Left)
                End Using
            End If
        End Sub

    End Class

    ''' <summary>A ListView with a border style.</summary>
    Public Class ListViewEx
        Inherits ListView

        Public ReadOnly Property Border As New ElementStyle
    End Class

End Namespace
