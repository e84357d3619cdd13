' Client-side wire types for a remote file and deployment-job service. They cover data contracts
' for files, jobs, packages, tasks, commands, schedules, status reports and a concept, group and
' site hierarchy, plus wrapped request and reply messages, completion-argument classes for
' event-based asynchronous calls, three enums and the service contract interface. A caller builds
' a request object, passes it to an IFileServerService operation (directly or through a Begin/End
' pair) and reads the matching response object, inside which the data contracts nest. Each data
' contract setter raises PropertyChanged only when it sees a different value, and each class keeps
' unrecognised incoming elements in ExtensionData so they survive a read, edit and send-back
' cycle. Wire names come from attribute arguments and member names, so renaming or reordering
' members changes what the service sees.
Option Strict On
Option Explicit On
Imports System.Runtime.Serialization
Imports System

Namespace FileServer
    
    ''' <summary>
    ''' Describes one file held by the service: name, size, version number, checksum text, date,
    ''' author and comment. DataContractSerializer fills it through the DataMember properties, so
    ''' each element name equals its property name, and with no Order given the members are written
    ''' in alphabetical order. Unlike the later contracts, its change notification copies the
    ''' handler into a local variable before invoking it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="FsFileInfo", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.FileManager."& _ 
        "Implementation"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     Global.System.SerializableAttribute()>  _
    Public Class FsFileInfo
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds elements the serializer read but could not map to any member, so writing this
        ''' object back out reproduces them. NonSerialized keeps this holder out of binary or SOAP
        ''' formatter output, which the Serializable attribute on the class would otherwise include.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets a binary formatter stream that lacks this field still deserialize,
        ''' leaving the field at its default. The same applies to each field of this class that
        ''' carries the attribute.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AuthorField As String
        
        ''' <summary>
        ''' The checksum is stored as text; this class neither computes it nor compares it against
        ''' file contents.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CRCField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CommentField As String
        
        ''' <summary>
        ''' A plain Date, not a nullable one, so an unset value reads as Date.MinValue rather than
        ''' Nothing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DateField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FilenameField As String
        
        ''' <summary>
        ''' Long, so sizes past Integer's ceiling of 2,147,483,647 bytes (about 2 GB) still fit; a
        ''' 3,000,000,000-byte file would overflow an Integer.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FilesizeField As Long
        
        ''' <summary>
        ''' A numeric version counter rather than a dotted version string; it stays 0 until a
        ''' message or caller sets it.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private VersionField As Long
        
        ''' <summary>
        ''' The serializer itself uses this property: it assigns the leftover elements after reading
        ''' and reads them back when writing. Assigning Nothing or a different object by hand drops
        ''' whatever the last incoming message carried.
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
        ''' The element name on the wire is Author; renaming the property would change the contract
        ''' the service matches against.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Author() As String
            Get
                Return Me.AuthorField
            End Get
            Set
                ' ReferenceEquals compares string instances, not their text. A new string with the
                ' same characters built at runtime still counts as a change and raises Author,
                ' while re-assigning the same instance, or Nothing over Nothing, stays silent.
                If (Object.ReferenceEquals(Me.AuthorField, value) <> true) Then
                    Me.AuthorField = value
                    Me.RaisePropertyChanged("Author")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CRC() As String
            Get
                Return Me.CRCField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CRCField, value) <> true) Then
                    Me.CRCField = value
                    Me.RaisePropertyChanged("CRC")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Comment() As String
            Get
                Return Me.CommentField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CommentField, value) <> true) Then
                    Me.CommentField = value
                    Me.RaisePropertyChanged("Comment")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Bracketed because Date is a Visual Basic keyword; the wire element is still named Date.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property [Date]() As Date
            Get
                Return Me.DateField
            End Get
            Set
                ' Date.Equals compares ticks only and ignores Kind. Assigning a Utc value whose
                ' ticks match the stored Local value therefore raises nothing and leaves the old
                ' Kind in place.
                If (Me.DateField.Equals(value) <> true) Then
                    Me.DateField = value
                    Me.RaisePropertyChanged("Date")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Filename() As String
            Get
                Return Me.FilenameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.FilenameField, value) <> true) Then
                    Me.FilenameField = value
                    Me.RaisePropertyChanged("Filename")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Filesize() As Long
            Get
                Return Me.FilesizeField
            End Get
            Set
                ' Long.Equals compares by value, so assigning 1024 over 1024 is silent, while 1024
                ' to 1025 stores the new size and raises Filesize.
                If (Me.FilesizeField.Equals(value) <> true) Then
                    Me.FilesizeField = value
                    Me.RaisePropertyChanged("Filesize")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Version() As Long
            Get
                Return Me.VersionField
            End Get
            Set
                If (Me.VersionField.Equals(value) <> true) Then
                    Me.VersionField = value
                    Me.RaisePropertyChanged("Version")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Bindings or other listeners attach here. Nothing in the class requires a listener.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Sends the event for the named property. The name must match the property's own name
        ''' exactly for a binding to refresh the right member; a misspelt name still fires but
        ''' updates nothing.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' PropertyChangedEvent is the hidden backing field Visual Basic creates for the
            ' PropertyChanged event. Copying it first means a handler removed on another thread
            ' between the test and the call cannot leave a null delegate to invoke.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            ' With no handler attached the local copy is Nothing and the method does nothing.
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' A deployment job as the service stores it: identity, audit stamps, status, run date, and the
    ''' packages and workstations it covers. Packages and workstations are full nested objects, so a
    ''' single job message carries the whole tree beneath it. Its change notification uses the same
    ''' local-copy pattern as FsFileInfo.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="JobDTO", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Dao.Dto"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     Global.System.SerializableAttribute()>  _
    Public Class JobDTO
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' CreatedBy and ModifiedBy hold Guid identifiers, not user names.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedByField As System.Guid
        
        ''' <summary>
        ''' A non-nullable Date, so an unset creation date reads as Date.MinValue.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedDateField As Date
        
        ''' <summary>
        ''' Nullable Boolean with three states: True, False, or Nothing when the sender left it
        ''' unset.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DisabledField As System.Nullable(Of Boolean)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private JobDescriptionField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private JobIdField As System.Guid
        
        ''' <summary>
        ''' Starts at 0, which is JobStatusEnum.Pass, so a freshly constructed job reads as Pass
        ''' rather than Unknown until a message or caller sets it.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private JobStatusField As JobStatusEnum
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedByField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedDateField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NameField As String
        
        ''' <summary>
        ''' Nothing until set. Nothing and an empty list are different values here: the first leaves
        ''' no list at all, the second a list with zero items.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PackagesField As System.Collections.Generic.List(Of PackageDTO)
        
        ''' <summary>
        ''' Non-nullable here, unlike PackageDTO.RunDate, so a job without a run date shows
        ''' Date.MinValue instead of Nothing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private RunDateField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private WorkstationsField As System.Collections.Generic.List(Of WorkstationDTO)
        
        ''' <summary>
        ''' Implements IExtensibleDataObject so elements the service adds to a job and this class
        ''' lacks are kept across a get-and-save round trip.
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
                ' Nullable(Of Boolean).Equals treats two empty values as equal, so Nothing over
                ' Nothing is silent. Nothing over False, or True over Nothing, stores the value
                ' and raises Disabled.
                If (Me.DisabledField.Equals(value) <> true) Then
                    Me.DisabledField = value
                    Me.RaisePropertyChanged("Disabled")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property JobDescription() As String
            Get
                Return Me.JobDescriptionField
            End Get
            Set
                If (Object.ReferenceEquals(Me.JobDescriptionField, value) <> true) Then
                    Me.JobDescriptionField = value
                    Me.RaisePropertyChanged("JobDescription")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property JobId() As System.Guid
            Get
                Return Me.JobIdField
            End Get
            Set
                ' Guid.Equals compares all sixteen bytes, so only a different identifier raises
                ' JobId.
                If (Me.JobIdField.Equals(value) <> true) Then
                    Me.JobIdField = value
                    Me.RaisePropertyChanged("JobId")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property JobStatus() As JobStatusEnum
            Get
                Return Me.JobStatusField
            End Get
            Set
                ' Enum Equals compares the underlying value, so Fail (1) over Fail is silent,
                ' while Fail over Unknown (2) raises JobStatus.
                If (Me.JobStatusField.Equals(value) <> true) Then
                    Me.JobStatusField = value
                    Me.RaisePropertyChanged("JobStatus")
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
        Public Property Name() As String
            Get
                Return Me.NameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.NameField, value) <> true) Then
                    Me.NameField = value
                    Me.RaisePropertyChanged("Name")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Assigning a new list raises Packages. Adding or removing items in the list already held
        ''' raises nothing, because List(Of T) has no change events, so a caller that needs
        ''' notification must assign a fresh list.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Packages() As System.Collections.Generic.List(Of PackageDTO)
            Get
                Return Me.PackagesField
            End Get
            Set
                ' The setter keeps the caller's list reference itself, so later edits the caller
                ' makes through that reference appear here without any event.
                If (Object.ReferenceEquals(Me.PackagesField, value) <> true) Then
                    Me.PackagesField = value
                    Me.RaisePropertyChanged("Packages")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property RunDate() As Date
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
        
        ''' <summary>
        ''' A workstation may in turn list packages, so a job can reach the same PackageDTO twice:
        ''' directly and through a workstation. Without reference preservation the serializer writes
        ''' each occurrence as a separate copy, and reading it back yields distinct objects.
        ''' </summary>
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
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Same local-copy and null-test sequence as FsFileInfo.RaisePropertyChanged, so a job with
        ''' no listeners raises nothing.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
