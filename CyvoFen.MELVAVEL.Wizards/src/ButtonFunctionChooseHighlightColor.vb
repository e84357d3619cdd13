' Lets the user pick a highlight colour for the button held in the wizard session under
' "ButtonRef", stored as a whole-number code from 0 to 4 in the Price of the first price entry of
' the button's item. On each page entry, SetPropertiesFromResource sets the titles and gives each
' option a newly drawn circle icon. The option matching the stored code is then checked while
' PageLoading keeps the change handler quiet. On leave, the checked option's code is written back.
' An item with no price entries gets disabled options and always passes validation.
Imports CyvoFen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Wizard
Imports System.Drawing.Drawing2D

Partial Public Class ButtonFunctionChooseHighlightColor
    Inherits SegoeUIWizardPage


#Region " Member Variable "
    ''' <summary>
    ''' True only while WizardPageEnter checks options from code, so option_CheckChanged skips
    ''' SetNextPage during that time.
    ''' </summary>
    Private m_PageLoading As Boolean = False
#End Region


#Region " Members "
    ''' <summary>
    ''' This and Button read the shared wizard session on every access instead of keeping a copy, so
    ''' they always reflect the frame's current WizardMode and ButtonRef entries.
    ''' </summary>
    Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
    End Property

    Private ReadOnly Property Button() As Cyvofen.MELVAVEL.DataObjects.Button
        Get
            Return Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Button)("ButtonRef")
        End Get
    End Property

    Private Property PageLoading() As Boolean
        Get
            Return m_PageLoading
        End Get
        Set(ByVal value As Boolean)
            m_PageLoading = value
        End Set
    End Property
#End Region

#Region " Events "
    Private Sub ButtonFunctionChooseHighlightColor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'update the content panel ... so that the whole panel will be filled with this WizardPage.
        Me.Dock = DockStyle.Fill
        Me.MustValidateForm = True
    End Sub

    Private Sub ButtonFunctionChooseHighlightColor_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        ' WizardPageEnter runs on every entry, not only the first, so the options are rebuilt and
        ' re-checked from the stored value each time the user comes back to this page.
        Cursor.Current = Cursors.WaitCursor
        SetPropertiesFromResource()
        PageLoading = True
        ' Without a price entry there is no stored code to show, so every option is disabled and
        ' none is checked; ValidateForm lets the page pass in this case.
        If Button.Item.Prices.Count = 0 Then
            optNone.Enabled = False
            optGreen.Enabled = False
            optYellow.Enabled = False
            optRed.Enabled = False
            optMagenta.Enabled = False
        Else
            ' Int floors the price before comparing, so 2.7 becomes 2 and checks Yellow; a value
            ' outside 0 to 4, such as 5, checks no option, and ValidateForm then holds the page
            ' until the user picks one.
            optNone.Checked = (Int(Button.Item.Prices(0).Price) = 0)
            optGreen.Checked = (Int(Button.Item.Prices(0).Price) = 1)
            optYellow.Checked = (Int(Button.Item.Prices(0).Price) = 2)
            optRed.Checked = (Int(Button.Item.Prices(0).Price) = 3)
            optMagenta.Checked = (Int(Button.Item.Prices(0).Price) = 4)
        End If
        PageLoading = False
        ' Called once here because the CheckChanged events raised above were ignored while
        ' PageLoading was True.
        SetNextPage()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub ButtonFunctionChooseHighlightColor_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        ' Uses the same mapping that WizardPageEnter reads: None 0, Green 1, Yellow 2, Red 3,
        ' Magenta 4. If no option is checked, the stored price keeps its previous value.
        If optNone.Checked Then
            Button.Item.Prices(0).Price = 0
        ElseIf optGreen.Checked Then
            Button.Item.Prices(0).Price = 1
        ElseIf optYellow.Checked Then
            Button.Item.Prices(0).Price = 2
        ElseIf optRed.Checked Then
            Button.Item.Prices(0).Price = 3
        ElseIf optMagenta.Checked Then
            Button.Item.Prices(0).Price = 4
        End If
    End Sub

    Private Sub option_CheckChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        optGreen.CheckChanged,
                optYellow.CheckChanged,
                optRed.CheckChanged,
                optMagenta.CheckChanged

        ' Only user clicks get here; the next page is the same whichever colour is chosen.
        If Me.PageLoading = False Then
            SetNextPage()
        End If
    End Sub
#End Region

