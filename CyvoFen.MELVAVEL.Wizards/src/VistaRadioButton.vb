' Control that pairs an inner radio button with a description label and a picture box, showing a
' title, a longer description and an icon. Each property setter stores its field and then calls an
' On…Changed method, which pushes the value to the child control and raises this control's event.
' Each instance's inner radio button sits inside its own control, so the buttons cannot group with
' each other. Checking one instance therefore clears every sibling of the same type under the same
' parent. The icon is either the custom Image, shrunk when larger than 32x32, or a built-in shield
' from imlDefaultIcons.
Imports System.ComponentModel
Imports System.ComponentModel.Design
<DefaultProperty("Text"), DefaultEvent("CheckChanged")> _
Public Class VistaRadioButton

    ''' <summary>
    ''' Custom shows the Image property. The other four select index 0–3 of imlDefaultIcons in
    ''' OnImageChanged.
    ''' </summary>
    Public Enum ImageTypes
        Custom
        CheckShield
        WarningSheild
        ErrorShield
        HelpShield
    End Enum

#Region "Private Variables"
    Private m_Text As String = String.Empty
    Private m_Description As String = String.Empty
    Private m_Image As Image = Nothing
    Private m_Checked As Boolean = False
    Private m_ImageType As ImageTypes = ImageTypes.Custom
    ''' <summary>
    ''' A scaled copy of an oversized custom image. It is owned here and disposed in OnImageChanged
    ''' once it has been replaced.
    ''' </summary>
    Private m_Thumbnail As Image = Nothing
#End Region

#Region "Public Events"
    Public Event CheckChanged(ByVal sender As Object, ByVal e As EventArgs)
    Public Event DescriptionChanged(ByVal sender As Object, ByVal e As EventArgs)

#End Region

#Region "Properties"
    <Browsable(True), _
         Category("Vista Radio Button"), _
         Description("Gets or Sets the Controls Text"), _
         DesignerSerializationVisibility( _
         DesignerSerializationVisibility.Visible)> _
    Public Overrides Property Text() As String
        Get
            Return m_Text
        End Get
        Set(ByVal Value As String)
            m_Text = Value
            OnTextChanged(EventArgs.Empty)
        End Set
    End Property

    <Browsable(True), _
     Category("Vista Radio Button"), _
     Description("Gets or Sets the Controls Description"), _
     DesignerSerializationVisibility( _
     DesignerSerializationVisibility.Visible)> _
    Public Property Description() As String
        Get
            Return m_Description
        End Get
        Set(ByVal Value As String)
            m_Description = Value
            OnDescriptionChanged(EventArgs.Empty)
        End Set
    End Property


    <Browsable(True), _
       Category("Vista Radio Button"), _
       Description("Gets or Sets the Image (a 32x32 png is recommended)"), _
         DesignerSerializationVisibility( _
         DesignerSerializationVisibility.Visible)> _
    Public Overloads Property Image() As Image
        Get
            Return m_Image
        End Get
        Set(ByVal Value As Image)
            m_Image = Value
            OnImageChanged(EventArgs.Empty)
        End Set
    End Property

    <Browsable(True), _
    Category("Vista Radio Button"), _
    Description("Gets or Sets the value indicating the control is checked."), _
    DesignerSerializationVisibility( _
    DesignerSerializationVisibility.Visible), _
    DefaultValue(GetType(Boolean), "False")> _
    Public Property Checked() As Boolean
        Get
            Return m_Checked
        End Get
        Set(ByVal Value As Boolean)
            ' Changing optValue.Checked can fire OnOptButtonChecked, which passes IsMe True and
            ' clears siblings. The call below passes False, so one set can raise CheckChanged
            ' twice.
            m_Checked = Value
            optValue.Checked = Value
            OnCheckChanged(False)
        End Set
    End Property

    <Browsable(True), _
    Category("Default"), _
    Description("Gets or Sets the value indicating whether to use an internal resource, or an external 'Custom' image."), _
    DesignerSerializationVisibility( _
    DesignerSerializationVisibility.Visible), _
    DefaultValue(GetType(ImageTypes), "Custom")> _
    Public Property ImageType() As ImageTypes
        Get
            Return m_ImageType
        End Get
        Set(ByVal Value As ImageTypes)
            m_ImageType = Value
            OnImageChanged(EventArgs.Empty)
        End Set
    End Property