End Namespace

Namespace FileServer
    
    ''' <summary>
    ''' A package within a job. It points back to its job by JobId, holds its tasks and target
    ''' workstations, and uses nullable dates so that unset created, modified and run dates travel
    ''' as nil rather than Date.MinValue. Its RaisePropertyChanged relies on RaiseEvent instead of a
    ''' local copy.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="PackageDTO", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Dao.Dt"& _ 
        "o"),  _
     System.SerializableAttribute()>  _
    Public Class PackageDTO
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedByField As System.Guid
        
        ''' <summary>
        ''' Nullable, so HasValue tells whether a creation date was ever supplied.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedDateField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DisabledField As System.Nullable(Of Boolean)
        
        ''' <summary>
        ''' Links the package to its owning job by identifier only, not by holding a JobDTO, so this
        ''' member cannot form a cycle back to the job.
        ''' </summary>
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
        
        ''' <summary>
        ''' Nullable run date: Nothing when the package has no run recorded, otherwise the stored
        ''' instant.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private RunDateField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Ordered list of tasks. The serializer writes them in list order, so the order in which
        ''' the caller adds them is the order received.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TasksField As System.Collections.Generic.List(Of TaskDTO)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private WorkstationsField As System.Collections.Generic.List(Of WorkstationDTO)
        
        ''' <summary>
        ''' Declared ahead of the properties here. Declaration order has no effect on the wire,
        ''' because with no Order set DataContractSerializer sorts data members alphabetically.
        ''' </summary>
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
        Public Property CreatedDate() As System.Nullable(Of Date)
            Get
                Return Me.CreatedDateField
            End Get
            Set
                ' Nullable(Of Date).Equals treats two empty values as equal and an empty value as
                ' different from a set one. Two set values compare by ticks with Kind ignored, so
                ' Nothing over a date raises CreatedDate.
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
                If (Object.ReferenceEquals(Me.PackageDescriptionField, value) <> true) Then
                    Me.PackageDescriptionField = value
                    Me.RaisePropertyChanged("PackageDescription")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The package's own identifier, separate from the JobId of the job it belongs to.
        ''' </summary>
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
        
        ''' <summary>
        ''' Each TaskDTO carries its own list of CommandDTO objects, so a package message nests
        ''' three levels: package, task, command.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Tasks() As System.Collections.Generic.List(Of TaskDTO)
            Get
                Return Me.TasksField
            End Get
            Set
                If (Object.ReferenceEquals(Me.TasksField, value) <> true) Then
                    Me.TasksField = value
                    Me.RaisePropertyChanged("Tasks")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' If a WorkstationDTO in this list has this same package in its Packages, the object graph
        ''' is cyclic, and DataContractSerializer refuses to write a cycle unless reference
        ''' preservation is on, which these contracts do not enable. Keep one direction empty when
        ''' sending.
        ''' </summary>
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
        ''' RaiseEvent tests for attached handlers itself, so no explicit null check is needed; with
        ''' none attached nothing happens.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' A workstation with its name, description, audit stamps and the packages aimed at it. Unlike
    ''' jobs, packages and tasks it has no Disabled flag. Change notification goes through
    ''' RaiseEvent.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="WorkstationDTO", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Dao.Dt"& _ 
        "o"),  _
     System.SerializableAttribute()>  _
    Public Class WorkstationDTO
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedByField As System.Guid
        
        ''' <summary>
        ''' Non-nullable, so the creation date here reads Date.MinValue when unset, whereas
        ''' PackageDTO uses Nothing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedDateField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedByField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedDateField As Date
        
        ''' <summary>
        ''' The reverse side of PackageDTO.Workstations. Filling both sides with the same objects
        ''' makes a graph the serializer cannot write.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PackagesField As System.Collections.Generic.List(Of PackageDTO)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private WorkstationDescriptionField As String
        
        ''' <summary>
        ''' Identifier of the workstation itself, compared by value in its setter.
        ''' </summary>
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
        
        ''' <summary>
        ''' Assigning the same list instance back is silent even if its contents changed in between,
        ''' because only the reference is compared.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Packages() As System.Collections.Generic.List(Of PackageDTO)
            Get
                Return Me.PackagesField
            End Get
            Set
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
                ' A different Guid stores it and raises WorkstationId; the same Guid assigned
                ' again raises nothing.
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
    ''' A step inside a package, holding the commands to run. It carries a Disabled flag and audit
    ''' stamps like the other entity contracts, with non-nullable dates.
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
        
        ''' <summary>
        ''' Commands as full objects, each with its own type, script and parameters, rather than
        ''' identifiers.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CommandsField As System.Collections.Generic.List(Of CommandDTO)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedByField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedDateField As Date
        
        ''' <summary>
        ''' Three-state flag: True, False, or Nothing when not supplied.
        ''' </summary>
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
        
        ''' <summary>
        ''' The serializer writes the commands in list order, so rearranging the list changes the
        ''' order received.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Commands() As System.Collections.Generic.List(Of CommandDTO)
            Get
                Return Me.CommandsField
            End Get
            Set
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
                ' Same nullable comparison as the other Disabled setters: Nothing over Nothing is
                ' silent, any change between Nothing, True and False raises Disabled.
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
        
        ''' <summary>
        ''' The task's own identifier; a task holds no reference back to its package.
        ''' </summary>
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
    ''' One executable action: a kind taken from CommandTypesEnum plus free-text fields for a script
    ''' body, a function name and parameters. The class stores every field regardless of Type and
    ''' validates none of them.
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
        
        ''' <summary>
        ''' Function name kept as plain text; nothing here checks that it names anything.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FunctionNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedByField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedDateField As Date
        
        ''' <summary>
        ''' Parameters are a single string, not a list, so any splitting into separate values
        ''' happens wherever the string is read.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ParamsField As String
        
        ''' <summary>
        ''' Script text travels inline, so a long script enlarges every job, package or task message
        ''' that contains this command.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ScriptField As String
        
        ''' <summary>
        ''' Starts at 0, which is CommandTypesEnum.WS, until a message or caller sets it.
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
                If (Object.ReferenceEquals(Me.ScriptField, value) <> true) Then
                    Me.ScriptField = value
                    Me.RaisePropertyChanged("Script")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The element name is Type. Within the class the property name shadows nothing, since
        ''' member access always goes through an instance.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Type() As CommandTypesEnum
            Get
                Return Me.TypeField
            End Get
            Set
                ' Compares the underlying enum value, so VBSCRIPT (1) over VBSCRIPT is silent,
                ' while VBSCRIPT over LAUNCHAPP (2) raises Type.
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
    ''' Timing for a job: start and end dates, an interval unit, a recurrence flag, a repeat count
    ''' and an endpoint address string. It travels inside SaveJobScheduleRequest and
    ''' CreatePackagesWithScheduleRequest and comes back in GetJobScheduleResponse. Its data
    ''' contract namespace differs from the job contracts', so both the name and the namespace must
    ''' match for the service to read it.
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
        ''' A non-nullable end date; an unset one reads as Date.MinValue, which comes before any
        ''' start date, and nothing here compares the two.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private EndDateField As Date
        
        ''' <summary>
        ''' ScheduleInterval has no member with value 0, yet a new Schedule starts with this field
        ''' at 0. Interval has to be set before sending, because DataContractSerializer throws when
        ''' asked to write an enum value that is not a declared member.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IntervalField As ScheduleInterval
        
        ''' <summary>
        ''' The element name is Reocurring exactly as written; changing the property name changes
        ''' the element the service reads.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ReocurringField As Boolean
        
        ''' <summary>
        ''' Integer with no range check here, so 0 or a negative count is sent unchanged.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private RepeatCountField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StartDateField As Date
        
        ''' <summary>
        ''' Endpoint address held as a plain string; nothing in this class parses or validates it.
        ''' </summary>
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
                ' The field starts at 0, which no member equals, so the first assignment of any
                ' member, for example Secondly (1), always stores it and raises Interval.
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
                ' Boolean Equals by value: True over True is silent, False over True raises
                ' Reocurring.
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
                ' Integer Equals by value, so 3 over 3 is silent and 3 to 4 raises RepeatCount.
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

