Imports DevComponents.DotNetBar
Imports TorreTo.Shell.Common
Imports DataObjects = Cyvofen.MELVAVEL.DataObjects

Namespace Designers
''' <summary>
''' Ribbon window that shows a web page for one concept. Set Concept before the form loads.
''' </summary>
Public Class WebPage
#Region "Properties"

    Private m_Concept As DataObjects.Concept = Nothing
    <System.ComponentModel.Category("Default"), _
  System.ComponentModel.Browsable(False), _
  System.ComponentModel.Description("Gets or Sets the concept reference")> _
    Public Property Concept() As DataObjects.Concept
        Get
            Return m_Concept
        End Get
        Set(ByVal value As DataObjects.Concept)
            m_Concept = value
        End Set
    End Property

    ''' <summary>
    ''' Sets or Gets the form header text
    ''' </summary>
    ''' <value>String - Value</value>
    ''' <returns>String</returns>
    ''' <remarks>
    ''' </remarks>
    <System.ComponentModel.Category("Default"), _
      System.ComponentModel.Browsable(False), _
      System.ComponentModel.Description("Gets or Sets the Web Window title")> _
    Public Property Title() As String
        Get
            Return ribbonMain.TitleText
        End Get
        Set(ByVal Value As String)
            ribbonMain.TitleText = Value
            ' Sets both the ribbon caption and the form text so they match. The getter reads only
            ' the ribbon.
            Me.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' Gets or Sets the Maximize Box on the header
    ''' </summary>
    ''' <value>Boolean - True/False</value>
    ''' <returns>Boolean</returns>
    ''' <remarks>
    ''' </remarks>
    <System.ComponentModel.Category("Default"), _
     System.ComponentModel.Browsable(False), _
     System.ComponentModel.Description("Displays or hides the Maximize button")> _
    Public Property ShowMaximizeBox() As Boolean
        Get
            Return Me.MaximizeBox
        End Get
        Set(ByVal Value As Boolean)
            ' The designer sets this to False, so the button shows only when a caller turns it on.
            Me.MaximizeBox = Value
        End Set
    End Property

    ''' <summary>
    ''' Gets or Sets the Minimize Box on the Header
    ''' </summary>
    ''' <value>Boolean - True/False</value>
    ''' <returns>Boolean</returns>
    ''' <remarks>
    ''' </remarks>
    <System.ComponentModel.Category("Default"), _
      System.ComponentModel.Browsable(False), _
     System.ComponentModel.Description("Displays or hides the minimize button")> _
    Public Property ShowMinimizeBox() As Boolean
        Get
            Return Me.MinimizeBox
        End Get
        Set(ByVal Value As Boolean)
            ' The designer sets this to False as well.
            Me.MinimizeBox = Value
        End Set
    End Property

    ''' <summary>
    ''' Gets or Sets the Display URL for the web page to be displayed
    ''' </summary>
    ''' <value>The Web page's URL</value>
    ''' <returns>The Web pages URL</returns>
    ''' <remarks>
    ''' </remarks>
    <System.ComponentModel.Category("Default"), _
      System.ComponentModel.Browsable(False), _
      System.ComponentModel.Description("Gets or sets the display URL")> _
    Public Property DisplayURL() As String
        Get
            Return wbBrowser.Url.ToString
        End Get
        Set(ByVal Value As String)
            ' System.Uri needs an absolute address such as "about:blank". A relative or empty
            ' string throws, and so does Nothing.
            wbBrowser.Url = New System.Uri(Value)
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Handles when this form is closing.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub WebPage_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    ''' <summary>
    ''' Handles when this form is loading. Sets the form icon and the status text.
    ''' </summary>
    ''' <param name="sender">The sender object</param>
    ''' <param name="e">The event arguments</param>
    ''' <remarks></remarks>
    Private Sub WebPage_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Functions.Change2007ColorTable(Me)
        Try
            ' If the parent cannot be cast to Office2007Form, or is Nothing, the catch hides the
            ' icon instead of stopping the load.
            Me.Icon = CType(Functions.ParentForm, Office2007Form).Icon
            Me.ShowIcon = True
        Catch ex As Exception
            Me.ShowIcon = False
        End Try

        ' Concept starts as Nothing, so reading DIFSEnabled here fails unless Concept was assigned
        ' before Show.
        If Concept.DIFSEnabled Then
            ' Clears the designer placeholder text "lblScreenStatus".
            lblScreenStatus.Text = ""
        Else
            ' This replaces any address already given through DisplayURL, so a disabled concept
            ' always shows a blank page.
            wbBrowser.Url = New System.Uri("about:blank")
            lblScreenStatus.Text = "CyvoFen DIFS is not enabled for this concept."
        End If
    End Sub

#Region "Class Life Time Events"
#End Region

#Region "Form/Controls Events"

#End Region

#Region "Ribbon Bar Events"

    Private Sub SetupRibbon()

    End Sub

    ''' <summary>
    ''' Exits this screen
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdExitDesigner_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExitDesigner.Click
        Me.Close()
    End Sub

#End Region


End Class
End Namespace
