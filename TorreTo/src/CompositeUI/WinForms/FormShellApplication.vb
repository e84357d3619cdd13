Namespace CompositeUI.WinForms

    ''' <summary>
    ''' Runs a Windows Forms application: root work item, services, shell form, modules from
    ''' the IModuleEnumerator service, then the root work item, then the message loop on the
    ''' shell until it closes.
    ''' </summary>
    Public MustInherit Class FormShellApplication(Of TWorkItem As {WorkItem, New}, TShell As {Form, New})
        Private m_RootWorkItem As TWorkItem
        Private m_Shell As TShell

        Protected ReadOnly Property RootWorkItem() As TWorkItem
            Get
                Return m_RootWorkItem
            End Get
        End Property

        Protected ReadOnly Property Shell() As TShell
            Get
                Return m_Shell
            End Get
        End Property

        Public Sub Run()
            m_RootWorkItem = New TWorkItem
            m_RootWorkItem.Services.Add(Of Services.IModuleEnumerator)(New Services.ReflectionModuleEnumerator)
            AddServices()
            m_Shell = New TShell
            AfterShellCreated()
            LoadModules()
            m_RootWorkItem.Run()
            Start()
            m_RootWorkItem.Terminate()
        End Sub

        ''' <summary>Shows the shell; returns when it closes.</summary>
        Protected Overridable Sub Start()
            Application.Run(m_Shell)
        End Sub

        Protected Overridable Sub AddServices()
        End Sub

        Protected Overridable Sub AfterShellCreated()
        End Sub

        ''' <summary>AddServices on every module, then Load on every module.</summary>
        Private Sub LoadModules()
            Dim modules As New List(Of ModuleInit)
            Dim enumerator As Services.IModuleEnumerator = m_RootWorkItem.Services.Get(Of Services.IModuleEnumerator)()
            If enumerator Is Nothing Then Return
            For Each asm As Reflection.Assembly In enumerator.EnumerateModules()
                For Each t As Type In Services.ReflectionModuleEnumerator.ModuleTypes(asm)
                    Dim m As ModuleInit = CType(Activator.CreateInstance(t), ModuleInit)
                    m_RootWorkItem.BuildUp(m)
                    modules.Add(m)
                Next
            Next
            For Each m As ModuleInit In modules
                m.AddServices()
            Next
            For Each m As ModuleInit In modules
                m.Load()
            Next
        End Sub
    End Class

End Namespace