Namespace FileServer
    
    ''' <summary>
    ''' A stored status record for a package run, keyed by PackageStatusId and linking to a command,
    ''' task and workstation by Guid. Status is free text. Its creation date member is named
    ''' CreateDate, not CreatedDate as in the other contracts, and the wire name follows the
    ''' property.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="PackageStatusDTO", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Dao.Dto"),  _
     System.SerializableAttribute()>  _
    Public Class PackageStatusDTO
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' A Guid reference to a command rather than a CommandDTO, which keeps status records flat
        ''' and free of nesting.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CommandField As System.Guid
        
        ''' <summary>
        ''' Nullable, so a record without a creation date reads Nothing.
        ''' </summary>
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
        
        ''' <summary>
        ''' Status is text rather than JobStatusEnum, so any value the service stores is accepted
        ''' without an enum lookup.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StatusField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TaskField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private WorkstationField As System.Guid
        
        ''' <summary>
        ''' The Global prefix on the attribute changes nothing at runtime; it only forces lookup
        ''' from the root namespace.
        ''' </summary>
        <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Command() As System.Guid
            Get
                Return Me.CommandField
            End Get
            Set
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
                ' Two empty dates compare equal; an empty date and a set one do not, so Nothing to
                ' a value raises CreateDate.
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
        ''' ExtensionData comes after the data members here. Its position does not matter, since it
        ''' carries no DataMember attribute and is handled through IExtensibleDataObject.
        ''' </summary>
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
    ''' A status report in a second shape, the payload of SavePackageStatusRequest. Every member is
    ''' a string, every one is marked IsRequired, and messagesField holds per-command entries.
    ''' Deserializing input that omits any member throws, and on sending each one is written even
    ''' when Nothing.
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
        ''' These fields carry no OptionalField attribute, so binary formatter version tolerance
        ''' does not cover them.
        ''' </summary>
        Private firstfailureFieldField As String
        
        Private idFieldField As String
        
        ''' <summary>
        ''' Both run-date members are strings, so their format is whatever the sender wrote; nothing
        ''' here converts them to Date.
        ''' </summary>
        Private localrundateFieldField As String
        
        ''' <summary>
        ''' List of message entries. It is required, so the element must be present on the wire,
        ''' though a Nothing list is still written.
        ''' </summary>
        Private messagesFieldField As System.Collections.Generic.List(Of message)
        
        Private nameFieldField As String
        
        Private rundateFieldField As String
        
        Private statusFieldField As String
        
        ''' <summary>
        ''' A count carried as text. Parse it before arithmetic: "12" parses to 12, while
        ''' non-numeric text makes Integer.Parse throw.
        ''' </summary>
        Private totaltasksFieldField As String
        
        Private workstationidFieldField As String
        
        ''' <summary>
        ''' The wire element name is firstfailureField, the property name as it stands, suffix
        ''' included. IsRequired makes its absence from incoming data an error.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property firstfailureField() As String
            Get
                Return Me.firstfailureFieldField
            End Get
            Set
                ' Reference comparison on strings: identical text in a different instance still
                ' raises firstfailureField.
                If (Object.ReferenceEquals(Me.firstfailureFieldField, value) <> True) Then
                    Me.firstfailureFieldField = value
                    Me.RaisePropertyChanged("firstfailureField")
                End If
            End Set
        End Property
        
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
        
        ''' <summary>
        ''' Replacing the list raises messagesField; appending messages to the current list does
        ''' not.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property messagesField() As System.Collections.Generic.List(Of message)
            Get
                Return Me.messagesFieldField
            End Get
            Set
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
        
        ''' <summary>
        ''' Relies on RaiseEvent's own handler check, so a report with no listeners raises nothing.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' One entry inside packagestatus.messagesField: command and task identifiers, a description
    ''' and an error level, all strings and all required.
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
        
        ''' <summary>
        ''' Identifiers here are strings, not Guids. Turning one into a Guid needs Guid.Parse, which
        ''' throws on malformed text.
        ''' </summary>
        Private commandidFieldField As String
        
        Private descFieldField As String
        
        ''' <summary>
        ''' Error level as text, so it must be parsed or compared as a string, for example "0"
        ''' against "1"; no number arrives.
        ''' </summary>
        Private errorlevelFieldField As String
        
        Private taskidFieldField As String
        
        ''' <summary>
        ''' IsRequired means a message element missing commandidField fails deserialization instead
        ''' of leaving the property Nothing.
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
    ''' Top of a concept, group and site hierarchy returned by GetConcepts and GetConceptById. It
    ''' holds point-of-sale type and version text, a nullable inventory breakpoint, a nullable lock
    ''' flag, audit stamps and its groups.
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
        
        ''' <summary>
        ''' Nullable Integer, so absent (Nothing) is different from a breakpoint of 0.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ConceptInventoryBreakpointField As System.Nullable(Of Integer)
        
        ''' <summary>
        ''' Three-state lock flag: True, False, or Nothing when not supplied.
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
        ''' A non-nullable date, whereas GroupDTO's dates are nullable, so an unset date reads
        ''' Date.MinValue here and Nothing one level down.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedDateField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DisabledField As System.Nullable(Of Boolean)
        
        ''' <summary>
        ''' Each GroupDTO has a Concept member. Pointing it back at this concept creates a cycle,
        ''' which the serializer will not write without reference preservation.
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
                ' Nullable(Of Integer).Equals treats Nothing and 0 as different, so changing
                ' Nothing to 0 raises ConceptInventoryBreakpoint; Nothing over Nothing stays
                ' silent.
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
                ' Only a different list reference raises Groups; edits inside the current list go
                ' unnoticed.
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
    ''' A group under a concept, holding a full ConceptDTO back-reference and a list of SiteDTO. Its
    ''' dates are nullable while ConceptDTO's are not, so an unset date reads differently at the two
    ''' levels.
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
        ''' When a group and its concept both arrive in one message, this member is a separately
        ''' deserialized object, not the parent instance, because these contracts do not preserve
        ''' references.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ConceptField As ConceptDTO
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedByField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedDateField As System.Nullable(Of Date)
        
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
        ''' Sites as nested objects. GetSitesByGroupIdResponse returns the same SiteDTO type as a
        ''' flat list.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SitesField As System.Collections.Generic.List(Of SiteDTO)
        
        <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Concept() As ConceptDTO
            Get
                Return Me.ConceptField
            End Get
            Set
                ' Compares references, so assigning another ConceptDTO with identical contents
                ' still raises Concept.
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
                ' Two empty dates count as equal, while an empty and a set date do not.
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
                ' A new list raises Sites; adding to or removing from the current list does not.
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

