Option Strict On
Option Explicit On

Imports System
Imports System.Runtime.Serialization

Namespace FileServer
    
    ''' <summary>
    ''' Run-status record for one package task. Every member is optional on the wire: an omitted
    ''' Guid reads Guid.Empty, an omitted date reads Nothing, and an omitted string reads Nothing.
    ''' Setters raise PropertyChanged only when the stored value actually changes, by the comparison
    ''' each setter uses. Stepping into these accessors in the debugger steps over them.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="PackageStatusDTO", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Dao.Dto"),  _
     System.SerializableAttribute()>  _
    Public Class PackageStatusDTO
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' NonSerialized keeps extension data out of the binary path. The DataContractSerializer
        ''' fills it through IExtensibleDataObject with elements this contract does not know, and
        ''' writes them back when the object is sent again. Clearing it drops those elements from
        ''' the outgoing copy.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField applies to the Serializable (binary formatter) path only. It lets a stream
        ''' that lacks this field still load, leaving the default value. That path keys on the
        ''' backing field name, so renaming a field breaks previously saved streams.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CommandField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreateDateField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedByField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DescriptionField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedByField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedDateField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PackageStatusIdField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private RunDateField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StatusField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TaskField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private WorkstationField As System.Guid
        
        ''' <summary>
        ''' DataMember sets no Name, so the property name is the element name on the wire, and
        ''' renaming it breaks exchange with the server. With no Order set, members are written and
        ''' read in alphabetical order. An element out of that order is not bound to its property.
        ''' </summary>
        <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Command() As System.Guid
            Get
                Return Me.CommandField
            End Get
            Set
                ' Guid compares by value. Assigning Guid.Empty to a member that was absent on the
                ' wire raises nothing, because the field already holds Guid.Empty.
                If (Me.CommandField.Equals(value) <> True) Then
                    Me.CommandField = value
                    Me.RaisePropertyChanged("Command")
                End If
            End Set
        End Property
        
        <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CreateDate() As System.Nullable(Of Date)
            Get
                Return Me.CreateDateField
            End Get
            Set
                ' Nullable Equals treats two Nothing values as equal, so clearing an already empty
                ' date raises no event. Nothing replaced by a date, or a date replaced by Nothing,
                ' does raise it.
                If (Me.CreateDateField.Equals(value) <> True) Then
                    Me.CreateDateField = value
                    Me.RaisePropertyChanged("CreateDate")
                End If
            End Set
        End Property
        
        <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CreatedBy() As System.Guid
            Get
                Return Me.CreatedByField
            End Get
            Set
                If (Me.CreatedByField.Equals(value) <> True) Then
                    Me.CreatedByField = value
                    Me.RaisePropertyChanged("CreatedBy")
                End If
            End Set
        End Property
        
        <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Description() As String
            Get
                Return Me.DescriptionField
            End Get
            Set
                ' Strings are compared by reference here, not by text. A different String instance
                ' with the same text is still stored and still raises PropertyChanged. Only the
                ' very same instance, or Nothing over Nothing, is skipped.
                If (Object.ReferenceEquals(Me.DescriptionField, value) <> True) Then
                    Me.DescriptionField = value
                    Me.RaisePropertyChanged("Description")
                End If
            End Set
        End Property
        
        <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ModifiedBy() As System.Guid
            Get
                Return Me.ModifiedByField
            End Get
            Set
                If (Me.ModifiedByField.Equals(value) <> True) Then
                    Me.ModifiedByField = value
                    Me.RaisePropertyChanged("ModifiedBy")
                End If
            End Set
        End Property
        
        <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ModifiedDate() As System.Nullable(Of Date)
            Get
                Return Me.ModifiedDateField
            End Get
            Set
                If (Me.ModifiedDateField.Equals(value) <> True) Then
                    Me.ModifiedDateField = value
                    Me.RaisePropertyChanged("ModifiedDate")
                End If
            End Set
        End Property
        
        <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property PackageStatusId() As System.Guid
            Get
                Return Me.PackageStatusIdField
            End Get
            Set
                If (Me.PackageStatusIdField.Equals(value) <> True) Then
                    Me.PackageStatusIdField = value
                    Me.RaisePropertyChanged("PackageStatusId")
                End If
            End Set
        End Property
        
        <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property RunDate() As System.Nullable(Of Date)
            Get
                Return Me.RunDateField
            End Get
            Set
                If (Me.RunDateField.Equals(value) <> True) Then
                    Me.RunDateField = value
                    Me.RaisePropertyChanged("RunDate")
                End If
            End Set
        End Property
        
        <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Status() As String
            Get
                Return Me.StatusField
            End Get
            Set
                ' Status is compared by reference, as Description is. Reassigning an equal status
                ' string from a fresh reply still raises PropertyChanged.
                If (Object.ReferenceEquals(Me.StatusField, value) <> True) Then
                    Me.StatusField = value
                    Me.RaisePropertyChanged("Status")
                End If
            End Set
        End Property
        
        <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Task() As System.Guid
            Get
                Return Me.TaskField
            End Get
            Set
                If (Me.TaskField.Equals(value) <> True) Then
                    Me.TaskField = value
                    Me.RaisePropertyChanged("Task")
                End If
            End Set
        End Property
        
        <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Workstation() As System.Guid
            Get
                Return Me.WorkstationField
            End Get
            Set
                If (Me.WorkstationField.Equals(value) <> True) Then
                    Me.WorkstationField = value
                    Me.RaisePropertyChanged("Workstation")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Setting ExtensionData raises no PropertyChanged, so bound screens are never told of it.
        ''' </summary>
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Raised once per changed property, with that property's name. ExtensionData never raises
        ''' it.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' RaiseEvent does nothing when no handler is attached, so no null check is needed.
        ''' Handlers run synchronously on the thread that set the property, before the setter
        ''' returns. When a setter runs off the UI thread, bound Windows Forms controls are reached
        ''' from that thread. propertyName must equal the property's name exactly, because bindings
        ''' match on that text.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Status of a package run as the message manager reports it. Every member is a required String
    ''' except messagesField, which holds the per-task messages. The comparisons and events follow
    ''' the same pattern as PackageStatusDTO.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="packagestatus", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.MessageManager"),  _
     System.SerializableAttribute()>  _
    Public Class packagestatus
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' These fields carry no OptionalField. Under version-tolerant binary serialization, a
        ''' stream missing any one of them fails to load instead of defaulting.
        ''' </summary>
        Private firstfailureFieldField As String
        
        Private idFieldField As String
        
        Private localrundateFieldField As String
        
        ''' <summary>
        ''' messagesField may be Nothing even though it is required, if the server sends it as nil.
        ''' Read it with a null check before iterating.
        ''' </summary>
        Private messagesFieldField As System.Collections.Generic.List(Of message)
        
        Private nameFieldField As String
        
        Private rundateFieldField As String
        
        Private statusFieldField As String
        
        Private totaltasksFieldField As String
        
        Private workstationidFieldField As String
        
        ''' <summary>
        ''' IsRequired means every member of packagestatus must be present in the server's reply, or
        ''' deserialization throws a SerializationException. An element sent as nil is still
        ''' accepted and reads as Nothing, so required does not mean non-null. Dates, counts and ids
        ''' all arrive as unparsed text; for example, totaltasksField "12" stays the string "12".
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property firstfailureField() As String
            Get
                Return Me.firstfailureFieldField
            End Get
            Set
                If (Object.ReferenceEquals(Me.firstfailureFieldField, value) <> True) Then
                    Me.firstfailureFieldField = value
                    Me.RaisePropertyChanged("firstfailureField")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The "Field" suffix is part of the property name, and with no Name on DataMember the
        ''' property name is the element name. Trimming it changes the wire name and breaks the
        ''' required-member check.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property idField() As String
            Get
                Return Me.idFieldField
            End Get
            Set
                If (Object.ReferenceEquals(Me.idFieldField, value) <> True) Then
                    Me.idFieldField = value
                    Me.RaisePropertyChanged("idField")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property localrundateField() As String
            Get
                Return Me.localrundateFieldField
            End Get
            Set
                If (Object.ReferenceEquals(Me.localrundateFieldField, value) <> True) Then
                    Me.localrundateFieldField = value
                    Me.RaisePropertyChanged("localrundateField")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property messagesField() As System.Collections.Generic.List(Of message)
            Get
                Return Me.messagesFieldField
            End Get
            Set
                ' The list is compared by reference, so Add, Remove or edits to items in the
                ' current list raise no PropertyChanged. Bound screens see a change only when a
                ' different list instance is assigned. The same holds for Groups and Sites.
                If (Object.ReferenceEquals(Me.messagesFieldField, value) <> True) Then
                    Me.messagesFieldField = value
                    Me.RaisePropertyChanged("messagesField")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property nameField() As String
            Get
                Return Me.nameFieldField
            End Get
            Set
                If (Object.ReferenceEquals(Me.nameFieldField, value) <> True) Then
                    Me.nameFieldField = value
                    Me.RaisePropertyChanged("nameField")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property rundateField() As String
            Get
                Return Me.rundateFieldField
            End Get
            Set
                If (Object.ReferenceEquals(Me.rundateFieldField, value) <> True) Then
                    Me.rundateFieldField = value
                    Me.RaisePropertyChanged("rundateField")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property statusField() As String
            Get
                Return Me.statusFieldField
            End Get
            Set
                ' statusField is compared by reference. Each fresh reply brings new String
                ' instances, so copying one into an existing object raises the event even when the
                ' text is unchanged.
                If (Object.ReferenceEquals(Me.statusFieldField, value) <> True) Then
                    Me.statusFieldField = value
                    Me.RaisePropertyChanged("statusField")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property totaltasksField() As String
            Get
                Return Me.totaltasksFieldField
            End Get
            Set
                If (Object.ReferenceEquals(Me.totaltasksFieldField, value) <> True) Then
                    Me.totaltasksFieldField = value
                    Me.RaisePropertyChanged("totaltasksField")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property workstationidField() As String
            Get
                Return Me.workstationidFieldField
            End Get
            Set
                If (Object.ReferenceEquals(Me.workstationidFieldField, value) <> True) Then
                    Me.workstationidFieldField = value
                    Me.RaisePropertyChanged("workstationidField")
                End If
            End Set
        End Property
        
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' One per-task command message inside packagestatus.messagesField. Every member is a required
    ''' String, with no parsing or range check on this side.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="message", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.MessageManager"),  _
     System.SerializableAttribute()>  _
    Public Class message
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        Private commandidFieldField As String
        
        Private descFieldField As String
        
        Private errorlevelFieldField As String
        
        Private taskidFieldField As String
        
        ''' <summary>
        ''' Each of the four members is required in every message element, but each may arrive as
        ''' Nothing if it is sent as nil.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property commandidField() As String
            Get
                Return Me.commandidFieldField
            End Get
            Set
                If (Object.ReferenceEquals(Me.commandidFieldField, value) <> True) Then
                    Me.commandidFieldField = value
                    Me.RaisePropertyChanged("commandidField")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property descField() As String
            Get
                Return Me.descFieldField
            End Get
            Set
                If (Object.ReferenceEquals(Me.descFieldField, value) <> True) Then
                    Me.descFieldField = value
                    Me.RaisePropertyChanged("descField")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property errorlevelField() As String
            Get
                Return Me.errorlevelFieldField
            End Get
            Set
                If (Object.ReferenceEquals(Me.errorlevelFieldField, value) <> True) Then
                    Me.errorlevelFieldField = value
                    Me.RaisePropertyChanged("errorlevelField")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property taskidField() As String
            Get
                Return Me.taskidFieldField
            End Get
            Set
                If (Object.ReferenceEquals(Me.taskidFieldField, value) <> True) Then
                    Me.taskidFieldField = value
                    Me.RaisePropertyChanged("taskidField")
                End If
            End Set
        End Property
        
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Restaurant concept with its groups. Members are optional on the wire except in effect for
    ''' the two Date members, which fall back to Date.MinValue rather than Nothing.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="ConceptDTO", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Dao.Dto"),  _
     System.SerializableAttribute()>  _
    Public Class ConceptDTO
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ConceptDescriptionField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ConceptIdField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ConceptInventoryBreakpointField As System.Nullable(Of Integer)
        
        ''' <summary>
        ''' ConceptIsLocked has three states: True, False and Nothing when omitted. Moving from
        ''' Nothing to False raises the event.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ConceptIsLockedField As System.Nullable(Of Boolean)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ConceptNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ConceptPOSTypeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ConceptPOSVersionField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedByField As System.Guid
        
        ''' <summary>
        ''' CreatedDate and ModifiedDate on ConceptDTO are plain Date, not Nullable(Of Date) as on
        ''' GroupDTO and PackageStatusDTO. When the server omits either element, it reads
        ''' Date.MinValue (1/1/0001), never Nothing, so a test for Nothing never matches.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedDateField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DisabledField As System.Nullable(Of Boolean)
        
        ''' <summary>
        ''' Groups reads Nothing when the server omits it, not an empty list.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private GroupsField As System.Collections.Generic.List(Of GroupDTO)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedByField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedDateField As Date
        
        <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ConceptDescription() As String
            Get
                Return Me.ConceptDescriptionField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ConceptDescriptionField, value) <> True) Then
                    Me.ConceptDescriptionField = value
                    Me.RaisePropertyChanged("ConceptDescription")
                End If
            End Set
        End Property
        
        <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ConceptId() As System.Guid
            Get
                Return Me.ConceptIdField
            End Get
            Set
                If (Me.ConceptIdField.Equals(value) <> True) Then
                    Me.ConceptIdField = value
                    Me.RaisePropertyChanged("ConceptId")
                End If
            End Set
        End Property
        
        <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ConceptInventoryBreakpoint() As System.Nullable(Of Integer)
            Get
                Return Me.ConceptInventoryBreakpointField
            End Get
            Set
                ' Nullable values compare with Nothing as its own value. Going from Nothing to 0
                ' raises the event, and Nothing over Nothing does not.
                If (Me.ConceptInventoryBreakpointField.Equals(value) <> True) Then
                    Me.ConceptInventoryBreakpointField = value
                    Me.RaisePropertyChanged("ConceptInventoryBreakpoint")
                End If
            End Set
        End Property
        
        <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ConceptIsLocked() As System.Nullable(Of Boolean)
            Get
                Return Me.ConceptIsLockedField
            End Get
            Set
                If (Me.ConceptIsLockedField.Equals(value) <> True) Then
                    Me.ConceptIsLockedField = value
                    Me.RaisePropertyChanged("ConceptIsLocked")
                End If
            End Set
        End Property
        
        <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ConceptName() As String
            Get
                Return Me.ConceptNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ConceptNameField, value) <> True) Then
                    Me.ConceptNameField = value
                    Me.RaisePropertyChanged("ConceptName")
                End If
            End Set
        End Property
        
        <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ConceptPOSType() As String
            Get
                Return Me.ConceptPOSTypeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ConceptPOSTypeField, value) <> True) Then
                    Me.ConceptPOSTypeField = value
                    Me.RaisePropertyChanged("ConceptPOSType")
                End If
            End Set
        End Property
        
        <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ConceptPOSVersion() As String
            Get
                Return Me.ConceptPOSVersionField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ConceptPOSVersionField, value) <> True) Then
                    Me.ConceptPOSVersionField = value
                    Me.RaisePropertyChanged("ConceptPOSVersion")
                End If
            End Set
        End Property
        
        <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CreatedBy() As System.Guid
            Get
                Return Me.CreatedByField
            End Get
            Set
                If (Me.CreatedByField.Equals(value) <> True) Then
                    Me.CreatedByField = value
                    Me.RaisePropertyChanged("CreatedBy")
                End If
            End Set
        End Property
        
        <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CreatedDate() As Date
            Get
                Return Me.CreatedDateField
            End Get
            Set
                ' Date equality compares ticks only and ignores Kind. Assigning the same instant
                ' as Utc when the stored value is Local counts as equal. The field is not updated,
                ' no event is raised, and the old Kind stays.
                If (Me.CreatedDateField.Equals(value) <> True) Then
                    Me.CreatedDateField = value
                    Me.RaisePropertyChanged("CreatedDate")
                End If
            End Set
        End Property
        
        <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Disabled() As System.Nullable(Of Boolean)
            Get
                Return Me.DisabledField
            End Get
            Set
                If (Me.DisabledField.Equals(value) <> True) Then
                    Me.DisabledField = value
                    Me.RaisePropertyChanged("Disabled")
                End If
            End Set
        End Property
        
        <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Groups() As System.Collections.Generic.List(Of GroupDTO)
            Get
                Return Me.GroupsField
            End Get
            Set
                ' Only assigning a new list raises Groups; changes made inside the current list go
                ' unreported.
                If (Object.ReferenceEquals(Me.GroupsField, value) <> True) Then
                    Me.GroupsField = value
                    Me.RaisePropertyChanged("Groups")
                End If
            End Set
        End Property
        
        <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ModifiedBy() As System.Guid
            Get
                Return Me.ModifiedByField
            End Get
            Set
                If (Me.ModifiedByField.Equals(value) <> True) Then
                    Me.ModifiedByField = value
                    Me.RaisePropertyChanged("ModifiedBy")
                End If
            End Set
        End Property
        
        <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ModifiedDate() As Date
            Get
                Return Me.ModifiedDateField
            End Get
            Set
                If (Me.ModifiedDateField.Equals(value) <> True) Then
                    Me.ModifiedDateField = value
                    Me.RaisePropertyChanged("ModifiedDate")
                End If
            End Set
        End Property
        
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Group within a concept, holding its sites and a back reference to the concept. Its dates are
    ''' nullable, unlike those on ConceptDTO.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="GroupDTO", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Dao.Dto"),  _
     System.SerializableAttribute()>  _
    Public Class GroupDTO
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Concept points back to a ConceptDTO, whose Groups list may hold this same group. Neither
        ''' contract sets IsReference, so if both directions are filled the graph has a cycle. The
        ''' DataContractSerializer rejects a cyclic graph unless reference tracking is turned on for
        ''' the serializer itself.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ConceptField As ConceptDTO
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedByField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedDateField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Disabled has three states; Nothing when omitted is distinct from False for both the
        ''' Equals check and any binding.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DisabledField As System.Nullable(Of Boolean)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private GroupDescriptionField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private GroupIdField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private GroupNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedByField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedDateField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Sites reads Nothing when the server omits it, not an empty list.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SitesField As System.Collections.Generic.List(Of SiteDTO)
        
        <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Concept() As ConceptDTO
            Get
                Return Me.ConceptField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ConceptField, value) <> True) Then
                    Me.ConceptField = value
                    Me.RaisePropertyChanged("Concept")
                End If
            End Set
        End Property
        
        <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CreatedBy() As System.Guid
            Get
                Return Me.CreatedByField
            End Get
            Set
                If (Me.CreatedByField.Equals(value) <> True) Then
                    Me.CreatedByField = value
                    Me.RaisePropertyChanged("CreatedBy")
                End If
            End Set
        End Property
        
        <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CreatedDate() As System.Nullable(Of Date)
            Get
                Return Me.CreatedDateField
            End Get
            Set
                If (Me.CreatedDateField.Equals(value) <> True) Then
                    Me.CreatedDateField = value
                    Me.RaisePropertyChanged("CreatedDate")
                End If
            End Set
        End Property
        
        <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Disabled() As System.Nullable(Of Boolean)
            Get
                Return Me.DisabledField
            End Get
            Set
                If (Me.DisabledField.Equals(value) <> True) Then
                    Me.DisabledField = value
                    Me.RaisePropertyChanged("Disabled")
                End If
            End Set
        End Property
        
        <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property GroupDescription() As String
            Get
                Return Me.GroupDescriptionField
            End Get
            Set
                If (Object.ReferenceEquals(Me.GroupDescriptionField, value) <> True) Then
                    Me.GroupDescriptionField = value
                    Me.RaisePropertyChanged("GroupDescription")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' GroupId reads Guid.Empty when omitted. Two groups built without ids both hold Guid.Empty
        ''' and cannot be told apart by it.
        ''' </summary>
        <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property GroupId() As System.Guid
            Get
                Return Me.GroupIdField
            End Get
            Set
                If (Me.GroupIdField.Equals(value) <> True) Then
                    Me.GroupIdField = value
                    Me.RaisePropertyChanged("GroupId")
                End If
            End Set
        End Property
        
        <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property GroupName() As String
            Get
                Return Me.GroupNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.GroupNameField, value) <> True) Then
                    Me.GroupNameField = value
                    Me.RaisePropertyChanged("GroupName")
                End If
            End Set
        End Property
        
        <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ModifiedBy() As System.Guid
            Get
                Return Me.ModifiedByField
            End Get
            Set
                If (Me.ModifiedByField.Equals(value) <> True) Then
                    Me.ModifiedByField = value
                    Me.RaisePropertyChanged("ModifiedBy")
                End If
            End Set
        End Property
        
        <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ModifiedDate() As System.Nullable(Of Date)
            Get
                Return Me.ModifiedDateField
            End Get
            Set
                If (Me.ModifiedDateField.Equals(value) <> True) Then
                    Me.ModifiedDateField = value
                    Me.RaisePropertyChanged("ModifiedDate")
                End If
            End Set
        End Property
        
        <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Sites() As System.Collections.Generic.List(Of SiteDTO)
            Get
                Return Me.SitesField
            End Get
            Set
                ' Only assigning a new list raises Sites; changes made inside the current list go
                ' unreported.
                If (Object.ReferenceEquals(Me.SitesField, value) <> True) Then
                    Me.SitesField = value
                    Me.RaisePropertyChanged("Sites")
                End If
            End Set
        End Property
        
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
