Imports System.Reflection

Namespace CompositeUI

    ''' <summary>
    ''' A unit of the application with its services, commands, child work items, smart parts,
    ''' workspaces and UI extension sites. Lookups by name or type search the parents too.
    ''' </summary>
    Public Class WorkItem
        ''' <summary>
        ''' Includes non-public members, so BuildUp also finds private properties and methods marked
        ''' with ServiceDependency or CommandHandler.
        ''' </summary>
        Private Const AnyInstance As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance

        Private m_Parent As WorkItem
        Private ReadOnly m_Services As ServiceCollection
        Private ReadOnly m_WorkItems As Collections.ManagedObjectCollection(Of WorkItem)
        Private ReadOnly m_Commands As Collections.ManagedObjectCollection(Of Commands.Command)
        Private ReadOnly m_SmartParts As Collections.ManagedObjectCollection(Of Object)
        Private ReadOnly m_Workspaces As WorkspaceCollection
        Private ReadOnly m_Sites As UIExtensionSiteCollection

        Public Sub New()
            m_Services = New ServiceCollection(Me)
            ' Each work item registers itself as its own WorkItem service. A ServiceDependency of
            ' type WorkItem therefore gets the work item that built the object, or a child work
            ' item gets itself.
            m_Services.Add(Of WorkItem)(Me)
            ' Each collection gets a lambda that picks the same collection on another work item;
            ' Find uses it to carry the search on into the parent.
            m_WorkItems = New Collections.ManagedObjectCollection(Of WorkItem)(Me, Function(w) w.m_WorkItems)
            m_Commands = New Collections.ManagedObjectCollection(Of Commands.Command)(Me, Function(w) w.m_Commands)
            m_SmartParts = New Collections.ManagedObjectCollection(Of Object)(Me, Function(w) w.m_SmartParts)
            m_Workspaces = New WorkspaceCollection(Me)
            m_Sites = New UIExtensionSiteCollection(Me)
        End Sub

        Public ReadOnly Property Parent() As WorkItem
            Get
                Return m_Parent
            End Get
        End Property

        Public ReadOnly Property RootWorkItem() As WorkItem
            Get
                ' Recurses up the parent chain; a work item with no parent is its own root.
                Return If(m_Parent Is Nothing, Me, m_Parent.RootWorkItem)
            End Get
        End Property

        Public ReadOnly Property Services() As ServiceCollection
            Get
                Return m_Services
            End Get
        End Property

        Public ReadOnly Property WorkItems() As Collections.ManagedObjectCollection(Of WorkItem)
            Get
                Return m_WorkItems
            End Get
        End Property

        Public ReadOnly Property Commands() As Collections.ManagedObjectCollection(Of Commands.Command)
            Get
                Return m_Commands
            End Get
        End Property

        Public ReadOnly Property SmartParts() As Collections.ManagedObjectCollection(Of Object)
            Get
                Return m_SmartParts
            End Get
        End Property

        Public ReadOnly Property Workspaces() As WorkspaceCollection
            Get
                Return m_Workspaces
            End Get
        End Property

        Public ReadOnly Property UIExtensionSites() As UIExtensionSiteCollection
            Get
                Return m_Sites
            End Get
        End Property

        ''' <summary>
        ''' Only calls the OnRunStarted hook; child work items are not run from here.
        ''' </summary>
        Public Sub Run()
            OnRunStarted()
        End Sub

        ''' <summary>Ends the child work items first, then this one.</summary>
        Public Sub Terminate()
            ' Depth-first: each child ends its own children before its OnTerminating hook runs, so
            ' a parent's OnTerminating comes after all of its descendants'.
            For Each child As WorkItem In m_WorkItems
                child.Terminate()
            Next
            OnTerminating()
        End Sub

        Protected Overridable Sub OnRunStarted()
        End Sub

        Protected Overridable Sub OnActivated()
        End Sub

        Protected Overridable Sub OnTerminating()
        End Sub

        ''' <summary>
        ''' Makes a new child work item the child of this one, sets its ServiceDependency
        ''' properties from the services (searched upward) and attaches its CommandHandler
        ''' methods to the commands of that name.
        ''' </summary>
        Friend Sub BuildUp(ByVal obj As Object)
            Dim locator As WorkItem = Me
            Dim child As WorkItem = TryCast(obj, WorkItem)
            ' Excluding Me keeps a work item from becoming its own parent. That would make every
            ' upward search through Parent recurse without end.
            If child IsNot Nothing AndAlso child IsNot Me Then
                child.m_Parent = Me
                ' A child work item resolves its dependencies and commands through itself first.
                ' Services and commands it already holds therefore win over its parent's, and
                ' anything else is still found upward.
                locator = child
            End If
            For Each p As PropertyInfo In obj.GetType().GetProperties(AnyInstance)
                If p.CanWrite AndAlso p.IsDefined(GetType(ServiceDependencyAttribute), True) Then
                    Dim service As Object = locator.Services.Get(p.PropertyType)
                    ' A dependency with no matching service anywhere up the chain is left
                    ' unchanged, with no error.
                    If service IsNot Nothing Then p.SetValue(obj, service, Nothing)
                End If
            Next
            For Each m As MethodInfo In obj.GetType().GetMethods(AnyInstance)
                For Each a As CompositeUI.Commands.CommandHandlerAttribute In m.GetCustomAttributes(GetType(CompositeUI.Commands.CommandHandlerAttribute), True)
                    ' Commands(name) finds the command up the chain; if there is none, it creates
                    ' an empty one and stores it, so a handler can be attached before its command
                    ' is added. A command found in a parent gets the handler on that parent's
                    ' object. The method must fit the EventHandler signature or CreateDelegate
                    ' throws. One method may carry several attributes.
                    locator.Commands(a.CommandName).Handlers.Add(CType([Delegate].CreateDelegate(GetType(EventHandler), obj, m), EventHandler))
                Next
            Next
        End Sub
    End Class

    ''' <summary>Services of a work item by type; Get searches the parent work items.</summary>
    Public Class ServiceCollection
        Private ReadOnly m_Owner As WorkItem
        Private ReadOnly m_Services As New Dictionary(Of Type, Object)

        Friend Sub New(ByVal owner As WorkItem)
            m_Owner = owner
        End Sub

        Public Sub Add(Of TService)(ByVal service As TService)
            ' Keyed by the type argument, not by the object's runtime type, so a service is found
            ' only under the exact type it was added with. Adding again under the same type
            ' replaces the earlier service.
            m_Services(GetType(TService)) = service
        End Sub

        Public Function AddNew(Of TService)() As TService
            Dim service As TService = Activator.CreateInstance(Of TService)()
            ' Dependencies are injected before the service is registered, so a property of its own
            ' type resolves from the parent chain, not to itself.
            m_Owner.BuildUp(service)
            Add(Of TService)(service)
            Return service
        End Function

        Public Function [Get](Of TService)() As TService
            Return CType([Get](GetType(TService)), TService)
        End Function

        Public Function [Get](ByVal serviceType As Type) As Object
            Dim service As Object = Nothing
            If m_Services.TryGetValue(serviceType, service) Then Return service
            ' Falls back to the parent chain and gives Nothing only when no work item up to the
            ' root has the type.
            If m_Owner.Parent IsNot Nothing Then Return m_Owner.Parent.Services.Get(serviceType)
            Return Nothing
        End Function

        Public Function Contains(Of TService)() As Boolean
            ' Contains and Remove look only at this work item's own services, unlike Get.
            Return m_Services.ContainsKey(GetType(TService))
        End Function

        Public Sub Remove(Of TService)()
            m_Services.Remove(GetType(TService))
        End Sub
    End Class

    ''' <summary>Marks a property that the work item building the object sets from its services.</summary>
    <AttributeUsage(AttributeTargets.Property)>
    Public Class ServiceDependencyAttribute
        Inherits Attribute
    End Class

    ''' <summary>
    ''' A place in the shell (a menu, a status bar, a list) where work items add UI elements.
    ''' </summary>
    Public Class UIExtensionSite
        ''' <summary>
        ''' Receives the element and an index; the one-argument Add passes -1 to append.
        ''' </summary>
        Private ReadOnly m_Insert As Action(Of Object, Integer)

        ''' <param name="insert">Adds the element at the index, or at the end when the index is -1.</param>
        Public Sub New(ByVal insert As Action(Of Object, Integer))
            m_Insert = insert
        End Sub

        Public Function Add(Of TElement)(ByVal uiElement As TElement) As TElement
            Return Add(uiElement, -1)
        End Function

        Public Function Add(Of TElement)(ByVal uiElement As TElement, ByVal index As Integer) As TElement
            m_Insert(uiElement, index)
            Return uiElement
        End Function
    End Class

    Public Class UIExtensionSiteCollection
        Private ReadOnly m_Owner As WorkItem
        Private ReadOnly m_Sites As New Dictionary(Of String, UIExtensionSite)

        Friend Sub New(ByVal owner As WorkItem)
            m_Owner = owner
        End Sub

        Public Sub RegisterSite(ByVal siteName As String, ByVal site As UIExtensionSite)
            ' Registering a name again replaces the earlier site.
            m_Sites(siteName) = site
        End Sub

        Default Public ReadOnly Property Item(ByVal siteName As String) As UIExtensionSite
            Get
                Dim site As UIExtensionSite = Nothing
                If m_Sites.TryGetValue(siteName, site) Then Return site
                If m_Owner.Parent IsNot Nothing Then Return m_Owner.Parent.UIExtensionSites(siteName)
                ' Unlike workspaces, an unknown site name throws once the search reaches the root.
                Throw New KeyNotFoundException("UI extension site not registered: " & siteName)
            End Get
        End Property
    End Class

    Public Class WorkspaceCollection
        Private ReadOnly m_Owner As WorkItem
        Private ReadOnly m_Workspaces As New Dictionary(Of String, SmartParts.IWorkspace)

        Friend Sub New(ByVal owner As WorkItem)
            m_Owner = owner
        End Sub

        Public Sub Add(ByVal workspace As SmartParts.IWorkspace, ByVal name As String)
            m_Workspaces(name) = workspace
        End Sub

        Default Public ReadOnly Property Item(ByVal name As String) As SmartParts.IWorkspace
            Get
                Dim ws As SmartParts.IWorkspace = Nothing
                If m_Workspaces.TryGetValue(name, ws) Then Return ws
                If m_Owner.Parent IsNot Nothing Then Return m_Owner.Parent.Workspaces(name)
                ' An unknown workspace name gives Nothing rather than an exception.
                Return Nothing
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The entry class of a module assembly. The loader creates it, injects its service
    ''' dependencies from the root work item, then calls AddServices on every module and Load on
    ''' every module.
    ''' </summary>
    Public MustInherit Class ModuleInit
        ''' <summary>
        ''' Runs on every module before any module's Load, so services added here are available to
        ''' every Load.
        ''' </summary>
        Public Overridable Sub AddServices()
        End Sub

        Public Overridable Sub Load()
        End Sub
    End Class

    ''' <summary>
    ''' A command that runs the method of its own class named by commandName (any access, case
    ''' ignored).
    ''' </summary>
    Public Class ReflectionCommand
        Inherits Commands.Command

        Private ReadOnly m_CommandName As String
        Private ReadOnly m_WorkItem As WorkItem

        Public Sub New(ByVal commandName As String, ByVal workItem As WorkItem)
            m_CommandName = commandName
            m_WorkItem = workItem
        End Sub

        Protected ReadOnly Property WorkItem() As WorkItem
            Get
                Return m_WorkItem
            End Get
        End Property

        Public Overrides Sub Execute(ByVal ParamArray args() As Object)
            ' Handlers attached to the command run first, then the method of this class named by
            ' commandName.
            MyBase.Execute(args)
            ' Looked up on the runtime type at each call, so a subclass supplies the method.
            ' GetMethod throws AmbiguousMatchException if several overloads match the name.
            Dim m As MethodInfo = Me.GetType().GetMethod(m_CommandName, BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.IgnoreCase)
            If m Is Nothing Then Throw New MissingMethodException(Me.GetType().FullName, m_CommandName)
            ' A method without parameters is called with no arguments; otherwise args are passed
            ' as they are and must fit its parameters.
            m.Invoke(Me, If(m.GetParameters().Length = 0, Nothing, args))
        End Sub
    End Class

End Namespace
