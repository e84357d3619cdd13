Imports Cyvofen.MELVAVEL.DataObjects
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Guid

''' <summary>
''' Generic drop down control for displaying named objects
''' </summary>
''' <remarks></remarks>
Public Class NamedObjectDropdown

    ''Collection of object in this instance
    Private m_DataObjects As ICollection

    ''Allow new item seelction
    Private m_AllowNewItemSelection As Boolean = False

#Region "Events"
    ''' <summary>
    ''' Both events are raised with the inner combo box as sender, not this control. A blank
    ''' selection raises neither.
    ''' </summary>
    Public Event SelectedObjectChanged(ByVal sender As Object, ByVal e As EventArgs)
    Public Event NewObjectRequested(ByVal sender As Object, ByVal e As EventArgs)
#End Region


#Region "Methods"
    ''' <summary>
    ''' Initializes the control
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Copies the control's Text once at construction; after that the label follows Title only.
        lblObjectTitle.Text = Me.Text
    End Sub
#End Region


    ''' <summary>
    ''' Gets or Sets the title for the control
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Browsable(True)> _
    Public Property Title() As String
        Get
            Return lblObjectTitle.Text
        End Get
        Set(ByVal value As String)
            lblObjectTitle.Text = value
        End Set

    End Property

    ''' <summary>
    ''' Gets or sets the Image in the PictureBox control
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>

    <System.ComponentModel.Browsable(True), System.ComponentModel.Category("Default"), _
    System.ComponentModel.Description("Gets or Sets the current image")> _
    Public Property Image() As Image
        Get
            Return Me.pctObjectImage.Image
        End Get
        Set(ByVal value As Image)
            Me.pctObjectImage.Image = value
        End Set
    End Property


    ''' <summary>
    ''' Gets or sets the collection of data objects to be displayed in the control
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>

    <System.ComponentModel.Category("Default"), _
    System.ComponentModel.Description("Gets or Sets the collection of dataobjects that will be added to the GUI"), _
    System.ComponentModel.Browsable(False)> _
    Public Property DataObjects() As ICollection
        Get
            Return Me.m_DataObjects
        End Get
        Set(ByVal value As ICollection)
            ' Replaces every item, and Nothing leaves the list empty. "<Add New>" goes in at index
            ' 0 only if AllowNewItemSelection is already True here. It then shifts every object up
            ' by one index, so that flag has to be set before this property.
            Me.m_DataObjects = value
            Me.cmbObjectSelect.Items.Clear()
            Dim objObject As Object
            If value IsNot Nothing Then
                For Each objObject In value
                    Me.cmbObjectSelect.Items.Add(objObject)
                Next
            End If

            If Me.AllowNewItemSelection Then
                Me.cmbObjectSelect.Items.Insert(0, "<Add New>")
            End If
        End Set
    End Property


    ''' <summary>
    ''' Gets or Sets the currently selected object
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Description("Gets or Sets the currently selected object"), _
     System.ComponentModel.Browsable(False), System.ComponentModel.Category("Default")> _
        Public Property SelectedObject() As Cyvofen.MELVAVEL.DataObjects.NamedTimestampedObject
        Get
            ' Returns Nothing when there is no selection, when "<Add New>" is selected, or when
            ' the item is not a NamedTimestampedObject.
            If TypeOf Me.cmbObjectSelect.SelectedItem Is Cyvofen.MELVAVEL.DataObjects.NamedTimestampedObject Then
                Return DirectCast(Me.cmbObjectSelect.SelectedItem, Cyvofen.MELVAVEL.DataObjects.NamedTimestampedObject)
            Else
                Return Nothing
            End If
        End Get
        Set(ByVal value As Cyvofen.MELVAVEL.DataObjects.NamedTimestampedObject)
            ' Nothing or an empty list leaves the selection unchanged, and so does an ID that
            ' matches no item. The loop does not stop at a match, so with duplicate IDs the last
            ' one is selected.
            If value IsNot Nothing AndAlso Me.cmbObjectSelect.Items.Count > 0 Then
                Dim iObject As Object
                Dim idToMatch As System.Guid
                For Each iObject In Me.cmbObjectSelect.Items
                    If TypeOf (iObject) Is NamedTimestampedObject Then
                        idToMatch = CType(iObject.ID, Guid)
                        If idToMatch = value.ID Then
                            Me.cmbObjectSelect.SelectedIndex = Me.cmbObjectSelect.Items.IndexOf(iObject)
                        End If
                    End If
                Next
            End If
        End Set
    End Property

    ''' <summary>
    ''' Gets or Sets the selected index in the combobox
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Browsable(True)> _
    Public Property SelectedIndex() As Integer
        Get
            Return Me.cmbObjectSelect.SelectedIndex
        End Get
        Set(ByVal value As Integer)
            ' Indexes count "<Add New>" as item 0 when it is present.
            Me.cmbObjectSelect.SelectedIndex = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or Sets whether or not to create the event handler for new items
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Browsable(True), System.ComponentModel.Category("Default"), _
                System.ComponentModel.Description("Gets or Sets whether to add the event handler for new items"), _
                System.ComponentModel.DefaultValue(GetType(Boolean), "False")> _
     Public Property AllowNewItemSelection() As Boolean
        Get
            Return Me.m_AllowNewItemSelection
        End Get
        Set(ByVal value As Boolean)
            ' Does not add or remove "<Add New>" in the current list; that happens at the next
            ' DataObjects set. Turning the flag off later makes a selected "<Add New>" raise
            ' SelectedObjectChanged instead.
            Me.m_AllowNewItemSelection = value
        End Set
    End Property

#Region "Private events"
    ''' <summary>
    ''' Resizes the dropdown list on resize
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub NamedObjectDropdown_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
        ' Keeps an 8 pixel right margin. At width 416 with the combo at left 202, the combo is 206
        ' wide.
        Me.cmbObjectSelect.Width = Me.Width - 8 - Me.cmbObjectSelect.Left
    End Sub


    Private Sub cmbObjectSelect_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbObjectSelect.SelectedIndexChanged
        If Me.cmbObjectSelect.SelectedItem IsNot Nothing Then
            ' Matches by caption, so any item whose ToString is "<Add New>" also requests a new
            ' object.
            If Me.cmbObjectSelect.SelectedItem.ToString = "<Add New>" AndAlso Me.AllowNewItemSelection Then
                RaiseEvent NewObjectRequested(sender, e)
            Else
                RaiseEvent SelectedObjectChanged(sender, e)
            End If
        End If
    End Sub
#End Region

End Class
