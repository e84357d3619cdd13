Imports TorreTo.CompositeUI
Imports TorreTo.Shell
Imports TorreTo.Shell.Common

''' <summary>
''' Starts behind the licence check: the seeded database, the shell's sites on a root work item,
''' then ConceptService, BaseWorkItem and WizardWorkItem as ModuleSetup adds them after its check.
''' </summary>
Public Class Behind
    Public Shared ReadOnly Root As New WorkItem
    Public Shared ReadOnly Shell As Office2007Shell
    Public Shared ReadOnly Base As BaseWorkItem
    ''' <summary>Closes any dialog that no test answers.</summary>
    Public Shared ReadOnly Unexpected As New Dialogs

    Shared Sub New()
        Settings.FileName = Path.Combine(Path.GetTempPath(), "ModuleTestsSettings" & Guid.NewGuid().ToString("N") & ".xml")
        Seed.Create()
        Shell = New Office2007Shell
        Functions.RegisterSites(Root, Shell)
        Shell.Show()
        Root.Services.AddNew(Of ConceptService)()
        Base = Root.WorkItems.AddNew(Of BaseWorkItem)("MELVAVEL.BaseWorkItem")
        Base.Run()
        Root.WorkItems.AddNew(Of WizardWorkItem)("MELVAVEL.WizardWorkItem").Run()
        Windows.Forms.Application.DoEvents()
    End Sub

    Public Shared ReadOnly Property Concepts As ConceptService
        Get
            Return Root.Services.Get(Of ConceptService)()
        End Get
    End Property

    ''' <summary>The shell's menu entry with this text.</summary>
    Public Shared Function Menu(text As String) As ToolStripMenuItem
        Dim strip As MenuStrip = Find(Of MenuStrip)(Shell)
        Return FindItem(strip.Items, text)
    End Function

    Private Shared Function FindItem(items As ToolStripItemCollection, text As String) As ToolStripMenuItem
        For Each item As ToolStripItem In items
            Dim menuItem As ToolStripMenuItem = TryCast(item, ToolStripMenuItem)
            If menuItem Is Nothing Then Continue For
            If menuItem.Text = text Then Return menuItem
            Dim found As ToolStripMenuItem = FindItem(menuItem.DropDownItems, text)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

    ''' <summary>The first control of type T in the control tree.</summary>
    Public Shared Function Find(Of T As Control)(parent As Control) As T
        For Each c As Control In parent.Controls
            If TypeOf c Is T Then Return CType(c, T)
            Dim found As T = Find(Of T)(c)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

    ''' <summary>Calls a control's protected On... method, as the control does on user input.</summary>
    Public Shared Sub Raise(target As Object, method As String, e As EventArgs)
        Dim m As Reflection.MethodInfo = Nothing
        Dim t As Type = target.GetType()
        Do While m Is Nothing
            m = t.GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.DeclaredOnly)
            t = t.BaseType
        Loop
        m.Invoke(target, {e})
    End Sub

    ''' <summary>Runs the command of a module work item with the arguments a caller gives it.</summary>
    Public Shared Sub Execute(command As String, ParamArray args() As Object)
        Base.Commands(command).Execute(args)
    End Sub

    ''' <summary>The list view the module keeps under this smart part ID.</summary>
    Public Shared Function View(id As String) As ListView
        Return CType(Root.SmartParts(id), ListView)
    End Function
End Class

''' <summary>
''' Answers the modal dialogs a job opens, in turn: a String clicks (after the tick, so that a dialog
''' it opens can be answered too) the enabled button of that text,
''' an action is done once it returns True; with no answer left the dialog is closed.
''' </summary>
Public Class Dialogs
    Implements IDisposable
    Private ReadOnly m_Timer As New Timer With {.Interval = 200}
    Private ReadOnly m_Answers As Queue(Of Object)
    Private ReadOnly m_Previous As Dialogs = s_Active
    Private Shared s_Active As Dialogs
    Private m_Waited As Integer
    Public ReadOnly Seen As New List(Of String)

    Public Sub New(ParamArray answers() As Object)
        s_Active = Me
        m_Answers = New Queue(Of Object)(answers)
        AddHandler m_Timer.Tick, AddressOf Answer
        m_Timer.Start()
    End Sub

    Private Sub Answer(sender As Object, e As EventArgs)
        If s_Active IsNot Me Then Return
        Dim f As Form = Windows.Forms.Application.OpenForms.Cast(Of Form).LastOrDefault(Function(x) x.Modal)
        If f Is Nothing Then Return
        If Seen.LastOrDefault() <> f.Text Then Seen.Add(f.Text)
        m_Waited += 1
        If m_Answers.Count = 0 OrElse m_Waited > 50 Then
            f.Close()
        ElseIf TypeOf m_Answers.Peek() Is String Then
            Dim button As Windows.Forms.Button = FindButton(f, CStr(m_Answers.Peek()))
            If button Is Nothing OrElse Not button.Enabled Then Return
            m_Answers.Dequeue()
            m_Waited = 0
            f.BeginInvoke(New Action(AddressOf button.PerformClick))
        ElseIf CType(m_Answers.Peek(), Func(Of Form, Boolean))(f) Then
            m_Answers.Dequeue()
            m_Waited = 0
        End If
    End Sub

    Public Shared Function FindButton(parent As Control, text As String) As Windows.Forms.Button
        For Each c As Control In parent.Controls
            If TypeOf c Is Windows.Forms.Button AndAlso c.Text.Replace("&", "") = text Then Return CType(c, Windows.Forms.Button)
            Dim found As Windows.Forms.Button = FindButton(c, text)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        s_Active = m_Previous
        m_Timer.Dispose()
    End Sub
End Class
