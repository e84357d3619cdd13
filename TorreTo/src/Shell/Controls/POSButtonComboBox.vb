Namespace Shell

    ''' <summary>
    ''' A drop-down list of button colours: each item is drawn as a colour swatch and its name.
    ''' </summary>
    Public Class POSButtonComboBox
        Inherits ComboBox

        ''' <summary>One colour of the list.</summary>
        Public Class POSButtonComboItem

            Private ReadOnly m_Color As Color
            ''' <summary>
            ''' Used only by ToString, which GetItemText in OnDrawItem turns into the visible label.
            ''' </summary>
            Private ReadOnly m_Name As String

            Public Sub New(ByVal color As Color, ByVal name As String)
                m_Color = color
                m_Name = name
            End Sub

            Public ReadOnly Property Color As Color
                Get
                    Return m_Color
                End Get
            End Property

            Public Overrides Function ToString() As String
                Return m_Name
            End Function

        End Class

        Public Sub New()
            ' OwnerDrawFixed routes every item's painting through OnDrawItem. DropDownList
            ' prevents typing, so only colours in the list can be chosen.
            DrawMode = DrawMode.OwnerDrawFixed
            DropDownStyle = ComboBoxStyle.DropDownList
        End Sub

        Protected Overrides Sub OnDrawItem(ByVal e As DrawItemEventArgs)
            e.DrawBackground()
            ' An index of -1 is drawn when there is no item to show, such as an empty selection.
            ' Then only the background and focus rectangle are painted.
            If e.Index >= 0 Then
                Dim item As Object = Items(e.Index)
                ' The swatch is 24 px wide and inset 2 px within the item bounds. The label starts
                ' 4 px to the right of it.
                Dim swatch As New Rectangle(e.Bounds.X + 2, e.Bounds.Y + 2, 24, e.Bounds.Height - 4)
                ' Items of any other type get no swatch but still have their text drawn at the
                ' same offset.
                If TypeOf item Is POSButtonComboItem Then
                    Using b As New SolidBrush(DirectCast(item, POSButtonComboItem).Color)
                        e.Graphics.FillRectangle(b, swatch)
                    End Using
                    e.Graphics.DrawRectangle(Pens.Black, swatch)
                End If
                TextRenderer.DrawText(e.Graphics, GetItemText(item), e.Font, New Point(swatch.Right + 4, e.Bounds.Y + 1), e.ForeColor)
            End If
            e.DrawFocusRectangle()
            ' The base call raises DrawItem afterwards, so external handlers can draw on top of
            ' this painting.
            MyBase.OnDrawItem(e)
        End Sub

    End Class

End Namespace