#Region " Methods "
    Private Sub SetPropertiesFromResource()
        ' This title tells the user why the options are disabled when the item has no price
        ' entries.
        If Button.Item.Prices.Count = 0 Then
            Me.Title = "The button hightlight color is locally managed. If you want to manage the hightlight color for this button via Change Managment unlink the item from this button then manage the item and change the Price Model. You can then re-link the item to this button and change the highlight color."
        Else
            Me.Title = "What color do you want this button highlight to be?"
        End If

        ' Only WizardModify gives "Managing"; every other mode falls through to "Adding".
        Select Case WizardMode
            Case WizardUtilities.WizardMode.WizardModify
                Me.HeaderTitle = String.Format("Managing '{0}'", Button.Name)
            Case Else
                Me.HeaderTitle = String.Format("Adding '{0}'", Button.Name)
        End Select


        ' The images from an earlier entry are disposed once the options hold their new ones.
        Dim oldImages() As System.Drawing.Image = {optNone.Image, optGreen.Image, optYellow.Image, optRed.Image, optMagenta.Image}

        With optNone
            .ImageType = VistaRadioButton.ImageTypes.Custom
            .Image = Me.NoneImage
            .Text = "None"
            .Description = ""
        End With

        With optGreen
            .ImageType = VistaRadioButton.ImageTypes.Custom
            .Image = Me.GreenImage
            .Text = "Green"
            .Description = ""
        End With

        With optYellow
            .ImageType = VistaRadioButton.ImageTypes.Custom
            .Image = Me.YellowImage
            .Text = "Yellow"
            .Description = ""
        End With

        With optRed
            .ImageType = VistaRadioButton.ImageTypes.Custom
            .Image = Me.RedImage
            .Text = "Red"
            .Description = ""
        End With

        With optMagenta
            .ImageType = VistaRadioButton.ImageTypes.Custom
            .Image = Me.MagentaImage
            .Text = "Magenta"
            .Description = ""
        End With

        ' Disposal waits until the options hold the new bitmaps, so no option is ever left drawing
        ' a disposed image; on the first entry the captured images are Nothing, which the check
        ' skips.
        For Each oldImage As System.Drawing.Image In oldImages
            If oldImage IsNot Nothing Then oldImage.Dispose()
        Next
    End Sub

    ''' <summary>
    ''' Draws a black circle outline 24 pixels across in the top-left of a 28 by 28 bitmap. The
    ''' Graphics and pen are disposed here, but the returned bitmap belongs to the option that
    ''' displays it and is disposed on the next page entry.
    ''' </summary>
    Private Function NoneImage() As Bitmap
        Dim objBmp As New Bitmap(28, 28)
        Dim objBrush As New Pen(Color.Black, 1)
        Dim objGraphics As System.Drawing.Graphics = _
           System.Drawing.Graphics.FromImage(objBmp)
        objGraphics.DrawEllipse(objBrush, 0, 0, 24, 24)
        objGraphics.Dispose()
        objBrush.Dispose()

        Return objBmp
    End Function

    ''' <summary>
    ''' The colour images fill the same 24-pixel circle as NoneImage outlines, using a brush from
    ''' POSiButtonColors; only the brush colour differs between them.
    ''' </summary>
    Private Function GreenImage() As Bitmap
        Dim objBmp As New Bitmap(28, 28)
        Dim objBrush As New SolidBrush(POSiButtonColors.LightGreen)

        Dim objGraphics As System.Drawing.Graphics = _
           System.Drawing.Graphics.FromImage(objBmp)
        objGraphics.FillEllipse(objBrush, 0, 0, 24, 24)
        objGraphics.Dispose()
        objBrush.Dispose()

        Return objBmp
    End Function

    Private Function YellowImage() As Bitmap
        Dim objBmp As New Bitmap(28, 28)
        Dim objBrush As New SolidBrush(POSiButtonColors.Yellow)

        Dim objGraphics As System.Drawing.Graphics = _
           System.Drawing.Graphics.FromImage(objBmp)
        objGraphics.FillEllipse(objBrush, 0, 0, 24, 24)
        objGraphics.Dispose()
        objBrush.Dispose()

        Return objBmp
    End Function

    Private Function RedImage() As Bitmap
        Dim objBmp As New Bitmap(28, 28)
        Dim objBrush As New SolidBrush(POSiButtonColors.Red)

        Dim objGraphics As System.Drawing.Graphics = _
           System.Drawing.Graphics.FromImage(objBmp)
        objGraphics.FillEllipse(objBrush, 0, 0, 24, 24)
        objGraphics.Dispose()
        objBrush.Dispose()

        Return objBmp
    End Function

    Private Function MagentaImage() As Bitmap
        Dim objBmp As New Bitmap(28, 28)
        Dim objBrush As New SolidBrush(POSiButtonColors.LightMagenta)

        Dim objGraphics As System.Drawing.Graphics = _
           System.Drawing.Graphics.FromImage(objBmp)
        objGraphics.FillEllipse(objBrush, 0, 0, 24, 24)
        objGraphics.Dispose()
        objBrush.Dispose()

        Return objBmp
    End Function

    Public Overrides Function ValidateForm() As Boolean
        Dim bResults As Boolean = False
        ' A locally managed item has no price entry to hold a colour, so there is nothing to
        ' validate; otherwise one of the five options must be checked.
        If Button.Item.Prices.Count = 0 Then
            'Item is locally managed. We can't validate this form
            bResults = True
        Else
            If optNone.Checked OrElse _
                    optYellow.Checked OrElse _
                    optGreen.Checked OrElse _
                    optRed.Checked OrElse _
                    optMagenta.Checked Then
                bResults = True
            End If
        End If

        Return bResults
    End Function

    Private Sub SetNextPage()
        ' The target page is fixed and does not depend on the chosen colour.
        Me.NextPage = GetType(ButtonSelectPrepCategory)
    End Sub
#End Region

End Class