Namespace FileServer
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetJobsByWorkStationsResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class GetJobsByWorkStationsResponse
        
        ''' <summary>
        ''' IsWrapped puts this member inside a GetJobsByWorkStationsResponse element. Order 0 makes
        ''' it the first and only body element, named after this field.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public GetJobsByWorkStationsResult As System.Collections.Generic.List(Of JobDTO)
        
        ''' <summary>
        ''' Parameterless constructor the message serializer uses to create an instance before
        ''' assigning its public fields.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores whatever list reference is passed, including Nothing, without copying it.
        ''' </summary>
        Public Sub New(ByVal GetJobsByWorkStationsResult As System.Collections.Generic.List(Of JobDTO))
            MyBase.New
            Me.GetJobsByWorkStationsResult = GetJobsByWorkStationsResult
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetJobSchedule", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class GetJobScheduleRequest
        
        ''' <summary>
        ''' The field name jobId becomes the element name inside the GetJobSchedule wrapper, so its
        ''' exact casing is part of the contract.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public jobId As System.Guid
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Guid is a value type, so the request keeps its own copy of the identifier.
        ''' </summary>
        Public Sub New(ByVal jobId As System.Guid)
            MyBase.New
            Me.jobId = jobId
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetJobScheduleResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class GetJobScheduleResponse
        
        ''' <summary>
        ''' The returned Schedule, whose members use the Schedule contract's own namespace rather
        ''' than this wrapper's.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public GetJobScheduleResult As Schedule
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal GetJobScheduleResult As Schedule)
            MyBase.New
            Me.GetJobScheduleResult = GetJobScheduleResult
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="SaveJobSchedule", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class SaveJobScheduleRequest
        
        ''' <summary>
        ''' Order 0 and 1 put jobId before schedule in the body; swapping the Order values reorders
        ''' the elements the service reads.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public jobId As System.Guid
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public schedule As Schedule
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Both arguments are stored as given; a Nothing schedule is sent as an empty element.
        ''' </summary>
        Public Sub New(ByVal jobId As System.Guid, ByVal schedule As Schedule)
            MyBase.New
            Me.jobId = jobId
            Me.schedule = schedule
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="SaveJobScheduleResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class SaveJobScheduleResponse
        
        ''' <summary>
        ''' Boolean reply; the field starts False, so False is also what a caller sees on an
        ''' instance no reply has filled.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public SaveJobScheduleResult As Boolean
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal SaveJobScheduleResult As Boolean)
            MyBase.New
            Me.SaveJobScheduleResult = SaveJobScheduleResult
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="SaveJob", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class SaveJobRequest
        
        ''' <summary>
        ''' The whole job graph, including nested packages, tasks, commands and workstations, is
        ''' serialized into this one element.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public jobDTO As JobDTO
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Keeps the caller's JobDTO reference, so edits to that object before the call is sent
        ''' change what is sent.
        ''' </summary>
        Public Sub New(ByVal jobDTO As JobDTO)
            MyBase.New
            Me.jobDTO = jobDTO
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="SaveJobResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class SaveJobResponse
        
        ''' <summary>
        ''' Boolean outcome of the save. A failure reported as a typed fault arrives as an
        ''' exception, not as False.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public SaveJobResult As Boolean
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal SaveJobResult As Boolean)
            MyBase.New
            Me.SaveJobResult = SaveJobResult
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="CreatePackagesWithSchedule", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class CreatePackagesWithScheduleRequest
        
        ''' <summary>
        ''' Four body parts in Order 0 to 3: jobName, packageDTOs, schedule, jobDescription. The
        ''' wire order comes from Order, not from field declaration or constructor argument order.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public jobName As String
        
        ''' <summary>
        ''' Packages to create, each carrying its own tasks and commands; PackageDTO.JobId inside
        ''' them is sent as whatever the caller set.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public packageDTOs As System.Collections.Generic.List(Of PackageDTO)
        
        ''' <summary>
        ''' Schedule sent with the packages; its Interval must hold a declared member or
        ''' serialization fails before the call leaves.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=2)>  _
        Public schedule As Schedule
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=3)>  _
        Public jobDescription As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Argument order matches the Order values, so positional calls line up with the wire
        ''' order.
        ''' </summary>
        Public Sub New(ByVal jobName As String, ByVal packageDTOs As System.Collections.Generic.List(Of PackageDTO), ByVal schedule As Schedule, ByVal jobDescription As String)
            MyBase.New
            Me.jobName = jobName
            Me.packageDTOs = packageDTOs
            Me.schedule = schedule
            Me.jobDescription = jobDescription
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="CreatePackagesWithScheduleResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class CreatePackagesWithScheduleResponse
        
        ''' <summary>
        ''' Boolean outcome of creating the packages with their schedule.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public CreatePackagesWithScheduleResult As Boolean
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal CreatePackagesWithScheduleResult As Boolean)
            MyBase.New
            Me.CreatePackagesWithScheduleResult = CreatePackagesWithScheduleResult
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="ExecuteJob", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class ExecuteJobRequest
        
        ''' <summary>
        ''' Identifier of the job to run, the only body element in the ExecuteJob wrapper.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public jobId As System.Guid
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal jobId As System.Guid)
            MyBase.New
            Me.jobId = jobId
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="ExecuteJobResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class ExecuteJobResponse
        
        ''' <summary>
        ''' Boolean outcome of the run request. The operation also declares typed faults, so
        ''' failures can arrive as exceptions instead.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public ExecuteJobResult As Boolean
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal ExecuteJobResult As Boolean)
            MyBase.New
            Me.ExecuteJobResult = ExecuteJobResult
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetPackageStatus", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class GetPackageStatusRequest
        
        ''' <summary>
        ''' All four filters are nullable, so a caller can leave any of them as Nothing.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public jobId As System.Nullable(Of System.Guid)
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public packageId As System.Nullable(Of System.Guid)
        
        ''' <summary>
        ''' Date bounds. Nothing here checks minDate against maxDate, so a reversed pair is sent
        ''' unchanged.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=2)>  _
        Public minDate As System.Nullable(Of Date)
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=3)>  _
        Public maxDate As System.Nullable(Of Date)
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Positional order jobId, packageId, minDate, maxDate matches Order 0 to 3.
        ''' </summary>
        Public Sub New(ByVal jobId As System.Nullable(Of System.Guid), ByVal packageId As System.Nullable(Of System.Guid), ByVal minDate As System.Nullable(Of Date), ByVal maxDate As System.Nullable(Of Date))
            MyBase.New
            Me.jobId = jobId
            Me.packageId = packageId
            Me.minDate = minDate
            Me.maxDate = maxDate
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetPackageStatusResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class GetPackageStatusResponse
        
        ''' <summary>
        ''' List of PackageStatusDTO records. It may come back empty or as Nothing, and callers
        ''' should handle both before iterating.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public GetPackageStatusResult As System.Collections.Generic.List(Of PackageStatusDTO)
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal GetPackageStatusResult As System.Collections.Generic.List(Of PackageStatusDTO))
            MyBase.New
            Me.GetPackageStatusResult = GetPackageStatusResult
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="SavePackageStatus", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class SavePackageStatusRequest
        
        ''' <summary>
        ''' A packagestatus, whose members are all required strings.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public status As packagestatus
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal status As packagestatus)
            MyBase.New
            Me.status = status
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="SavePackageStatusResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class SavePackageStatusResponse
        
        ''' <summary>
        ''' The class has no body members, so the reply is only the empty wrapper; success is
        ''' signalled by the call returning without a fault.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetConcepts", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class GetConceptsRequest
        
        ''' <summary>
        ''' Order 0, ahead of cascadeGet. Both default to False when the parameterless constructor
        ''' is used.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public showDisabled As Boolean
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public cascadeGet As Boolean
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Argument order matches the Order values, showDisabled then cascadeGet.
        ''' </summary>
        Public Sub New(ByVal showDisabled As Boolean, ByVal cascadeGet As Boolean)
            MyBase.New
            Me.showDisabled = showDisabled
            Me.cascadeGet = cascadeGet
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetConceptsResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class GetConceptsResponse
        
        ''' <summary>
        ''' List of ConceptDTO; each concept's Groups may be filled or Nothing depending on what the
        ''' reply contains.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public GetConceptsResult As System.Collections.Generic.List(Of ConceptDTO)
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal GetConceptsResult As System.Collections.Generic.List(Of ConceptDTO))
            MyBase.New
            Me.GetConceptsResult = GetConceptsResult
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetConceptById", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class GetConceptByIdRequest
        
        ''' <summary>
        ''' conceptId comes first (Order 0), then the two flags, so the body reads conceptId,
        ''' showDisabled, cascadeGet.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public conceptId As System.Guid
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public showDisabled As Boolean
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=2)>  _
        Public cascadeGet As Boolean
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal conceptId As System.Guid, ByVal showDisabled As Boolean, ByVal cascadeGet As Boolean)
            MyBase.New
            Me.conceptId = conceptId
            Me.showDisabled = showDisabled
            Me.cascadeGet = cascadeGet
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetConceptByIdResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class GetConceptByIdResponse
        
        ''' <summary>
        ''' A single ConceptDTO, or Nothing if the reply carries none; check before reading its
        ''' members.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public GetConceptByIdResult As ConceptDTO
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal GetConceptByIdResult As ConceptDTO)
            MyBase.New
            Me.GetConceptByIdResult = GetConceptByIdResult
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetGroupsByConceptId", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class GetGroupsByConceptIdRequest
        
        ''' <summary>
        ''' Same three-part layout as GetConceptByIdRequest, conceptId, showDisabled, cascadeGet,
        ''' under a different wrapper name.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public conceptId As System.Guid
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public showDisabled As Boolean
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=2)>  _
        Public cascadeGet As Boolean
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal conceptId As System.Guid, ByVal showDisabled As Boolean, ByVal cascadeGet As Boolean)
            MyBase.New
            Me.conceptId = conceptId
            Me.showDisabled = showDisabled
            Me.cascadeGet = cascadeGet
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetGroupsByConceptIdResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class GetGroupsByConceptIdResponse
        
        ''' <summary>
        ''' List of GroupDTO; each group's Concept member arrives as its own object, not shared with
        ''' other groups.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public GetGroupsByConceptIdResult As System.Collections.Generic.List(Of GroupDTO)
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal GetGroupsByConceptIdResult As System.Collections.Generic.List(Of GroupDTO))
            MyBase.New
            Me.GetGroupsByConceptIdResult = GetGroupsByConceptIdResult
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetSitesByGroupId", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class GetSitesByGroupIdRequest
        
        ''' <summary>
        ''' groupId at Order 0 selects the group whose sites are requested.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public groupId As System.Guid
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public showDisabled As Boolean
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=2)>  _
        Public cascadeGet As Boolean
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal groupId As System.Guid, ByVal showDisabled As Boolean, ByVal cascadeGet As Boolean)
            MyBase.New
            Me.groupId = groupId
            Me.showDisabled = showDisabled
            Me.cascadeGet = cascadeGet
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetSitesByGroupIdResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class GetSitesByGroupIdResponse
        
        ''' <summary>
        ''' List of SiteDTO for the requested group.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public GetSitesByGroupIdResult As System.Collections.Generic.List(Of SiteDTO)
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal GetSitesByGroupIdResult As System.Collections.Generic.List(Of SiteDTO))
            MyBase.New
            Me.GetSitesByGroupIdResult = GetSitesByGroupIdResult
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetWorkstationsBySiteId", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class GetWorkstationsBySiteIdRequest
        
        ''' <summary>
        ''' Two parts only: siteId and showDisabled. Unlike the concept and group requests, this one
        ''' has no cascadeGet.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public siteId As System.Guid
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public showDisabled As Boolean
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal siteId As System.Guid, ByVal showDisabled As Boolean)
            MyBase.New
            Me.siteId = siteId
            Me.showDisabled = showDisabled
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetWorkstationsBySiteIdResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class GetWorkstationsBySiteIdResponse
        
        ''' <summary>
        ''' List of WorkstationDTO for the site; each workstation's Packages list comes as sent.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public GetWorkstationsBySiteIdResult As System.Collections.Generic.List(Of WorkstationDTO)
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal GetWorkstationsBySiteIdResult As System.Collections.Generic.List(Of WorkstationDTO))
            MyBase.New
            Me.GetWorkstationsBySiteIdResult = GetWorkstationsBySiteIdResult
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetUnRegisteredWorkstations", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class GetUnRegisteredWorkstationsRequest
        
        ''' <summary>
        ''' The only body element; the request names no site, concept or group.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public showDisabled As Boolean
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal showDisabled As Boolean)
            MyBase.New
            Me.showDisabled = showDisabled
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetUnRegisteredWorkstationsResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class GetUnRegisteredWorkstationsResponse
        
        ''' <summary>
        ''' List of WorkstationDTO in the same shape as GetWorkstationsBySiteIdResponse.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public GetUnRegisteredWorkstationsResult As System.Collections.Generic.List(Of WorkstationDTO)
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal GetUnRegisteredWorkstationsResult As System.Collections.Generic.List(Of WorkstationDTO))
            MyBase.New
            Me.GetUnRegisteredWorkstationsResult = GetUnRegisteredWorkstationsResult
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class SendFileByVersionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw results of the finished call. Result reads element 0, so the array needs at least
        ''' one element once the call has succeeded.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The error, cancellation flag and user state go to AsyncCompletedEventArgs, which exposes
        ''' them as Error, Cancelled and UserState.
        ''' </summary>
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' RaiseExceptionIfNecessary throws a TargetInvocationException wrapping Error if the call
        ''' failed, or InvalidOperationException if it was cancelled, before results is touched.
        ''' </summary>
        Public ReadOnly Property Result() As DownLoadFileByVersionInfo
            Get
                Me.RaiseExceptionIfNecessary
                ' Element 0 is cast to DownLoadFileByVersionInfo; an object of another type throws
                ' InvalidCastException, and a Nothing element is returned as Nothing.
                Return CType(Me.results(0),DownLoadFileByVersionInfo)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class SendFileCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the completed SendFile results; only element 0 is read.
        ''' </summary>
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Checks Error and Cancelled first, so a failed SendFile never reaches the cast.
        ''' </summary>
        Public ReadOnly Property Result() As DownLoadFileInfo
            Get
                Me.RaiseExceptionIfNecessary
                ' Casts the stored reply to DownLoadFileInfo.
                Return CType(Me.results(0),DownLoadFileInfo)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class SendFileByDateCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Results of a finished SendFileByDate call.
        ''' </summary>
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Reading Result on a cancelled call throws InvalidOperationException instead of returning
        ''' Nothing.
        ''' </summary>
        Public ReadOnly Property Result() As DownLoadFileByDateInfo
            Get
                Me.RaiseExceptionIfNecessary
                ' The reply object is cast to DownLoadFileByDateInfo, the SendFileByDate return
                ' type.
                Return CType(Me.results(0),DownLoadFileByDateInfo)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class SaveFileCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Results of a finished SaveFile call.
        ''' </summary>
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' A failed SaveFile surfaces here as a TargetInvocationException whose InnerException is
        ''' the original error.
        ''' </summary>
        Public ReadOnly Property Result() As SaveFileResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns the SaveFileResponse reply object as stored.
                Return CType(Me.results(0),SaveFileResponse)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class GetFileListingCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Results of a finished GetFileListing call.
        ''' </summary>
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Result throws rather than returning partial data when Error is set.
        ''' </summary>
        Public ReadOnly Property Result() As GetFileListingResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' Element 0 becomes the GetFileListingResponse; the array is indexed without a
                ' length check.
                Return CType(Me.results(0),GetFileListingResponse)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class GetFileInfoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Results of a finished GetFileInfo call.
        ''' </summary>
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Same guard as the other completion classes: Error, then Cancelled, then the cast.
        ''' </summary>
        Public ReadOnly Property Result() As GetFileInfoResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns the GetFileInfoResponse reply.
                Return CType(Me.results(0),GetFileInfoResponse)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class SendUpdatedFileCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Results of a finished SendUpdatedFile call.
        ''' </summary>
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Returns DownLoadUpdatedFileInfo, the SendUpdatedFile return type, after the failure and
        ''' cancellation checks.
        ''' </summary>
        Public ReadOnly Property Result() As DownLoadUpdatedFileInfo
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),DownLoadUpdatedFileInfo)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class GetJobCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Results of a finished GetJob call.
        ''' </summary>
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Result is only meaningful when Error is Nothing and Cancelled is False; otherwise
        ''' reading it throws.
        ''' </summary>
        Public ReadOnly Property Result() As GetJobResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' Casts element 0 to GetJobResponse.
                Return CType(Me.results(0),GetJobResponse)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class GetJobByWorkStationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Results of a finished GetJobByWorkStation call.
        ''' </summary>
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' A typed fault from GetJobByWorkStation is rethrown here, wrapped in a
        ''' TargetInvocationException.
        ''' </summary>
        Public ReadOnly Property Result() As GetJobByWorkStationResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns the GetJobByWorkStationResponse reply.
                Return CType(Me.results(0),GetJobByWorkStationResponse)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class GetJobsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Results of a finished GetJobs call.
        ''' </summary>
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Check Cancelled before reading Result to avoid the InvalidOperationException.
        ''' </summary>
        Public ReadOnly Property Result() As GetJobsResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' Casts element 0 to GetJobsResponse.
                Return CType(Me.results(0),GetJobsResponse)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class GetJobsByWorkStationsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Results of a finished GetJobsByWorkStations call, whose reply wraps a list of JobDTO.
        ''' </summary>
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' The job list is reached as Result.GetJobsByWorkStationsResult once the checks pass.
        ''' </summary>
        Public ReadOnly Property Result() As GetJobsByWorkStationsResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' Casts element 0 to GetJobsByWorkStationsResponse.
                Return CType(Me.results(0),GetJobsByWorkStationsResponse)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class GetJobScheduleCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Results of a finished GetJobSchedule call.
        ''' </summary>
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' The schedule itself is Result.GetJobScheduleResult, which may be Nothing.
        ''' </summary>
        Public ReadOnly Property Result() As GetJobScheduleResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' Casts element 0 to GetJobScheduleResponse.
                Return CType(Me.results(0),GetJobScheduleResponse)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class SaveJobScheduleCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Results of a finished SaveJobSchedule call.
        ''' </summary>
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' The Boolean outcome is Result.SaveJobScheduleResult.
        ''' </summary>
        Public ReadOnly Property Result() As SaveJobScheduleResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' Casts element 0 to SaveJobScheduleResponse.
                Return CType(Me.results(0),SaveJobScheduleResponse)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class SaveJobCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Results of a finished SaveJob call.
        ''' </summary>
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' The Boolean outcome is Result.SaveJobResult, available only after the error and
        ''' cancellation checks pass.
        ''' </summary>
        Public ReadOnly Property Result() As SaveJobResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' Casts element 0 to SaveJobResponse.
                Return CType(Me.results(0),SaveJobResponse)
            End Get
        End Property
    End Class
    
