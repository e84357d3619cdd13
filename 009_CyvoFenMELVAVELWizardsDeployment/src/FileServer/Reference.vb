Namespace FileServer
    
    ''' <summary>
    ''' Data contract describing one file held on the file server. The namespace string is joined
    ''' from two pieces with &amp;. The result must match the service exactly, with nothing added at
    ''' the join.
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
        ''' Keeps members the service sends that this contract does not declare, so they are resent
        ''' unchanged. It is excluded from binary serialization and raises no PropertyChanged when
        ''' set.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AuthorField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CRCField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CommentField As String
        
        ''' <summary>
        ''' A date that never arrives stays Date.MinValue. Nothing here marks it as absent.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DateField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FilenameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FilesizeField As Long
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private VersionField As Long
        
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Author() As String
            Get
                Return Me.AuthorField
            End Get
            Set
                ' References are compared, not text. An equal author name in a new string instance
                ' still raises PropertyChanged.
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
                ' The CRC is kept as text. A matching value held in a different string instance
                ' counts as a change.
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
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property [Date]() As Date
            Get
                Return Me.DateField
            End Get
            Set
                ' Date.Equals compares ticks and ignores Kind. A value with the same ticks marked
                ' Utc instead of Local counts as equal, so the old Kind stays and no event fires.
                If (Me.DateField.Equals(value) <> true) Then
                    Me.DateField = value
                    ' Listeners see "Date" without brackets; the brackets only escape the keyword.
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
                ' Long is compared by value. Filesize and Version stay 0 when absent.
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
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Data contract for a file server job together with its packages and workstations. Name and
    ''' Namespace must keep matching the service.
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
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedByField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedDateField As Date
        
        ''' <summary>
        ''' Three states: True, False, or Nothing when the service sends no value.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DisabledField As System.Nullable(Of Boolean)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private JobDescriptionField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private JobIdField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private JobStatusField As JobStatusEnum
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedByField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedDateField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NameField As String
        
        ''' <summary>
        ''' A list that never arrives stays Nothing, not an empty list, so callers must test it
        ''' before enumerating.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PackagesField As System.Collections.Generic.List(Of PackageDTO)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private RunDateField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private WorkstationsField As System.Collections.Generic.List(Of WorkstationDTO)
        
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
                ' Nothing equals only Nothing. Changing Nothing to False raises PropertyChanged.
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
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Packages() As System.Collections.Generic.List(Of PackageDTO)
            Get
                Return Me.PackagesField
            End Get
            Set
                ' Only replacing the list raises PropertyChanged. Adding, removing or editing
                ' items in the current list raises nothing. The field holds the caller's own list
                ' instance.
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
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Workstations() As System.Collections.Generic.List(Of WorkstationDTO)
            Get
                Return Me.WorkstationsField
            End Get
            Set
                ' Same reference rule as Packages: changes inside the list go unreported.
                If (Object.ReferenceEquals(Me.WorkstationsField, value) <> true) Then
                    Me.WorkstationsField = value
                    Me.RaisePropertyChanged("Workstations")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Copying the backing field first keeps a handler removed on another thread from
            ' leaving a Nothing delegate between the test and the call.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
End Namespace
