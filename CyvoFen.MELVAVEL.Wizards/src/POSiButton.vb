Imports System.Windows.Forms
Imports System.Drawing

''' <summary>
''' Custom POSButton to support text wrapping when no spaces are present and no enter key in text
''' </summary>
''' <remarks>
''' No enter key will spoil the UI. No equivalent on the keyboard
''' </remarks>
Public Class POSiButton
    Inherits TorreTo.Shell.POSButton

    ''Text with new lines formatted
    Private m_FormattedText As String = String.Empty

    ''Original size of button
    Private m_OriginalSize As Size = New Size

    ''Button sizes for interface
    Private m_ButtonSize As DataObjects.ButtonProperties.ButtonSizes = Nothing


    ''' <summary>
    ''' Sets the default size for buttons on the interface
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overrides ReadOnly Property DefaultSize() As System.Drawing.Size
        Get
            ' Design-time default only. ButtonSize multiplies whatever size the button has when
            ' ButtonSize is first set, which need not be this one.
            Return New Size(250, 100)
        End Get
    End Property

    ''' <summary>
    ''' Sets the Text in the custom button
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Property Text() As String
        Get

            Return MyBase.Text
        End Get
        Set(ByVal Value As String)
            'Get rid of newline
            'this will break things badly
            If Value.Length > 16 Then Value = Value.Substring(0, 16)

            ' At most 16 characters reach this point, and the base text keeps them without a line
            ' break. Only FormattedText carries the break.
            MyBase.Text = Value
            ' Set the new line 
            ' This is a simple implementation
            If Value.Length <= 12 Then
                m_FormattedText = Value
            Else
                If Value.Contains(" ") Then
                    ' Breaks at the first space only; the limit of 2 keeps later spaces on the
                    ' second line. For example, "Daily Sales Report" is cut to "Daily Sales Repo",
                    ' then shown as "Daily" over "Sales Repo".
                    m_FormattedText = String.Format("{0}{1}{2}", Split(Value, " ", 2)(0), vbCrLf, Split(Value, " ", 2)(1))
                Else
                    ' With no space the break falls after 8 characters, so "ABCDEFGHIJKLMN"
                    ' becomes "ABCDEFGH" over "IJKLMN".
                    m_FormattedText = String.Format("{0}{1}{2}", Value.Substring(0, 8), vbCrLf, Value.Substring(8))
                End If
            End If

        End Set
    End Property

    ''' <summary>
    ''' Formatted text with new lines
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Browsable(False)> _
    Public Overrides ReadOnly Property FormattedText() As String
        Get
            Return m_FormattedText
        End Get
    End Property

    ''' <summary>
    ''' Gets or Sets the button size for upgrade screens
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Default"), System.ComponentModel.Description("Gets or Sets the button size for screens"), _
    System.ComponentModel.Browsable(True), System.ComponentModel.DefaultValue(GetType(DataObjects.ButtonProperties.ButtonSizes), "SingleHighSingleWide")> _
     Public Property ButtonSize() As DataObjects.ButtonProperties.ButtonSizes
        Get
            Return m_ButtonSize
        End Get
        Set(ByVal Value As DataObjects.ButtonProperties.ButtonSizes)
            ' Negative values fall back to single size. Other values outside the four cases are
            ' stored but leave the dimensions unchanged.
            If Value < 0 Then Value = DataObjects.ButtonProperties.ButtonSizes.SingleHighSingleWide

            ' The size is captured only once, so each result is a multiple of that first size
            ' rather than compounding. A 250x100 button set to DoubleHighDoubleWide becomes
            ' 500x200, and going back to SingleHighSingleWide restores 250x100.
            If m_OriginalSize.IsEmpty Then m_OriginalSize = Me.Size
            m_ButtonSize = Value
            Select Case m_ButtonSize
                Case DataObjects.ButtonProperties.ButtonSizes.SingleHighSingleWide
                    Me.Height = m_OriginalSize.Height
                    Me.Width = m_OriginalSize.Width
                Case DataObjects.ButtonProperties.ButtonSizes.SingleHighDoubleWide
                    Me.Height = m_OriginalSize.Height
                    Me.Width = m_OriginalSize.Width * 2
                Case DataObjects.ButtonProperties.ButtonSizes.DoubleHighSingleWide
                    Me.Height = m_OriginalSize.Height * 2
                    Me.Width = m_OriginalSize.Width
                Case DataObjects.ButtonProperties.ButtonSizes.DoubleHighDoubleWide
                    Me.Height = m_OriginalSize.Height * 2
                    Me.Width = m_OriginalSize.Width * 2

            End Select

            Me.Invalidate()
        End Set
    End Property


End Class
