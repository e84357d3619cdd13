' Previews one POS button's text and color on five sample buttons (two normal, tall, wide and
' quad) and lets the user pick the color from a combo box. Text is set directly or mirrored from a
' bound TextBox, and every change is copied to all five previews. The colors come from
' ConceptColors, which LoadPosiColors puts into cmbPosiColors. Picking an entry stores its index
' as CellColor, raises ButtonCellColorChanged and recolors the previews. Each visibility change
' rebuilds a bold preview font and refits the combo box width.
Imports System.ComponentModel
Imports CyvoFen.MELVAVEL.DataObjects.ButtonProperties
Imports TorreTo.Shell

Public Class POSiButtonConfig
    Inherits UserControl

    Public Event ButtonCellColorChanged(ByVal NewColor As Integer)

    Private m_ConceptColors As List(Of KeyValuePair(Of Color, String))

    Public Property ConceptColors() As List(Of KeyValuePair(Of Color, String))
        Get
            If m_ConceptColors Is Nothing Then
                ' The first read fills the list from POSiButtonColors, so LoadPosiColors works
                ' even if the setter was never used.
                m_ConceptColors = POSiButtonColors.ToDictionary().ToList()
            End If
            Return m_ConceptColors
        End Get
        Set(value As List(Of KeyValuePair(Of Color, String)))
            m_ConceptColors = value
            ' Reloading keeps the combo items in step with the new list and reselects CellColor if
            ' the list has that index.
            LoadPosiColors()
        End Set
    End Property

    Private m_CellColor As Integer = 0
    <Category("Default"), Description("Gets or Sets the Button Cell Color"), Browsable(True)>
    Public Property CellColor As Integer
        Get
            Return m_CellColor
        End Get
        Set(ByVal value As Integer)
            m_CellColor = value
            ' If the combo is still empty, it is filled first so that the index below has an item
            ' to select.
            If cmbPosiColors.Items.Count = 0 Then LoadPosiColors()
            ' Only indexes 0 to 15 move the selection; a value such as 20 is stored but the combo
            ' keeps its current item.
            If m_CellColor <= 15 And m_CellColor >= 0 Then
                If cmbPosiColors IsNot Nothing AndAlso cmbPosiColors.Items.Count > 0 Then
                    cmbPosiColors.SelectedIndex = m_CellColor
                End If
            End If
        End Set
    End Property

    Private m_Text As String = String.Empty
    <Category("Default"), Description("Gets or Sets the Button Text"), Browsable(True), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
    Public Overrides Property Text As String
        Get
            Return m_Text
        End Get
        Set(ByVal value As String)
            m_Text = value
            ' If copying the text to the previews throws, the stored text falls back to empty.
            Try
                OnTextUpdated()
            Catch ex As Exception
                m_Text = String.Empty
            End Try
        End Set
    End Property

    Private m_BindableTextBox As TextBox = Nothing
    <Category("Default"), Description("Gets or Sets a textbox for this control to bind with for the Button Text"), Browsable(True)>
    Public Property BindableTextBox As TextBox
        Get
            Return m_BindableTextBox
        End Get
        Set(ByVal value As TextBox)
            ' The handler is detached from the previous TextBox so that box no longer drives this
            ' control's text.
            If m_BindableTextBox IsNot Nothing Then
                RemoveHandler m_BindableTextBox.TextChanged, AddressOf BindableTextBoxTextChanged
            End If
            m_BindableTextBox = value
            If m_BindableTextBox IsNot Nothing Then
                AddHandler m_BindableTextBox.TextChanged, AddressOf BindableTextBoxTextChanged
            End If
        End Set
    End Property

    Public Sub LoadPosiColors()
        cmbPosiColors.Items.Clear()
        For Each cColor As KeyValuePair(Of Color, String) In ConceptColors
            cmbPosiColors.Items.Add(New POSButtonComboBox.POSButtonComboItem(cColor.Key, cColor.Value))
        Next
        ' The index is selected only when the list has an entry there, for example CellColor 3
        ' needs at least four colors; selecting fires SelectedIndexChanged, which recolors the
        ' previews.
        If ConceptColors.Count > CellColor Then cmbPosiColors.SelectedIndex = CellColor
    End Sub

    Private Sub OnTextUpdated()
        posiButtonNormal1.Text = Text
        posiButtonNormal2.Text = Text
        posiButtonTall.Text = Text
        posiButtonWide.Text = Text
        posiButtonQuad.Text = Text
    End Sub

    Private Sub OnColorUpdated(ByVal NewColor As Color)
        posiButtonNormal1.BackColor = NewColor
        posiButtonNormal2.BackColor = NewColor
        posiButtonTall.BackColor = NewColor
        posiButtonWide.BackColor = NewColor
        posiButtonQuad.BackColor = NewColor
    End Sub

    Private Sub OnFontUpdated(ByVal NewFont As Font)
        posiButtonNormal1.Font = NewFont
        posiButtonNormal2.Font = NewFont
        posiButtonTall.Font = NewFont
        posiButtonWide.Font = NewFont
        posiButtonQuad.Font = NewFont
    End Sub

    Private Sub BindableTextBoxTextChanged(ByVal sender As Object, ByVal e As EventArgs)
        If sender IsNot Nothing Then
            ' Going through the Text property rather than the field means the previews update too.
            Me.Text = DirectCast(sender, Control).Text
        End If
    End Sub

    Private Sub POSiButtonConfig_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        cmbPosiColors.Width = Me.Width
    End Sub

    ''' <summary>
    ''' Holds the bold font this control created for the previews, so it can be disposed when
    ''' replaced.
    ''' </summary>
    Private m_PreviewFont As Font = Nothing

    Private Sub POSiButtonConfig_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        Dim oldFont As Font = m_PreviewFont
        If Me.Font IsNot Nothing Then
            m_PreviewFont = New Font(Me.Font, FontStyle.Bold)
        Else
            m_PreviewFont = New Font(Control.DefaultFont, FontStyle.Bold)
        End If
        OnFontUpdated(m_PreviewFont)
        ' .NET keeps a control's font when the new one is equal to it, so the old font may still be
        ' in use.
        If oldFont IsNot Nothing AndAlso oldFont IsNot posiButtonNormal1.Font Then oldFont.Dispose()
        ' Refits the combo box to the control width, since the control's size may have changed
        ' while it was hidden.
        POSiButtonConfig_SizeChanged(Nothing, Nothing)
    End Sub

    Private Sub cmbPosiColors_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPosiColors.SelectedIndexChanged
        Try
            If cmbPosiColors.SelectedItem IsNot Nothing Then
                Dim cItem As POSButtonComboBox.POSButtonComboItem = DirectCast(cmbPosiColors.SelectedItem, POSButtonComboBox.POSButtonComboItem)
                ' The event is raised before m_CellColor is updated, so a handler that reads
                ' CellColor still sees the previous index.
                RaiseEvent ButtonCellColorChanged(cmbPosiColors.SelectedIndex)
                m_CellColor = cmbPosiColors.SelectedIndex
                OnColorUpdated(cItem.Color)
                cItem = Nothing
            End If
        Catch ex As Exception

        End Try

    End Sub

End Class
