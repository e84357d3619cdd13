' A Windows Forms user control that pairs an inner radio button (optValue) with a description
' label and a picture box, giving a large radio-style choice. The property setters push their
' values into those child controls. Changes to the inner button flow through OnCheckChanged, which
' unchecks every other control of exactly this type under the same parent, so siblings act as one
' group. OnImageChanged picks either the custom image, reduced to 32x32 when larger, or one of
' four built-in icons. It owns and disposes any thumbnail it creates.
Imports System
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports System.Drawing

<DefaultProperty("Text"), DefaultEvent("CheckChanged")> _
Public Class VistaRadioButton
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Raised from OnCheckChanged for every change of the inner button, unchecking included. One
    ''' user click can therefore raise it on this control and on the sibling being cleared.
    ''' </summary>
    Event CheckChanged(ByVal sender As Object, ByVal e As EventArgs)
    Event DescriptionChanged(ByVal sender As Object, ByVal e As EventArgs)

    Dim m_Text As String = String.Empty
    Dim m_Description As String = String.Empty
    Dim m_Image As Image = Nothing
    Dim m_Checked As Boolean = False
    Dim m_ImageType As ImageTypes = ImageTypes.Custom
    ''' <summary>
    ''' Thumbnail generated by OnImageChanged. It is owned by this control and disposed on the next
    ''' image change.
    ''' </summary>
    Dim m_Thumbnail As Image = Nothing

    ''' <summary>
    ''' Gets or Sets the Controls Text
    ''' </summary>
    <Category("Vista Radio Button"), _
    Description("Gets or Sets the Controls Text"), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible), Browsable(True)> _
    Public Overrides Property Text() As String
        Get
            Return m_Text
        End Get
        Set(ByVal value As String)
            m_Text = value
            ' Goes through the override below, which copies the text onto the inner radio button
            ' before the base event fires.
            OnTextChanged(EventArgs.Empty)
        End Set
    End Property

    ''' <summary>
    ''' Gets or Sets the Controls Description
    ''' </summary>
    <Category("Vista Radio Button"), _
    Description("Gets or Sets the Controls Description"), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible), Browsable(True)> _
    Public Property Description() As String
        Get
            Return m_Description
        End Get
        Set(ByVal value As String)
            m_Description = value
            OnDescriptionChanged(EventArgs.Empty)
        End Set
    End Property

    ''' <summary>
    ''' Gets or Sets the Image (a 32x32 png is recommended)
    ''' </summary>
    <Category("Vista Radio Button"), _
    Description("Gets or Sets the Image (a 32x32 png is recommended)"), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible), Browsable(True)> _
    Public Property Image() As Image
        Get
            Return m_Image
        End Get
        Set(ByVal value As Image)
            m_Image = value
            OnImageChanged(EventArgs.Empty)
        End Set
    End Property

    ''' <summary>
    ''' Gets or Sets the value indicating the control is checked.
    ''' </summary>
    <Category("Vista Radio Button"), _
   Description("Gets or Sets the value indicating the control is checked."), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible), DefaultValue(GetType(Boolean), "False"), Browsable(True)> _
   Public Property [Checked]() As Boolean
        Get
            Return m_Checked
        End Get
        Set(ByVal value As Boolean)
            m_Checked = value
            ' If the value differs, the inner button raises CheckedChanged. That runs
            ' OnCheckChanged, which re-reads m_Checked from optValue and may clear siblings, so
            ' setting True here also unchecks the rest of the group.
            optValue.Checked = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or Sets the value indicating whether to use an internal resource, or an external 'Custom' image.
    ''' </summary>
    <Category("Default"), _
  Description("Gets or Sets the value indicating whether to use an internal resource, or an external 'Custom' image."), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible), DefaultValue(GetType(ImageTypes), "Custom"), Browsable(True)> _
  Public Property ImageType() As ImageTypes
        Get
            Return m_ImageType
        End Get
        Set(ByVal value As ImageTypes)
            m_ImageType = value
            OnImageChanged(EventArgs.Empty)
        End Set
    End Property

    ''' <summary>
    ''' Every inner change is reported as coming from this control, so IsMe is always True on this
    ''' path.
    ''' </summary>
    Private Sub OnOptButtonChecked(ByVal sender As Object, ByVal e As EventArgs) Handles optValue.CheckedChanged
        OnCheckChanged(True)
    End Sub

    Protected Overridable Sub OnCheckChanged(ByVal IsMe As Boolean)
        m_Checked = optValue.Checked

        If Not Me.Parent Is Nothing Then
            ' Only a transition to checked clears siblings. An uncheck just updates m_Checked and
            ' raises the event.
            If IsMe = True And m_Checked = True Then
                For Each objFormcontrols As Control In Me.Parent.Controls
                    ' This is an exact type match, so a subclass instance is not grouped with a
                    ' plain one. Only the direct children of Parent are scanned, so controls in
                    ' nested containers are not affected.
                    If objFormcontrols.GetType Is Me.GetType Then
                        If objFormcontrols IsNot Me Then
                            ' Checked is True here, so this assigns False. The sibling ends up
                            ' unchecked, so it does not clear others in
                            ' turn.
                            DirectCast(objFormcontrols, VistaRadioButton).Checked = Not Checked
                        End If
                    End If
                Next
            End If
        End If
        RaiseEvent CheckChanged(Me, EventArgs.Empty)
    End Sub

    Protected Overrides Sub OnTextChanged(ByVal e As System.EventArgs)
        optValue.Text = Me.Text
        MyBase.OnTextChanged(e)
    End Sub

    Protected Overridable Sub OnDescriptionChanged(ByVal e As EventArgs)
        lblDescription.Text = m_Description
        RaiseEvent DescriptionChanged(Me, e)
    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        MyBase.OnResize(e)
        ' Stretches the children to the right padding edge: with Width 300, optValue.Left 50 and
        ' Padding.Right 5, the button becomes 245 wide.
        optValue.Width = Me.Width - optValue.Left - Me.Padding.Right
        lblDescription.Width = Me.Width - lblDescription.Left - Me.Padding.Right
        lblDescription.Height = Me.Height - lblDescription.Top - Me.Padding.Bottom
    End Sub

    Protected Overridable Sub OnImageChanged(ByVal e As EventArgs)
        Dim oldThumbnail As Image = m_Thumbnail
        m_Thumbnail = Nothing
        If m_ImageType = ImageTypes.Custom Then
            If Not m_Image Is Nothing Then
                ' A 64x48 image is scaled to exactly 32x32, without keeping its aspect ratio. A
                ' 32x32 or smaller image is shown as is, with no thumbnail made.
                If m_Image.Width > 32 Or m_Image.Height > 32 Then
                    ' The temporary Bitmap copy is disposed right away. The thumbnail returned by
                    ' GetThumbnailImage is a separate image that this control keeps.
                    Using bmpSource As New Bitmap(m_Image)
                        m_Thumbnail = bmpSource.GetThumbnailImage(32, 32, Nothing, IntPtr.Zero)
                    End Using
                    pctImage.Image = m_Thumbnail
                Else
                    pctImage.Image = m_Image
                End If
            Else
                pctImage.Image = Nothing
            End If
        Else
            Select Case m_ImageType
                ' The built-in icons sit at indexes 0 to 3 of imlDefaultIcons, so the list must
                ' hold at least as many images as the index chosen.
                Case ImageTypes.CheckShield
                    pctImage.Image = imlDefaultIcons.Images.Item(0)
                Case ImageTypes.WarningSheild
                    pctImage.Image = imlDefaultIcons.Images.Item(1)
                Case ImageTypes.ErrorShield
                    pctImage.Image = imlDefaultIcons.Images.Item(2)
                Case ImageTypes.HelpShield
                    pctImage.Image = imlDefaultIcons.Images.Item(3)
                Case Else
                    pctImage.Image = Nothing
            End Select
        End If
        ' The previous thumbnail is disposed only after pctImage has been given its new image, so
        ' the picture box never holds a disposed image.
        If oldThumbnail IsNot Nothing Then
            oldThumbnail.Dispose()
        End If
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        ' Lays out the children once at the loaded size, since no resize may occur before the
        ' control first shows.
        OnResize(e)
    End Sub

    Enum ImageTypes
        Custom
        CheckShield
        WarningSheild
        ErrorShield
        HelpShield
    End Enum

End Class
