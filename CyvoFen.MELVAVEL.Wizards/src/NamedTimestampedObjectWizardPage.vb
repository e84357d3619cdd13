Imports Cyvofen.MELVAVEL.DataObjects
''' <summary>
''' Keeps the edited record and the wizard mode in the wizard session, so every page of one wizard
''' sees the same values.
''' </summary>
Public Class NamedTimestampedObjectWizardPage(Of T As NamedTimestampedObject)
    Inherits TorreTo.Shell.Wizard.WizardPage
    ''' <summary>
    ''' Stored under "DataObjectRef"; design mode neither reads nor writes the session.
    ''' </summary>
    Public Property DataObject() As T
        Get
            If Not DesignMode Then
                Return Frame.GetSession(Of T)("DataObjectRef")
            Else
                Return Nothing
            End If
        End Get
        Set(ByVal value As T)
            If Not DesignMode Then Frame.WizardSession("DataObjectRef") = value
        End Set
    End Property

    ''' <summary>
    ''' Design mode always reports WizardAdd, and setting the mode there does nothing.
    ''' </summary>
    Public Property Mode() As WizardUtilities.WizardMode
        Get
            If Not DesignMode Then
                Return Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
            Else
                Return WizardUtilities.WizardMode.WizardAdd
            End If
        End Get
        Set(ByVal value As WizardUtilities.WizardMode)
            If Not DesignMode Then Frame.WizardSession("WizardMode") = value
        End Set
    End Property

    Protected Overloads Overrides Sub OnLoad(ByVal e As EventArgs)
        ' If WizardPages are dropped on a form, they are docked to that form, in order
        ' to minimize bugs, addins, and any unforseen confusion that might result wuth 
        ' anchored or docked wizard pages on a form in design view, they are set to fill
        ' their respective container.
        If Not DesignMode Then Me.Dock = DockStyle.Fill
        Me.BackColor = Color.White
        Me.ForeColor = Color.FromArgb(87, 87, 87)
        MyBase.OnLoad(e)
    End Sub
End Class