End Namespace

Namespace FileServer
    
    ''' <summary>
    ''' Completion arguments for the event-based CreatePackagesWithSchedule call. This class and
    ''' those below are declared Public without Partial and spell the reply type with its fully
    ''' qualified name, which names the same type as the short form used above.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class CreatePackagesWithScheduleCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Results of the finished call; element 0 holds the reply.
        ''' </summary>
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' The Boolean outcome is Result.CreatePackagesWithScheduleResult.
        ''' </summary>
        Public ReadOnly Property Result() As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.CreatePackagesWithScheduleResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' A cast to any other type would throw InvalidCastException.
                Return CType(Me.results(0),CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.CreatePackagesWithScheduleResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for the event-based ExecuteJob call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class ExecuteJobCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' ExecuteJob declares two typed faults; either one arrives here as the InnerException of
        ''' the thrown TargetInvocationException.
        ''' </summary>
        Public ReadOnly Property Result() As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.ExecuteJobResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' Casts element 0 to ExecuteJobResponse.
                Return CType(Me.results(0),CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.ExecuteJobResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for the event-based GetPackageStatus call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class GetPackageStatusCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' The status records are Result.GetPackageStatusResult, a list of PackageStatusDTO.
        ''' </summary>
        Public ReadOnly Property Result() As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetPackageStatusResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' Casts element 0 to GetPackageStatusResponse.
                Return CType(Me.results(0),CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetPackageStatusResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion arguments for SavePackageStatus, whose reply has no body members.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class SavePackageStatusCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' The returned response carries nothing; reading Result only confirms that the call
        ''' neither failed nor was cancelled.
        ''' </summary>
        Public ReadOnly Property Result() As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.SavePackageStatusResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' Casts element 0 to SavePackageStatusResponse.
                Return CType(Me.results(0),CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.SavePackageStatusResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for the event-based GetConcepts call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class GetConceptsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' The concept list is Result.GetConceptsResult.
        ''' </summary>
        Public ReadOnly Property Result() As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetConceptsResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' Casts element 0 to GetConceptsResponse.
                Return CType(Me.results(0),CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetConceptsResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for the event-based GetConceptById call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class GetConceptByIdCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' The concept is Result.GetConceptByIdResult, possibly Nothing.
        ''' </summary>
        Public ReadOnly Property Result() As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetConceptByIdResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' Casts element 0 to GetConceptByIdResponse.
                Return CType(Me.results(0),CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetConceptByIdResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for the event-based GetGroupsByConceptId call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class GetGroupsByConceptIdCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' The group list is Result.GetGroupsByConceptIdResult.
        ''' </summary>
        Public ReadOnly Property Result() As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetGroupsByConceptIdResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' Casts element 0 to GetGroupsByConceptIdResponse.
                Return CType(Me.results(0),CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetGroupsByConceptIdResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for the event-based GetSitesByGroupId call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class GetSitesByGroupIdCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' The site list is Result.GetSitesByGroupIdResult.
        ''' </summary>
        Public ReadOnly Property Result() As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetSitesByGroupIdResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' Casts element 0 to GetSitesByGroupIdResponse.
                Return CType(Me.results(0),CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetSitesByGroupIdResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for the event-based GetWorkstationsBySiteId call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class GetWorkstationsBySiteIdCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' The workstation list is Result.GetWorkstationsBySiteIdResult.
        ''' </summary>
        Public ReadOnly Property Result() As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetWorkstationsBySiteIdResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' Casts element 0 to GetWorkstationsBySiteIdResponse.
                Return CType(Me.results(0),CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetWorkstationsBySiteIdResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for the event-based GetUnRegisteredWorkstations call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class GetUnRegisteredWorkstationsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' The workstation list is Result.GetUnRegisteredWorkstationsResult.
        ''' </summary>
        Public ReadOnly Property Result() As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetUnRegisteredWorkstationsResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' Casts element 0 to GetUnRegisteredWorkstationsResponse.
                Return CType(Me.results(0),CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetUnRegisteredWorkstationsResponse)
            End Get
        End Property
    End Class
    
End Namespace

Namespace FileServer
    
    ''' <summary>
    ''' Values travel by member name (Pass, Fail, Unknown), not by number, so a name this enum lacks
    ''' fails deserialization. Pass is 0, which makes it the value of any JobStatusEnum field never
    ''' assigned.
    ''' </summary>
    <System.Runtime.Serialization.DataContractAttribute(Name:="JobStatusEnum", [Namespace]:="http://schemas.datacontract.org/2004/07/Common"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>  _
    Public Enum JobStatusEnum
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Pass = 0
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Fail = 1
        
        ''' <summary>
        ''' Unknown is 2, not the default, so "no status set" and Unknown are different values.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Unknown = 2
    End Enum
    
    ''' <summary>
    ''' Interval units from seconds to days, numbered 1 to 4. No member has the value 0, which is
    ''' the default of an unassigned ScheduleInterval field.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="ScheduleInterval", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFen.Scheduler")>  _
    Public Enum ScheduleInterval
        
        ''' <summary>
        ''' Secondly is 1, the lowest declared value.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Secondly = 1
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Minutely = 2
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Hourly = 3
        
        ''' <summary>
        ''' Daily is 4, the largest unit; there is no weekly or monthly member.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Daily = 4
    End Enum
    
    ''' <summary>
    ''' Five command kinds numbered 0 to 4 and sent by name. WS is 0 and is therefore what an
    ''' unassigned CommandDTO.Type holds.
    ''' </summary>
    <System.Runtime.Serialization.DataContractAttribute(Name:="CommandTypesEnum", [Namespace]:="http://schemas.datacontract.org/2004/07/Common"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>  _
    Public Enum CommandTypesEnum
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        WS = 0
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        VBSCRIPT = 1
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        LAUNCHAPP = 2
        
        ''' <summary>
        ''' Each EnumMember keeps its declared name as the wire value, so renaming a member breaks
        ''' matching with the service.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        UPDATEDIFSCLIENT = 3
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        CHECKCHANGEDFILES = 4
    End Enum
    
    ''' <summary>
    ''' Contract for the remote service. ConfigurationName ties it to endpoint entries whose
    ''' contract setting reads FileServer.IFileServerService. Each operation appears three times: a
    ''' synchronous call, and a Begin/End pair marked AsyncPattern with the same Action and
    ''' ReplyAction, so both map to the same message exchange. Typed faults are declared on the
    ''' synchronous member of each trio.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="FileServer.IFileServerService")>  _
    Public Interface IFileServerService
        
        ''' <summary>
        ''' A service fault whose detail is DifsFileManagerException reaches the caller as
        ''' FaultException(Of DifsFileManagerException) rather than a plain fault.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IFileServerService/SendFileByVersion", ReplyAction:="http://tempuri.org/IFileServerService/SendFileByVersionResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(DifsFileManagerException), Action:="http://tempuri.org/IFileServerService/SendFileByVersionDifsFileManagerExceptionFault", Name:="DifsFileManagerException", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Exce"& _ 
            "ptions")>  _
        Function SendFileByVersion(ByVal request As DownloadFileVersionRequest) As DownLoadFileByVersionInfo
        
        ''' <summary>
        ''' Starts the call and returns at once. The callback runs when the reply or a failure
        ''' arrives, and asyncState comes back on the returned IAsyncResult.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/IFileServerService/SendFileByVersion", ReplyAction:="http://tempuri.org/IFileServerService/SendFileByVersionResponse")>  _
        Function BeginSendFileByVersion(ByVal request As DownloadFileVersionRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Must receive the IAsyncResult from the matching BeginSendFileByVersion. It blocks until
        ''' the call completes, returns the reply, and rethrows any failure from the call.
        ''' </summary>
        Function EndSendFileByVersion(ByVal result As System.IAsyncResult) As DownLoadFileByVersionInfo
        
        ''' <summary>
        ''' Downloads a file described by a DownloadFileRequest, with the same file-manager fault as
        ''' SendFileByVersion.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IFileServerService/SendFile", ReplyAction:="http://tempuri.org/IFileServerService/SendFileResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(DifsFileManagerException), Action:="http://tempuri.org/IFileServerService/SendFileDifsFileManagerExceptionFault", Name:="DifsFileManagerException", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Exceptions")>  _
        Function SendFile(ByVal request As DownloadFileRequest) As DownLoadFileInfo
        
        ''' <summary>
        ''' Asynchronous start of SendFile; pair it with EndSendFile on the same IAsyncResult.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/IFileServerService/SendFile", ReplyAction:="http://tempuri.org/IFileServerService/SendFileResponse")>  _
        Function BeginSendFile(ByVal request As DownloadFileRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Blocks if SendFile has not completed yet.
        ''' </summary>
        Function EndSendFile(ByVal result As System.IAsyncResult) As DownLoadFileInfo
        
        ''' <summary>
        ''' Date-based download variant; its fault contract matches the other file operations.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IFileServerService/SendFileByDate", ReplyAction:="http://tempuri.org/IFileServerService/SendFileByDateResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(DifsFileManagerException), Action:="http://tempuri.org/IFileServerService/SendFileByDateDifsFileManagerExceptionFault", Name:="DifsFileManagerException", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Exce"& _ 
            "ptions")>  _
        Function SendFileByDate(ByVal request As DownloadFileDateRequest) As DownLoadFileByDateInfo
        
        ''' <summary>
        ''' Asynchronous start of SendFileByDate.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/IFileServerService/SendFileByDate", ReplyAction:="http://tempuri.org/IFileServerService/SendFileByDateResponse")>  _
        Function BeginSendFileByDate(ByVal request As DownloadFileDateRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Completes SendFileByDate and returns DownLoadFileByDateInfo.
        ''' </summary>
        Function EndSendFileByDate(ByVal result As System.IAsyncResult) As DownLoadFileByDateInfo
        
        ''' <summary>
        ''' The only upload operation here. It takes an UpLoadFileInfo and replies with
        ''' SaveFileResponse, and failures can arrive as the file-manager fault.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IFileServerService/SaveFile", ReplyAction:="http://tempuri.org/IFileServerService/SaveFileResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(DifsFileManagerException), Action:="http://tempuri.org/IFileServerService/SaveFileDifsFileManagerExceptionFault", Name:="DifsFileManagerException", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Exceptions")>  _
        Function SaveFile(ByVal request As UpLoadFileInfo) As SaveFileResponse
        
        ''' <summary>
        ''' Asynchronous start of SaveFile; the request object is captured when the call begins.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/IFileServerService/SaveFile", ReplyAction:="http://tempuri.org/IFileServerService/SaveFileResponse")>  _
        Function BeginSaveFile(ByVal request As UpLoadFileInfo, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Completes SaveFile and returns its response.
        ''' </summary>
        Function EndSaveFile(ByVal result As System.IAsyncResult) As SaveFileResponse
        
        ''' <summary>
        ''' Lists files, returning a GetFileListingResponse.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IFileServerService/GetFileListing", ReplyAction:="http://tempuri.org/IFileServerService/GetFileListingResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(DifsFileManagerException), Action:="http://tempuri.org/IFileServerService/GetFileListingDifsFileManagerExceptionFault"& _ 
            "", Name:="DifsFileManagerException", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Exceptions")>  _
        Function GetFileListing(ByVal request As GetFileListingRequest) As GetFileListingResponse
        
        ''' <summary>
        ''' Asynchronous start of GetFileListing.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/IFileServerService/GetFileListing", ReplyAction:="http://tempuri.org/IFileServerService/GetFileListingResponse")>  _
        Function BeginGetFileListing(ByVal request As GetFileListingRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Completes GetFileListing.
        ''' </summary>
        Function EndGetFileListing(ByVal result As System.IAsyncResult) As GetFileListingResponse
        
        ''' <summary>
        ''' Fetches information for a file; faults come as DifsFileManagerException.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IFileServerService/GetFileInfo", ReplyAction:="http://tempuri.org/IFileServerService/GetFileInfoResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(DifsFileManagerException), Action:="http://tempuri.org/IFileServerService/GetFileInfoDifsFileManagerExceptionFault",  _
            Name:="DifsFileManagerException", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Exceptions")>  _
        Function GetFileInfo(ByVal request As GetFileInfoRequest) As GetFileInfoResponse
        
        ''' <summary>
        ''' Asynchronous start of GetFileInfo.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/IFileServerService/GetFileInfo", ReplyAction:="http://tempuri.org/IFileServerService/GetFileInfoResponse")>  _
        Function BeginGetFileInfo(ByVal request As GetFileInfoRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Completes GetFileInfo.
        ''' </summary>
        Function EndGetFileInfo(ByVal result As System.IAsyncResult) As GetFileInfoResponse
        
        ''' <summary>
        ''' Returns a DownLoadUpdatedFileInfo for a SendUpdatedFileRequest; this is the last
        ''' operation declaring the file-manager fault.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IFileServerService/SendUpdatedFile", ReplyAction:="http://tempuri.org/IFileServerService/SendUpdatedFileResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(DifsFileManagerException), Action:="http://tempuri.org/IFileServerService/SendUpdatedFileDifsFileManagerExceptio"& _ 
            "nFault", Name:="DifsFileManagerException", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Exceptions")>  _
        Function SendUpdatedFile(ByVal request As SendUpdatedFileRequest) As DownLoadUpdatedFileInfo
        
        ''' <summary>
        ''' Asynchronous start of SendUpdatedFile.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/IFileServerService/SendUpdatedFile", ReplyAction:="http://tempuri.org/IFileServerService/SendUpdatedFileResponse")>  _
        Function BeginSendUpdatedFile(ByVal request As SendUpdatedFileRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Completes SendUpdatedFile.
        ''' </summary>
        Function EndSendUpdatedFile(ByVal result As System.IAsyncResult) As DownLoadUpdatedFileInfo
        
        ''' <summary>
        ''' From here on the job and data operations declare DifsDataErrorException as their fault
        ''' type instead of the file-manager one.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IFileServerService/GetJob", ReplyAction:="http://tempuri.org/IFileServerService/GetJobResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(DifsDataErrorException), Action:="http://tempuri.org/IFileServerService/GetJobDifsDataErrorExceptionFault",  _
            Name:="DifsDataErrorException", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Exceptions")>  _
        Function GetJob(ByVal request As GetJobRequest) As GetJobResponse
        
        ''' <summary>
        ''' Asynchronous start of GetJob.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/IFileServerService/GetJob", ReplyAction:="http://tempuri.org/IFileServerService/GetJobResponse")>  _
        Function BeginGetJob(ByVal request As GetJobRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Completes GetJob; a data-error fault is rethrown here.
        ''' </summary>
        Function EndGetJob(ByVal result As System.IAsyncResult) As GetJobResponse
        
        ''' <summary>
        ''' Job lookup for a single workstation.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IFileServerService/GetJobByWorkStation", ReplyAction:="http://tempuri.org/IFileServerService/GetJobByWorkStationResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(DifsDataErrorException), Action:="http://tempuri.org/IFileServerService/GetJobByWorkStationDifsDataErrorException"& _ 
            "Fault", Name:="DifsDataErrorException", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Exceptions")>  _
        Function GetJobByWorkStation(ByVal request As GetJobByWorkStationRequest) As GetJobByWorkStationResponse
        
        ''' <summary>
        ''' Asynchronous start of GetJobByWorkStation.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/IFileServerService/GetJobByWorkStation", ReplyAction:="http://tempuri.org/IFileServerService/GetJobByWorkStationResponse")>  _
        Function BeginGetJobByWorkStation(ByVal request As GetJobByWorkStationRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Completes GetJobByWorkStation.
        ''' </summary>
        Function EndGetJobByWorkStation(ByVal result As System.IAsyncResult) As GetJobByWorkStationResponse
        
        ''' <summary>
        ''' Returns jobs in a GetJobsResponse.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IFileServerService/GetJobs", ReplyAction:="http://tempuri.org/IFileServerService/GetJobsResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(DifsDataErrorException), Action:="http://tempuri.org/IFileServerService/GetJobsDifsDataErrorExceptionFault",  _
            Name:="DifsDataErrorException", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Exceptions")>  _
        Function GetJobs(ByVal request As GetJobsRequest) As GetJobsResponse
        
        ''' <summary>
        ''' Asynchronous start of GetJobs.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/IFileServerService/GetJobs", ReplyAction:="http://tempuri.org/IFileServerService/GetJobsResponse")>  _
        Function BeginGetJobs(ByVal request As GetJobsRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Completes GetJobs.
        ''' </summary>
        Function EndGetJobs(ByVal result As System.IAsyncResult) As GetJobsResponse
        
        ''' <summary>
        ''' Replies with GetJobsByWorkStationsResponse, whose single body member is a list of
        ''' JobDTO.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IFileServerService/GetJobsByWorkStations", ReplyAction:="http://tempuri.org/IFileServerService/GetJobsByWorkStationsResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(DifsDataErrorException), Action:="http://tempuri.org/IFileServerService/GetJobsByWorkStationsDifsDataErrorExcepti"& _ 
            "onFault", Name:="DifsDataErrorException", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Exceptions")>  _
        Function GetJobsByWorkStations(ByVal request As GetJobsByWorkStationsRequest) As GetJobsByWorkStationsResponse
        
        ''' <summary>
        ''' Asynchronous start of GetJobsByWorkStations.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/IFileServerService/GetJobsByWorkStations", ReplyAction:="http://tempuri.org/IFileServerService/GetJobsByWorkStationsResponse")>  _
        Function BeginGetJobsByWorkStations(ByVal request As GetJobsByWorkStationsRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Completes GetJobsByWorkStations.
        ''' </summary>
        Function EndGetJobsByWorkStations(ByVal result As System.IAsyncResult) As GetJobsByWorkStationsResponse
        
        ''' <summary>
        ''' Takes a job identifier and returns the job's Schedule wrapped in GetJobScheduleResponse.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IFileServerService/GetJobSchedule", ReplyAction:="http://tempuri.org/IFileServerService/GetJobScheduleResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(DifsDataErrorException), Action:="http://tempuri.org/IFileServerService/GetJobScheduleDifsDataErrorExceptionF"& _ 
            "ault", Name:="DifsDataErrorException", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Exceptions")>  _
        Function GetJobSchedule(ByVal request As GetJobScheduleRequest) As GetJobScheduleResponse
        
        ''' <summary>
        ''' Asynchronous start of GetJobSchedule.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/IFileServerService/GetJobSchedule", ReplyAction:="http://tempuri.org/IFileServerService/GetJobScheduleResponse")>  _
        Function BeginGetJobSchedule(ByVal request As GetJobScheduleRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Completes GetJobSchedule.
        ''' </summary>
        Function EndGetJobSchedule(ByVal result As System.IAsyncResult) As GetJobScheduleResponse
        
        ''' <summary>
        ''' Sends a job identifier and a Schedule; the Schedule's Interval must be a declared member
        ''' or the request cannot be serialized.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IFileServerService/SaveJobSchedule", ReplyAction:="http://tempuri.org/IFileServerService/SaveJobScheduleResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(DifsDataErrorException), Action:="http://tempuri.org/IFileServerService/SaveJobScheduleDifsDataErrorExceptionFa"& _ 
            "ult", Name:="DifsDataErrorException", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Exceptions")>  _
        Function SaveJobSchedule(ByVal request As SaveJobScheduleRequest) As SaveJobScheduleResponse
        
        ''' <summary>
        ''' Asynchronous start of SaveJobSchedule.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/IFileServerService/SaveJobSchedule", ReplyAction:="http://tempuri.org/IFileServerService/SaveJobScheduleResponse")>  _
        Function BeginSaveJobSchedule(ByVal request As SaveJobScheduleRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Completes SaveJobSchedule and returns its Boolean-bearing response.
        ''' </summary>
        Function EndSaveJobSchedule(ByVal result As System.IAsyncResult) As SaveJobScheduleResponse
        
        ''' <summary>
        ''' Sends a whole JobDTO graph; a cyclic graph throws during serialization before anything
        ''' is sent.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IFileServerService/SaveJob", ReplyAction:="http://tempuri.org/IFileServerService/SaveJobResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(DifsDataErrorException), Action:="http://tempuri.org/IFileServerService/SaveJobDifsDataErrorExceptionFault",  _
            Name:="DifsDataErrorException", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Exceptions")>  _
        Function SaveJob(ByVal request As SaveJobRequest) As SaveJobResponse
        
        ''' <summary>
        ''' Asynchronous start of SaveJob.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/IFileServerService/SaveJob", ReplyAction:="http://tempuri.org/IFileServerService/SaveJobResponse")>  _
        Function BeginSaveJob(ByVal request As SaveJobRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Completes SaveJob.
        ''' </summary>
        Function EndSaveJob(ByVal result As System.IAsyncResult) As SaveJobResponse
        
        ''' <summary>
        ''' Creates packages under a named job together with a schedule and description, all in one
        ''' request.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IFileServerService/CreatePackagesWithSchedule", ReplyAction:="http://tempuri.org/IFileServerService/CreatePackagesWithScheduleResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(DifsDataErrorException), Action:="http://tempuri.org/IFileServerService/CreatePackagesWithScheduleDifsDataE"& _ 
            "rrorExceptionFault", Name:="DifsDataErrorException", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Exceptions")>  _
        Function CreatePackagesWithSchedule(ByVal request As CreatePackagesWithScheduleRequest) As CreatePackagesWithScheduleResponse
        
        ''' <summary>
        ''' Asynchronous start of CreatePackagesWithSchedule.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/IFileServerService/CreatePackagesWithSchedule", ReplyAction:="http://tempuri.org/IFileServerService/CreatePackagesWithScheduleResponse")>  _
        Function BeginCreatePackagesWithSchedule(ByVal request As CreatePackagesWithScheduleRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Completes CreatePackagesWithSchedule.
        ''' </summary>
        Function EndCreatePackagesWithSchedule(ByVal result As System.IAsyncResult) As CreatePackagesWithScheduleResponse
        
        ''' <summary>
        ''' Declares two typed faults, task-manager and message-manager, so a caller catching faults
        ''' needs a handler for each detail type.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IFileServerService/ExecuteJob", ReplyAction:="http://tempuri.org/IFileServerService/ExecuteJobResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(DifsTaskManagerException), Action:="http://tempuri.org/IFileServerService/ExecuteJobDifsTaskManagerExceptionF"& _ 
            "ault", Name:="DifsTaskManagerException", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Exceptions"),  _
         System.ServiceModel.FaultContractAttribute(GetType(DifsMessageManagerException), Action:="http://tempuri.org/IFileServerService/ExecuteJobDifsMessageManagerExce"& _ 
            "ptionFault", Name:="DifsMessageManagerException", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Exceptions")>  _
        Function ExecuteJob(ByVal request As ExecuteJobRequest) As ExecuteJobResponse
        
        ''' <summary>
        ''' Asynchronous start of ExecuteJob.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/IFileServerService/ExecuteJob", ReplyAction:="http://tempuri.org/IFileServerService/ExecuteJobResponse")>  _
        Function BeginExecuteJob(ByVal request As ExecuteJobRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Completes ExecuteJob; either declared fault may be rethrown here.
        ''' </summary>
        Function EndExecuteJob(ByVal result As System.IAsyncResult) As ExecuteJobResponse
        
        ''' <summary>
        ''' Queries status records by optional job, package and date filters, with data-error and
        ''' task-manager faults.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IFileServerService/GetPackageStatus", ReplyAction:="http://tempuri.org/IFileServerService/GetPackageStatusResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(DifsDataErrorException), Action:="http://tempuri.org/IFileServerService/GetPackageStatusDifsDataErrorExceptio"& _ 
            "nFault", Name:="DifsDataErrorException", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Exceptions"),  _
         System.ServiceModel.FaultContractAttribute(GetType(DifsTaskManagerException), Action:="http://tempuri.org/IFileServerService/GetPackageStatusDifsTaskManagerExcep"& _ 
            "tionFault", Name:="DifsTaskManagerException", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Exceptions")>  _
        Function GetPackageStatus(ByVal request As GetPackageStatusRequest) As GetPackageStatusResponse
        
        ''' <summary>
        ''' Asynchronous start of GetPackageStatus.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/IFileServerService/GetPackageStatus", ReplyAction:="http://tempuri.org/IFileServerService/GetPackageStatusResponse")>  _
        Function BeginGetPackageStatus(ByVal request As GetPackageStatusRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Completes GetPackageStatus.
        ''' </summary>
        Function EndGetPackageStatus(ByVal result As System.IAsyncResult) As GetPackageStatusResponse
        
        ''' <summary>
        ''' Stores a packagestatus report. Its reply has no body, so a normal return is the only
        ''' success signal.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IFileServerService/SavePackageStatus", ReplyAction:="http://tempuri.org/IFileServerService/SavePackageStatusResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(DifsDataErrorException), Action:="http://tempuri.org/IFileServerService/SavePackageStatusDifsDataErrorExcepti"& _ 
            "onFault", Name:="DifsDataErrorException", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Exceptions"),  _
         System.ServiceModel.FaultContractAttribute(GetType(DifsTaskManagerException), Action:="http://tempuri.org/IFileServerService/SavePackageStatusDifsTaskManagerExce"& _ 
            "ptionFault", Name:="DifsTaskManagerException", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Exceptions")>  _
        Function SavePackageStatus(ByVal request As SavePackageStatusRequest) As SavePackageStatusResponse
        
        ''' <summary>
        ''' Asynchronous start of SavePackageStatus.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/IFileServerService/SavePackageStatus", ReplyAction:="http://tempuri.org/IFileServerService/SavePackageStatusResponse")>  _
        Function BeginSavePackageStatus(ByVal request As SavePackageStatusRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Completes SavePackageStatus; the returned object carries no data.
        ''' </summary>
        Function EndSavePackageStatus(ByVal result As System.IAsyncResult) As SavePackageStatusResponse
        
        ''' <summary>
        ''' Lists concepts, with flags for disabled entries and cascading.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IFileServerService/GetConcepts", ReplyAction:="http://tempuri.org/IFileServerService/GetConceptsResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(DifsDataErrorException), Action:="http://tempuri.org/IFileServerService/GetConceptsDifsDataErrorExceptionFaul"& _ 
            "t", Name:="DifsDataErrorException", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Exceptions")>  _
        Function GetConcepts(ByVal request As GetConceptsRequest) As GetConceptsResponse
        
        ''' <summary>
        ''' Asynchronous start of GetConcepts.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/IFileServerService/GetConcepts", ReplyAction:="http://tempuri.org/IFileServerService/GetConceptsResponse")>  _
        Function BeginGetConcepts(ByVal request As GetConceptsRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Completes GetConcepts.
        ''' </summary>
        Function EndGetConcepts(ByVal result As System.IAsyncResult) As GetConceptsResponse
        
        ''' <summary>
        ''' Fetches a single concept by identifier, with the same two flags.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IFileServerService/GetConceptById", ReplyAction:="http://tempuri.org/IFileServerService/GetConceptByIdResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(DifsDataErrorException), Action:="http://tempuri.org/IFileServerService/GetConceptByIdDifsDataErrorExceptio"& _ 
            "nFault", Name:="DifsDataErrorException", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Exceptions")>  _
        Function GetConceptById(ByVal request As GetConceptByIdRequest) As GetConceptByIdResponse
        
        ''' <summary>
        ''' Asynchronous start of GetConceptById.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/IFileServerService/GetConceptById", ReplyAction:="http://tempuri.org/IFileServerService/GetConceptByIdResponse")>  _
        Function BeginGetConceptById(ByVal request As GetConceptByIdRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Completes GetConceptById.
        ''' </summary>
        Function EndGetConceptById(ByVal result As System.IAsyncResult) As GetConceptByIdResponse
        
        ''' <summary>
        ''' Fetches the groups of one concept.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IFileServerService/GetGroupsByConceptId", ReplyAction:="http://tempuri.org/IFileServerService/GetGroupsByConceptIdResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(DifsDataErrorException), Action:="http://tempuri.org/IFileServerService/GetGroupsByConceptIdDifsDataErrorExce"& _ 
            "ptionFault", Name:="DifsDataErrorException", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Exceptions")>  _
        Function GetGroupsByConceptId(ByVal request As GetGroupsByConceptIdRequest) As GetGroupsByConceptIdResponse
        
        ''' <summary>
        ''' Asynchronous start of GetGroupsByConceptId.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/IFileServerService/GetGroupsByConceptId", ReplyAction:="http://tempuri.org/IFileServerService/GetGroupsByConceptIdResponse")>  _
        Function BeginGetGroupsByConceptId(ByVal request As GetGroupsByConceptIdRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Completes GetGroupsByConceptId.
        ''' </summary>
        Function EndGetGroupsByConceptId(ByVal result As System.IAsyncResult) As GetGroupsByConceptIdResponse
        
        ''' <summary>
        ''' Fetches the sites of one group.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IFileServerService/GetSitesByGroupId", ReplyAction:="http://tempuri.org/IFileServerService/GetSitesByGroupIdResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(DifsDataErrorException), Action:="http://tempuri.org/IFileServerService/GetSitesByGroupIdDifsDataErrorExcepti"& _ 
            "onFault", Name:="DifsDataErrorException", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Exceptions")>  _
        Function GetSitesByGroupId(ByVal request As GetSitesByGroupIdRequest) As GetSitesByGroupIdResponse
        
        ''' <summary>
        ''' Asynchronous start of GetSitesByGroupId.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/IFileServerService/GetSitesByGroupId", ReplyAction:="http://tempuri.org/IFileServerService/GetSitesByGroupIdResponse")>  _
        Function BeginGetSitesByGroupId(ByVal request As GetSitesByGroupIdRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Completes GetSitesByGroupId.
        ''' </summary>
        Function EndGetSitesByGroupId(ByVal result As System.IAsyncResult) As GetSitesByGroupIdResponse
        
        ''' <summary>
        ''' Fetches the workstations of one site; its request has no cascade flag.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IFileServerService/GetWorkstationsBySiteId", ReplyAction:="http://tempuri.org/IFileServerService/GetWorkstationsBySiteIdResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(DifsDataErrorException), Action:="http://tempuri.org/IFileServerService/GetWorkstationsBySiteIdDifsDataError"& _ 
            "ExceptionFault", Name:="DifsDataErrorException", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Exceptions")>  _
        Function GetWorkstationsBySiteId(ByVal request As GetWorkstationsBySiteIdRequest) As GetWorkstationsBySiteIdResponse
        
        ''' <summary>
        ''' Asynchronous start of GetWorkstationsBySiteId.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/IFileServerService/GetWorkstationsBySiteId", ReplyAction:="http://tempuri.org/IFileServerService/GetWorkstationsBySiteIdResponse")>  _
        Function BeginGetWorkstationsBySiteId(ByVal request As GetWorkstationsBySiteIdRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Completes GetWorkstationsBySiteId.
        ''' </summary>
        Function EndGetWorkstationsBySiteId(ByVal result As System.IAsyncResult) As GetWorkstationsBySiteIdResponse
        
        ''' <summary>
        ''' Returns workstations not tied to a site, filtered only by the disabled flag.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IFileServerService/GetUnRegisteredWorkstations", ReplyAction:="http://tempuri.org/IFileServerService/GetUnRegisteredWorkstationsResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(DifsDataErrorException), Action:="http://tempuri.org/IFileServerService/GetUnRegisteredWorkstationsDifsDataEr"& _ 
            "rorExceptionFault", Name:="DifsDataErrorException", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Exceptions")>  _
        Function GetUnRegisteredWorkstations(ByVal request As GetUnRegisteredWorkstationsRequest) As GetUnRegisteredWorkstationsResponse
        
        ''' <summary>
        ''' Asynchronous start of GetUnRegisteredWorkstations.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/IFileServerService/GetUnRegisteredWorkstations", ReplyAction:="http://tempuri.org/IFileServerService/GetUnRegisteredWorkstationsResponse")>  _
        Function BeginGetUnRegisteredWorkstations(ByVal request As GetUnRegisteredWorkstationsRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Completes GetUnRegisteredWorkstations, the last operation of the contract.
        ''' </summary>
        Function EndGetUnRegisteredWorkstations(ByVal result As System.IAsyncResult) As GetUnRegisteredWorkstationsResponse
    End Interface
End Namespace