#End Region

#Region "OptionButtons Event Handler"
    Private Sub OnOptButtonChecked(ByVal sender As Object, ByVal e As EventArgs) Handles optValue.CheckedChanged
        OnCheckChanged(True)
    End Sub
#End Region

    ''' <summary>
    ''' Re-reads m_Checked from optValue, so the field follows clicks as well as setter calls.
    ''' Siblings are cleared only when the change came from the inner button and it is now checked.
    ''' Each sibling gets Checked = False through its setter, and its own handler then sees
    ''' m_Checked False and does not walk further.
    ''' </summary>
    Protected Overridable Sub OnCheckChanged(ByVal IsMe As Boolean)
        m_Checked = optValue.Checked
        If Not Parent Is Nothing AndAlso IsMe And m_Checked = True Then
            Dim ctl As Control
            For Each ctl In Parent.Controls
                ' Matches only the exact runtime type, so subclasses or other controls under the
                ' parent are left alone.
                If ctl.GetType Is Me.GetType Then
                    If ctl IsNot Me Then
                        CType(ctl, VistaRadioButton).Checked = Not Checked
                    End If
                End If
            Next
        End If
        RaiseEvent CheckChanged(Me, EventArgs.Empty)
    End Sub


    ''' <summary>
    ''' Mirrors Text into the inner radio button before the base raises TextChanged.
    ''' </summary>
    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
        optValue.Text = Text
        MyBase.OnTextChanged(e)
    End Sub

    Protected Overridable Sub OnDescriptionChanged(ByVal e As EventArgs)
        lblDescription.Text = m_Description
        RaiseEvent DescriptionChanged(Me, e)
    End Sub


    ''' <summary>
    ''' Stretches the radio button and the label to the right edge less Padding.Right, and the label
    ''' down to the bottom less Padding.Bottom. For example, Width 300, optValue.Left 40 and
    ''' Padding.Right 5 give a width of 255.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As EventArgs)
        MyBase.OnResize(e)
        optValue.Width = (Width - optValue.Left) - Padding.Right
        lblDescription.Width = (Width - lblDescription.Left) - Padding.Right
        lblDescription.Height = (Height - lblDescription.Top) - Padding.Bottom
    End Sub

    Protected Overridable Sub OnImageChanged(ByVal e As EventArgs)
        ' The old thumbnail is disposed only after pctImage has its new image, so the picture box
        ' never shows a disposed image.
        Dim oldThumbnail As Image = m_Thumbnail
        m_Thumbnail = Nothing
        If m_ImageType = ImageTypes.Custom Then
            If Not m_Image Is Nothing Then
                ' Either side over 32 triggers scaling. GetThumbnailImage makes exactly 32x32, so
                ' a 64x48 image is stretched, not letter-boxed.
                If m_Image.Width > 32 Or m_Image.Height > 32 Then
                    Using bmpSource As New Bitmap(m_Image)
                        m_Thumbnail = bmpSource.GetThumbnailImage(32, 32, Nothing, Nothing)
                    End Using
                    pctImage.Image = m_Thumbnail
                Else
                    ' Images no larger than 32x32 are shown as given and are not disposed here.
                    pctImage.Image = m_Image
                End If
            Else
                pctImage.Image = Nothing
            End If
        Else
            Select Case m_ImageType
                Case ImageTypes.CheckShield
                    pctImage.Image = imlDefaultIcons.Images(0)
                Case ImageTypes.WarningSheild
                    pctImage.Image = imlDefaultIcons.Images(1)
                Case ImageTypes.ErrorShield
                    pctImage.Image = imlDefaultIcons.Images(2)
                Case ImageTypes.HelpShield
                    pctImage.Image = imlDefaultIcons.Images(3)
                Case Else
                    pctImage.Image = Nothing
            End Select
        End If
        If oldThumbnail IsNot Nothing Then
            oldThumbnail.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Runs the resize layout once after load, so the children fit the starting size even without a
    ''' Resize event.
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        OnResize(e)
    End Sub


End Class
