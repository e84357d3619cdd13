Option Strict On
Option Explicit On

Imports System.Runtime.Serialization

Namespace FileServer
    
    ''' <summary>
    ''' Name and Namespace must match the service's contract exactly. The namespace is one string
    ''' split over two lines by &amp; _. The class itself can be renamed without changing the
    ''' message. Each property name is its member name in the message, because no DataMember here
    ''' sets a Name. The attributes mark the class as generated and make step-into pass over its
    ''' accessors.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="PackageDTO", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Dao.Dt"& _ 
        "o"),  _
     System.SerializableAttribute()>  _
    Public Class PackageDTO
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Excluded from [Serializable] field serialization. The data contract serializer fills it
        ''' through IExtensibleDataObject instead. It holds any members the service sent that this
        ''' class has no property for, so they go back unchanged when the record is sent to the
        ''' service again.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets the [Serializable] path read streams that lack this field without
        ''' failing. The field then keeps its default, Guid.Empty for a Guid.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedByField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedDateField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DisabledField As System.Nullable(Of Boolean)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private JobIdField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedByField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedDateField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PackageDescriptionField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PackageIdField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PackageNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private RunDateField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TasksField As System.Collections.Generic.List(Of TaskDTO)
        
        ''' <summary>
        ''' Workstations holds WorkstationDTO, whose Packages holds PackageDTO, so a package can
        ''' reach itself through its workstations. Code that walks this graph must track what it has
        ''' already visited.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private WorkstationsField As System.Collections.Generic.List(Of WorkstationDTO)
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Not a data member, and its setter raises no PropertyChanged, unlike every other
        ''' property. Replacing or clearing this object before the record goes back to the service
        ''' drops the members it carried.
        ''' </summary>
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CreatedBy() As System.Guid
            Get
                Return Me.CreatedByField
            End Get
            Set
                ' Guid setters compare by value. Assigning Guid.Empty over the default raises
                ' nothing, and neither does any equal Guid.
                If (Me.CreatedByField.Equals(value) <> true) Then
                    Me.CreatedByField = value
                    Me.RaisePropertyChanged("CreatedBy")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CreatedDate() As System.Nullable(Of Date)
            Get
                Return Me.CreatedDateField
            End Get
            Set
                ' Nullable equality treats Nothing as equal to Nothing, so that assignment raises
                ' no event. Date equality compares ticks only, so the same clock time with a
                ' different Kind (Utc against Local) counts as unchanged. In that case the new
                ' value is not stored at all.
                If (Me.CreatedDateField.Equals(value) <> true) Then
                    Me.CreatedDateField = value
                    Me.RaisePropertyChanged("CreatedDate")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Disabled() As System.Nullable(Of Boolean)
            Get
                Return Me.DisabledField
            End Get
            Set
                If (Me.DisabledField.Equals(value) <> true) Then
                    Me.DisabledField = value
                    Me.RaisePropertyChanged("Disabled")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property JobId() As System.Guid
            Get
                Return Me.JobIdField
            End Get
            Set
                If (Me.JobIdField.Equals(value) <> true) Then
                    Me.JobIdField = value
                    Me.RaisePropertyChanged("JobId")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ModifiedBy() As System.Guid
            Get
                Return Me.ModifiedByField
            End Get
            Set
                If (Me.ModifiedByField.Equals(value) <> true) Then
                    Me.ModifiedByField = value
                    Me.RaisePropertyChanged("ModifiedBy")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ModifiedDate() As System.Nullable(Of Date)
            Get
                Return Me.ModifiedDateField
            End Get
            Set
                If (Me.ModifiedDateField.Equals(value) <> true) Then
                    Me.ModifiedDateField = value
                    Me.RaisePropertyChanged("ModifiedDate")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property PackageDescription() As String
            Get
                Return Me.PackageDescriptionField
            End Get
            Set
                ' String setters compare references, not text. An equal string held in a different
                ' instance still counts as a change and raises PropertyChanged. Nothing assigned
                ' over Nothing raises no event.
                If (Object.ReferenceEquals(Me.PackageDescriptionField, value) <> true) Then
                    Me.PackageDescriptionField = value
                    Me.RaisePropertyChanged("PackageDescription")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property PackageId() As System.Guid
            Get
                Return Me.PackageIdField
            End Get
            Set
                If (Me.PackageIdField.Equals(value) <> true) Then
                    Me.PackageIdField = value
                    Me.RaisePropertyChanged("PackageId")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property PackageName() As String
            Get
                Return Me.PackageNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.PackageNameField, value) <> true) Then
                    Me.PackageNameField = value
                    Me.RaisePropertyChanged("PackageName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property RunDate() As System.Nullable(Of Date)
            Get
                Return Me.RunDateField
            End Get
            Set
                If (Me.RunDateField.Equals(value) <> true) Then
                    Me.RunDateField = value
                    Me.RaisePropertyChanged("RunDate")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Tasks() As System.Collections.Generic.List(Of TaskDTO)
            Get
                Return Me.TasksField
            End Get
            Set
                ' Compares references, not contents. Assigning the same list instance again raises
                ' nothing. Adding, removing or changing items inside the list never raises
                ' PropertyChanged either, so a bound screen sees those changes only when a
                ' different list instance is assigned.
                If (Object.ReferenceEquals(Me.TasksField, value) <> true) Then
                    Me.TasksField = value
                    Me.RaisePropertyChanged("Tasks")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Workstations() As System.Collections.Generic.List(Of WorkstationDTO)
            Get
                Return Me.WorkstationsField
            End Get
            Set
                If (Object.ReferenceEquals(Me.WorkstationsField, value) <> true) Then
                    Me.WorkstationsField = value
                    Me.RaisePropertyChanged("Workstations")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' RaiseEvent does nothing when no handler is attached, so no null check is needed.
        ''' Handlers run synchronously on the thread that set the property, after the field already
        ''' holds the new value. The name passed must be the property's exact name, or bound
        ''' controls won't refresh.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' A workstation record. Its Packages list points back at PackageDTO. Its created and modified
    ''' dates are plain Date, so unset values read as Date.MinValue.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="WorkstationDTO", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Dao.Dt"& _ 
        "o"),  _
     System.SerializableAttribute()>  _
    Public Class WorkstationDTO
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Same role as on PackageDTO: carries members this class doesn't know back to the service.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedByField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedDateField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedByField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedDateField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PackagesField As System.Collections.Generic.List(Of PackageDTO)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private WorkstationDescriptionField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private WorkstationIdField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private WorkstationNameField As String
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CreatedBy() As System.Guid
            Get
                Return Me.CreatedByField
            End Get
            Set
                If (Me.CreatedByField.Equals(value) <> true) Then
                    Me.CreatedByField = value
                    Me.RaisePropertyChanged("CreatedBy")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CreatedDate() As Date
            Get
                Return Me.CreatedDateField
            End Get
            Set
                ' Plain Date, not nullable as on PackageDTO. When the message omits this member,
                ' the field keeps Date.MinValue, 1 January 0001, rather than Nothing. The same
                ' ticks-only equality applies, so a change of Kind alone is ignored.
                If (Me.CreatedDateField.Equals(value) <> true) Then
                    Me.CreatedDateField = value
                    Me.RaisePropertyChanged("CreatedDate")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ModifiedBy() As System.Guid
            Get
                Return Me.ModifiedByField
            End Get
            Set
                If (Me.ModifiedByField.Equals(value) <> true) Then
                    Me.ModifiedByField = value
                    Me.RaisePropertyChanged("ModifiedBy")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ModifiedDate() As Date
            Get
                Return Me.ModifiedDateField
            End Get
            Set
                If (Me.ModifiedDateField.Equals(value) <> true) Then
                    Me.ModifiedDateField = value
                    Me.RaisePropertyChanged("ModifiedDate")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Packages() As System.Collections.Generic.List(Of PackageDTO)
            Get
                Return Me.PackagesField
            End Get
            Set
                ' Reference comparison, as on PackageDTO.Tasks: changes made inside the list raise
                ' no event.
                If (Object.ReferenceEquals(Me.PackagesField, value) <> true) Then
                    Me.PackagesField = value
                    Me.RaisePropertyChanged("Packages")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property WorkstationDescription() As String
            Get
                Return Me.WorkstationDescriptionField
            End Get
            Set
                If (Object.ReferenceEquals(Me.WorkstationDescriptionField, value) <> true) Then
                    Me.WorkstationDescriptionField = value
                    Me.RaisePropertyChanged("WorkstationDescription")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property WorkstationId() As System.Guid
            Get
                Return Me.WorkstationIdField
            End Get
            Set
                If (Me.WorkstationIdField.Equals(value) <> true) Then
                    Me.WorkstationIdField = value
                    Me.RaisePropertyChanged("WorkstationId")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property WorkstationName() As String
            Get
                Return Me.WorkstationNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.WorkstationNameField, value) <> true) Then
                    Me.WorkstationNameField = value
                    Me.RaisePropertyChanged("WorkstationName")
                End If
            End Set
        End Property
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' A task record. Disabled is nullable here as on PackageDTO, while the created and modified
    ''' dates are plain Date.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="TaskDTO", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Dao.Dt"& _ 
        "o"),  _
     System.SerializableAttribute()>  _
    Public Class TaskDTO
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CommandsField As System.Collections.Generic.List(Of CommandDTO)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedByField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedDateField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DisabledField As System.Nullable(Of Boolean)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedByField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedDateField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TaskDescriptionField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TaskIdField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TaskNameField As String
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Commands() As System.Collections.Generic.List(Of CommandDTO)
            Get
                Return Me.CommandsField
            End Get
            Set
                ' Same reference rule as PackageDTO.Tasks. Editing or reordering commands in place
                ' raises nothing for bound screens.
                If (Object.ReferenceEquals(Me.CommandsField, value) <> true) Then
                    Me.CommandsField = value
                    Me.RaisePropertyChanged("Commands")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CreatedBy() As System.Guid
            Get
                Return Me.CreatedByField
            End Get
            Set
                If (Me.CreatedByField.Equals(value) <> true) Then
                    Me.CreatedByField = value
                    Me.RaisePropertyChanged("CreatedBy")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CreatedDate() As Date
            Get
                Return Me.CreatedDateField
            End Get
            Set
                If (Me.CreatedDateField.Equals(value) <> true) Then
                    Me.CreatedDateField = value
                    Me.RaisePropertyChanged("CreatedDate")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Disabled() As System.Nullable(Of Boolean)
            Get
                Return Me.DisabledField
            End Get
            Set
                ' Nothing, True and False are three distinct values here. Changing between Nothing
                ' and False counts as a change and raises PropertyChanged.
                If (Me.DisabledField.Equals(value) <> true) Then
                    Me.DisabledField = value
                    Me.RaisePropertyChanged("Disabled")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ModifiedBy() As System.Guid
            Get
                Return Me.ModifiedByField
            End Get
            Set
                If (Me.ModifiedByField.Equals(value) <> true) Then
                    Me.ModifiedByField = value
                    Me.RaisePropertyChanged("ModifiedBy")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ModifiedDate() As Date
            Get
                Return Me.ModifiedDateField
            End Get
            Set
                If (Me.ModifiedDateField.Equals(value) <> true) Then
                    Me.ModifiedDateField = value
                    Me.RaisePropertyChanged("ModifiedDate")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property TaskDescription() As String
            Get
                Return Me.TaskDescriptionField
            End Get
            Set
                If (Object.ReferenceEquals(Me.TaskDescriptionField, value) <> true) Then
                    Me.TaskDescriptionField = value
                    Me.RaisePropertyChanged("TaskDescription")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property TaskId() As System.Guid
            Get
                Return Me.TaskIdField
            End Get
            Set
                If (Me.TaskIdField.Equals(value) <> true) Then
                    Me.TaskIdField = value
                    Me.RaisePropertyChanged("TaskId")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property TaskName() As String
            Get
                Return Me.TaskNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.TaskNameField, value) <> true) Then
                    Me.TaskNameField = value
                    Me.RaisePropertyChanged("TaskName")
                End If
            End Set
        End Property
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' A command record. Params and Script are plain strings, stored exactly as assigned, with no
    ''' parsing or validation in this class.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="CommandDTO", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Dao.Dt"& _ 
        "o"),  _
     System.SerializableAttribute()>  _
    Public Class CommandDTO
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CommandDescriptionField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CommandIdField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CommandNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedByField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedDateField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FunctionNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedByField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedDateField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ParamsField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ScriptField As String
        
        ''' <summary>
        ''' When the message omits this member, the field keeps its type's default value.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TypeField As CommandTypesEnum
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CommandDescription() As String
            Get
                Return Me.CommandDescriptionField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CommandDescriptionField, value) <> true) Then
                    Me.CommandDescriptionField = value
                    Me.RaisePropertyChanged("CommandDescription")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CommandId() As System.Guid
            Get
                Return Me.CommandIdField
            End Get
            Set
                If (Me.CommandIdField.Equals(value) <> true) Then
                    Me.CommandIdField = value
                    Me.RaisePropertyChanged("CommandId")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CommandName() As String
            Get
                Return Me.CommandNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CommandNameField, value) <> true) Then
                    Me.CommandNameField = value
                    Me.RaisePropertyChanged("CommandName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CreatedBy() As System.Guid
            Get
                Return Me.CreatedByField
            End Get
            Set
                If (Me.CreatedByField.Equals(value) <> true) Then
                    Me.CreatedByField = value
                    Me.RaisePropertyChanged("CreatedBy")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CreatedDate() As Date
            Get
                Return Me.CreatedDateField
            End Get
            Set
                If (Me.CreatedDateField.Equals(value) <> true) Then
                    Me.CreatedDateField = value
                    Me.RaisePropertyChanged("CreatedDate")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property FunctionName() As String
            Get
                Return Me.FunctionNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.FunctionNameField, value) <> true) Then
                    Me.FunctionNameField = value
                    Me.RaisePropertyChanged("FunctionName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ModifiedBy() As System.Guid
            Get
                Return Me.ModifiedByField
            End Get
            Set
                If (Me.ModifiedByField.Equals(value) <> true) Then
                    Me.ModifiedByField = value
                    Me.RaisePropertyChanged("ModifiedBy")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ModifiedDate() As Date
            Get
                Return Me.ModifiedDateField
            End Get
            Set
                If (Me.ModifiedDateField.Equals(value) <> true) Then
                    Me.ModifiedDateField = value
                    Me.RaisePropertyChanged("ModifiedDate")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Params() As String
            Get
                Return Me.ParamsField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ParamsField, value) <> true) Then
                    Me.ParamsField = value
                    Me.RaisePropertyChanged("Params")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Script() As String
            Get
                Return Me.ScriptField
            End Get
            Set
                ' Reference comparison, so re-assigning identical script text from a new string
                ' raises PropertyChanged again.
                If (Object.ReferenceEquals(Me.ScriptField, value) <> true) Then
                    Me.ScriptField = value
                    Me.RaisePropertyChanged("Script")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Type() As CommandTypesEnum
            Get
                Return Me.TypeField
            End Get
            Set
                If (Me.TypeField.Equals(value) <> true) Then
                    Me.TypeField = value
                    Me.RaisePropertyChanged("Type")
                End If
            End Set
        End Property
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Schedule belongs to a different contract namespace from the DTO classes above. Its Name and
    ''' Namespace must match the service's Schedule type, not the DTO namespace.
    ''' </summary>
    <System.Runtime.Serialization.DataContractAttribute(Name:="Schedule", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.TaskM"& _ 
        "anager"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute()>  _
    Public Class Schedule
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Plain Date, so an unset end is Date.MinValue, not Nothing. The setters never compare
        ''' EndDate with StartDate, so nothing in this class keeps the end after the start.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private EndDateField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IntervalField As ScheduleInterval
        
        ''' <summary>
        ''' Renaming this property changes its member name in the message. The service's value would
        ''' then no longer land here and would end up in ExtensionData instead.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ReocurringField As Boolean
        
        ''' <summary>
        ''' Any Integer is accepted, zero and negative values included. The setter applies no range
        ''' and enforces no link to Reocurring or Interval.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private RepeatCountField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StartDateField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private WSEndPointAddressField As String
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property EndDate() As Date
            Get
                Return Me.EndDateField
            End Get
            Set
                If (Me.EndDateField.Equals(value) <> true) Then
                    Me.EndDateField = value
                    Me.RaisePropertyChanged("EndDate")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Interval() As ScheduleInterval
            Get
                Return Me.IntervalField
            End Get
            Set
                If (Me.IntervalField.Equals(value) <> true) Then
                    Me.IntervalField = value
                    Me.RaisePropertyChanged("Interval")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Reocurring() As Boolean
            Get
                Return Me.ReocurringField
            End Get
            Set
                If (Me.ReocurringField.Equals(value) <> true) Then
                    Me.ReocurringField = value
                    Me.RaisePropertyChanged("Reocurring")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property RepeatCount() As Integer
            Get
                Return Me.RepeatCountField
            End Get
            Set
                If (Me.RepeatCountField.Equals(value) <> true) Then
                    Me.RepeatCountField = value
                    Me.RaisePropertyChanged("RepeatCount")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property StartDate() As Date
            Get
                Return Me.StartDateField
            End Get
            Set
                If (Me.StartDateField.Equals(value) <> true) Then
                    Me.StartDateField = value
                    Me.RaisePropertyChanged("StartDate")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Stored exactly as assigned; this class does no format check on the address.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property WSEndPointAddress() As String
            Get
                Return Me.WSEndPointAddressField
            End Get
            Set
                If (Object.ReferenceEquals(Me.WSEndPointAddressField, value) <> true) Then
                    Me.WSEndPointAddressField = value
                    Me.RaisePropertyChanged("WSEndPointAddress")
                End If
            End Set
        End Property
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
End Namespace
