' Defines the wire contracts a client uses to talk to a file-server service: one site record, a
' family of fault types sharing a message-only base, and request/response message shapes for file
' downloads, an upload, file listings and job queries. The data-contract classes keep any XML
' members they do not recognise in ExtensionData, so a record read from a newer server and sent
' back keeps those members. The message-contract classes fix the SOAP layout: wrapper element
' names, body member order, and which values travel as headers. In every streamed download, and in
' the upload, the Stream is the sole body member and all file metadata rides in headers. Each
' request class is paired by name with a response class, and callers fill a request, send it, then
' read the response's public fields.
Imports System.Runtime.Serialization
Imports System.IO
Imports System.ServiceModel
Imports System.ComponentModel

Namespace FileServer
''' <summary>
''' Site record exchanged with the service. Every settable property except ExtensionData raises
''' PropertyChanged only when its setter sees a new value, so bound UI refreshes once per real
''' change. The class also carries Serializable, which lets it go through the classic runtime
''' formatters as well as the data-contract serializer.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Runtime.Serialization.DataContractAttribute(Name:="SiteDTO", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Dao.Dto"),  _
 System.SerializableAttribute()>  _
Public Class SiteDTO
    Inherits Object
    Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
    
    ''' <summary>
    ''' Unknown XML members captured during data-contract deserialization land here. NonSerialized
    ''' keeps this field out of the classic formatters, so it does not survive that serialization
    ''' path.
    ''' </summary>
    <System.NonSerializedAttribute()>  _
    Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
    
    ''' <summary>
    ''' OptionalField lets the classic formatters deserialize a stream that lacks this field,
    ''' leaving it at its default. The same attribute appears on every backing field below for the
    ''' same reason.
    ''' </summary>
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private ConceptField As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.ConceptDTO
    
    ''' <summary>
    ''' A Guid field that is never set holds Guid.Empty, and so does one missing from the payload.
    ''' Callers cannot tell "not sent" from an empty id.
    ''' </summary>
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private CreatedByField As System.Guid
    
    ''' <summary>
    ''' A missing or unset date holds Date.MinValue, not Nothing, because Date is a value type.
    ''' </summary>
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private CreatedDateField As Date
    
    ''' <summary>
    ''' Nullable so the record can carry three states: Nothing (not given), True and False. Nothing
    ''' is distinct from False.
    ''' </summary>
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private DisabledField As System.Nullable(Of Boolean)
    
    ''' <summary>
    ''' The list reference itself is the value. It can be Nothing, and the setter notifies only when
    ''' the reference changes, not when items are added or removed.
    ''' </summary>
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private GroupsField As System.Collections.Generic.List(Of CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GroupDTO)
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private ModifiedByField As System.Guid
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private ModifiedDateField As Date
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private SiteAddress1Field As String
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private SiteAddress2Field As String
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private SiteCityField As String
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private SiteDescriptionField As String
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private SiteIdField As System.Guid
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private SiteNameField As String
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private SiteNumberField As String
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private SitePhoneField As String
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private SitePostalCodeField As String
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private SiteStateField As String
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private WorkstationsField As System.Collections.Generic.List(Of CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.WorkstationDTO)
    
    ''' <summary>
    ''' Browsable(false) hides this plumbing from property grids. Its setter raises no change event,
    ''' unlike the data members.
    ''' </summary>
    <Global.System.ComponentModel.BrowsableAttribute(false)>  _
    Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
        Get
            Return Me.extensionDataField
        End Get
        Set
            Me.extensionDataField = value
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property Concept() As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.ConceptDTO
        Get
            Return Me.ConceptField
        End Get
        Set
            ' Reference types are compared by identity. Assigning the same ConceptDTO instance
            ' again is a no-op. Any other instance, even one with identical contents, replaces the
            ' field and raises "Concept".
            If (Object.ReferenceEquals(Me.ConceptField, value) <> true) Then
                Me.ConceptField = value
                Me.RaisePropertyChanged("Concept")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property CreatedBy() As System.Guid
        Get
            Return Me.CreatedByField
        End Get
        Set
            ' Guid.Equals compares by value. Setting CreatedBy to a new Guid with the same digits
            ' raises no event.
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
            ' DateTime.Equals compares ticks only, so two dates with equal ticks but different
            ' Kind count as equal, and the new Kind is not stored.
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
            ' Nullable equality treats two Nothing values as equal. Going from Nothing to False
            ' counts as a change and raises "Disabled", and so does False to True.
            If (Me.DisabledField.Equals(value) <> true) Then
                Me.DisabledField = value
                Me.RaisePropertyChanged("Disabled")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property Groups() As System.Collections.Generic.List(Of CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GroupDTO)
        Get
            Return Me.GroupsField
        End Get
        Set
            ' Same identity rule as Concept. Swapping in a different list raises "Groups", but
            ' changing items inside the current list does not.
            If (Object.ReferenceEquals(Me.GroupsField, value) <> true) Then
                Me.GroupsField = value
                Me.RaisePropertyChanged("Groups")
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
    Public Property SiteAddress1() As String
        Get
            Return Me.SiteAddress1Field
        End Get
        Set
            ' Strings are compared by reference here, not by text. Assigning an equal string held
            ' in a different instance still overwrites the field and raises "SiteAddress1".
            ' Assigning the identical instance does not.
            If (Object.ReferenceEquals(Me.SiteAddress1Field, value) <> true) Then
                Me.SiteAddress1Field = value
                Me.RaisePropertyChanged("SiteAddress1")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property SiteAddress2() As String
        Get
            Return Me.SiteAddress2Field
        End Get
        Set
            ' Same reference comparison as SiteAddress1, so an equal-text string from another
            ' instance still raises "SiteAddress2".
            If (Object.ReferenceEquals(Me.SiteAddress2Field, value) <> true) Then
                Me.SiteAddress2Field = value
                Me.RaisePropertyChanged("SiteAddress2")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property SiteCity() As String
        Get
            Return Me.SiteCityField
        End Get
        Set
            ' Reference comparison again. Setting Nothing when the field is already Nothing passes
            ' ReferenceEquals and raises nothing.
            If (Object.ReferenceEquals(Me.SiteCityField, value) <> true) Then
                Me.SiteCityField = value
                Me.RaisePropertyChanged("SiteCity")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property SiteDescription() As String
        Get
            Return Me.SiteDescriptionField
        End Get
        Set
            ' Reference comparison, so the event can fire even when the description text is
            ' unchanged.
            If (Object.ReferenceEquals(Me.SiteDescriptionField, value) <> true) Then
                Me.SiteDescriptionField = value
                Me.RaisePropertyChanged("SiteDescription")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property SiteId() As System.Guid
        Get
            Return Me.SiteIdField
        End Get
        Set
            ' Value comparison through Guid.Equals. Only a different id raises "SiteId".
            If (Me.SiteIdField.Equals(value) <> true) Then
                Me.SiteIdField = value
                Me.RaisePropertyChanged("SiteId")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property SiteName() As String
        Get
            Return Me.SiteNameField
        End Get
        Set
            ' Reference comparison on the string instance, not on its characters.
            If (Object.ReferenceEquals(Me.SiteNameField, value) <> true) Then
                Me.SiteNameField = value
                Me.RaisePropertyChanged("SiteName")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property SiteNumber() As String
        Get
            Return Me.SiteNumberField
        End Get
        Set
            ' The site number is held as a string and compared by reference, so its format is not
            ' checked here.
            If (Object.ReferenceEquals(Me.SiteNumberField, value) <> true) Then
                Me.SiteNumberField = value
                Me.RaisePropertyChanged("SiteNumber")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property SitePhone() As String
        Get
            Return Me.SitePhoneField
        End Get
        Set
            ' Reference comparison. The phone text is stored exactly as given, with no
            ' normalisation.
            If (Object.ReferenceEquals(Me.SitePhoneField, value) <> true) Then
                Me.SitePhoneField = value
                Me.RaisePropertyChanged("SitePhone")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property SitePostalCode() As String
        Get
            Return Me.SitePostalCodeField
        End Get
        Set
            ' Reference comparison. The postal code is stored as given.
            If (Object.ReferenceEquals(Me.SitePostalCodeField, value) <> true) Then
                Me.SitePostalCodeField = value
                Me.RaisePropertyChanged("SitePostalCode")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property SiteState() As String
        Get
            Return Me.SiteStateField
        End Get
        Set
            ' Reference comparison. The state text is stored as given.
            If (Object.ReferenceEquals(Me.SiteStateField, value) <> true) Then
                Me.SiteStateField = value
                Me.RaisePropertyChanged("SiteState")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property Workstations() As System.Collections.Generic.List(Of CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.WorkstationDTO)
        Get
            Return Me.WorkstationsField
        End Get
        Set
            ' Identity check on the list reference, as with Groups. Mutating the current list
            ' raises no event.
            If (Object.ReferenceEquals(Me.WorkstationsField, value) <> true) Then
                Me.WorkstationsField = value
                Me.RaisePropertyChanged("Workstations")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Listeners receive the sender and the property name passed to RaisePropertyChanged.
    ''' </summary>
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    ''' <summary>
    ''' Shared by every setter above. It is Protected so a derived class can raise notifications
    ''' with its own property names.
    ''' </summary>
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        ' When no handler is attached, VB's RaiseEvent does nothing. Setters are therefore safe to
        ' call before any binding exists.
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class

''' <summary>
''' Base fault payload carrying only a message. The KnownType attributes tell the serializer that
''' the four derived contract names may appear where this base type is declared. Without them, a
''' derived fault arriving in a base-typed slot would fail to deserialize.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Runtime.Serialization.DataContractAttribute(Name:="DifsBaseException", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Exceptions"),  _
 System.SerializableAttribute(),  _
 System.Runtime.Serialization.KnownTypeAttribute(GetType(DifsDataErrorException)),  _
 System.Runtime.Serialization.KnownTypeAttribute(GetType(DifsFileManagerException)),  _
 System.Runtime.Serialization.KnownTypeAttribute(GetType(DifsMessageManagerException)),  _
 System.Runtime.Serialization.KnownTypeAttribute(GetType(DifsTaskManagerException))>  _
Public Class DifsBaseException
    Inherits Object
    Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
    
    ''' <summary>
    ''' Same role as in SiteDTO: keeps unrecognised XML members for round-tripping, and is excluded
    ''' from the classic formatters.
    ''' </summary>
    <System.NonSerializedAttribute()>  _
    Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
    
    ''' <summary>
    ''' Missing in a payload means Nothing.
    ''' </summary>
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private MessageField As String
    
    <Global.System.ComponentModel.BrowsableAttribute(false)>  _
    Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
        Get
            Return Me.extensionDataField
        End Get
        Set
            Me.extensionDataField = value
        End Set
    End Property
    
    ''' <summary>
    ''' The only data member on the base. Every derived fault inherits it and adds nothing.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property Message() As String
        Get
            Return Me.MessageField
        End Get
        Set
            ' Reference comparison on the string, so an equal text in a new instance still raises
            ' "Message".
            If (Object.ReferenceEquals(Me.MessageField, value) <> true) Then
                Me.MessageField = value
                Me.RaisePropertyChanged("Message")
            End If
        End Set
    End Property
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    ''' <summary>
    ''' Same notification helper as SiteDTO's, kept separate because this hierarchy does not derive
    ''' from SiteDTO.
    ''' </summary>
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class

''' <summary>
''' No members of its own. It differs from its siblings only by type and data-contract name, which
''' is how a caller can branch on the kind of failure while reading Message from the base.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Runtime.Serialization.DataContractAttribute(Name:="DifsDataErrorException", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Exceptions"),  _
 System.SerializableAttribute()>  _
Public Class DifsDataErrorException
    Inherits CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.DifsBaseException
    
End Class

''' <summary>
''' Empty subtype of the base fault. Its data-contract name is what tells it apart on the wire.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Runtime.Serialization.DataContractAttribute(Name:="DifsMessageManagerException", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Exceptions"),  _
 System.SerializableAttribute()>  _
Public Class DifsMessageManagerException
    Inherits CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.DifsBaseException
    
End Class

''' <summary>
''' Empty subtype of the base fault, identified only by its type and contract name.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Runtime.Serialization.DataContractAttribute(Name:="DifsTaskManagerException", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Exceptions"),  _
 System.SerializableAttribute()>  _
Public Class DifsTaskManagerException
    Inherits CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.DifsBaseException
    
End Class

''' <summary>
''' Empty subtype of the base fault. It is listed as a known type on the base, like its three
''' siblings.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Runtime.Serialization.DataContractAttribute(Name:="DifsFileManagerException", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Exceptions"),  _
 System.SerializableAttribute()>  _
Public Class DifsFileManagerException
    Inherits CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.DifsBaseException
    
End Class

''' <summary>
''' Wrapped request: both members are written inside one element named by WrapperName. Order fixes
''' the sequence, so FileName is written first and Version second.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ServiceModel.MessageContractAttribute(WrapperName:="DownloadFileVersionRequest", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
Public Class DownloadFileVersionRequest
    
    <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0)>  _
    Public FileName As String
    
    ''' <summary>
    ''' A plain Integer with no range check here. Any value, including zero or negative, is sent as
    ''' is.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=1)>  _
    Public Version As Integer
    
    ''' <summary>
    ''' The parameterless constructor lets the messaging stack create an empty instance and fill the
    ''' fields during deserialization. The same holds for every message class below.
    ''' </summary>
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal FileName As String, ByVal Version As Integer)
        MyBase.New
        Me.FileName = FileName
        Me.Version = Version
    End Sub
End Class

''' <summary>
''' Streamed download reply. Because the body is the Stream alone, the file description travels in
''' the fsFileInfo header, and that header is readable before the body is consumed.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ServiceModel.MessageContractAttribute(WrapperName:="DownLoadFileByVersionInfo", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
Public Class DownLoadFileByVersionInfo
    
    ''' <summary>
    ''' A header rather than a body member. This keeps the Stream as the only body member, which WCF
    ''' requires for a streamed body.
    ''' </summary>
    <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/")>  _
    Public fsFileInfo As FsFileInfo
    
    ''' <summary>
    ''' The file bytes. The stream is read forward from the message, so its data is available once
    ''' and only while the reply is open.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0)>  _
    Public FileByteStream As System.IO.Stream
    
    Public Sub New()
        MyBase.New
    End Sub
    
    ''' <summary>
    ''' Argument order has no wire meaning here; the header/body placement comes from the
    ''' attributes.
    ''' </summary>
    Public Sub New(ByVal fsFileInfo As FsFileInfo, ByVal FileByteStream As System.IO.Stream)
        MyBase.New
        Me.fsFileInfo = fsFileInfo
        Me.FileByteStream = FileByteStream
    End Sub
End Class

''' <summary>
''' Asks for a file by name alone, with no version or date.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ServiceModel.MessageContractAttribute(WrapperName:="DownloadFileRequest", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
Public Class DownloadFileRequest
    
    ''' <summary>
    ''' The only body member, placed inside the DownloadFileRequest wrapper element.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0)>  _
    Public FileName As String
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal FileName As String)
        MyBase.New
        Me.FileName = FileName
    End Sub
End Class

''' <summary>
''' Reply to DownloadFileRequest, shaped like the other streamed downloads: metadata in a header,
''' bytes as the lone body.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ServiceModel.MessageContractAttribute(WrapperName:="DownLoadFileInfo", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
Public Class DownLoadFileInfo
    
    ''' <summary>
    ''' Header metadata for the streamed file. Same role as in DownLoadFileByVersionInfo.
    ''' </summary>
    <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/")>  _
    Public fsFileInfo As FsFileInfo
    
    <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0)>  _
    Public FileByteStream As System.IO.Stream
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal fsFileInfo As FsFileInfo, ByVal FileByteStream As System.IO.Stream)
        MyBase.New
        Me.fsFileInfo = fsFileInfo
        Me.FileByteStream = FileByteStream
    End Sub
End Class

''' <summary>
''' Asks for a file by date and name. Order 0 places Date before FileName inside the wrapper.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ServiceModel.MessageContractAttribute(WrapperName:="DownloadFileDateRequest", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
Public Class DownloadFileDateRequest
    
    ''' <summary>
    ''' Brackets escape Date, a VB keyword, so the member and its element are still named Date.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0)>  _
    Public [Date] As Date
    
    <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=1)>  _
    Public FileName As String
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal [Date] As Date, ByVal FileName As String)
        MyBase.New
        ' Me.Date resolves to the field, not the Date type, because it is qualified by Me.
        Me.Date = [Date]
        Me.FileName = FileName
    End Sub
End Class

''' <summary>
''' Reply to DownloadFileDateRequest, following the same header-plus-stream layout.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ServiceModel.MessageContractAttribute(WrapperName:="DownLoadFileByDateInfo", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
Public Class DownLoadFileByDateInfo
    
    ''' <summary>
    ''' Header metadata for the returned file.
    ''' </summary>
    <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/")>  _
    Public fsFileInfo As FsFileInfo
    
    <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0)>  _
    Public FileByteStream As System.IO.Stream
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal fsFileInfo As FsFileInfo, ByVal FileByteStream As System.IO.Stream)
        MyBase.New
        Me.fsFileInfo = fsFileInfo
        Me.FileByteStream = FileByteStream
    End Sub
End Class

''' <summary>
''' Upload message. The name and byte count ride in headers so the Stream can be the sole body
''' member.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ServiceModel.MessageContractAttribute(WrapperName:="UpLoadFileInfo", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
Public Class UpLoadFileInfo
    
    ''' <summary>
    ''' Sent as a header, so the receiver can read the target name before consuming the stream.
    ''' </summary>
    <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/")>  _
    Public FileName As String
    
    ''' <summary>
    ''' A Long, so sizes above Integer.MaxValue fit. The value is whatever the caller passes;
    ''' nothing here checks it against the actual stream length.
    ''' </summary>
    <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Length As Long
    
    ''' <summary>
    ''' The upload payload itself, read forward by the transport as the message is written.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0)>  _
    Public FileByteStream As System.IO.Stream
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal FileName As String, ByVal Length As Long, ByVal FileByteStream As System.IO.Stream)
        MyBase.New
        Me.FileName = FileName
        Me.Length = Length
        Me.FileByteStream = FileByteStream
    End Sub
End Class

''' <summary>
''' Reply to an upload, carrying three body members in order: Message, Success and fileInfo.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ServiceModel.MessageContractAttribute(WrapperName:="SaveFileResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
Public Class SaveFileResponse
    
    <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0)>  _
    Public Message As String
    
    ''' <summary>
    ''' A plain Boolean, so it defaults to False when the member is missing.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=1)>  _
    Public Success As Boolean
    
    ''' <summary>
    ''' The lower-case member name becomes the element name on the wire. Renaming the field changes
    ''' the contract.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=2)>  _
    Public fileInfo As FsFileInfo
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal Message As String, ByVal Success As Boolean, ByVal fileInfo As FsFileInfo)
        MyBase.New
        Me.Message = Message
        Me.Success = Success
        Me.fileInfo = fileInfo
    End Sub
End Class

''' <summary>
''' A request with no members. Sending it produces an empty GetFileListing wrapper element.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ServiceModel.MessageContractAttribute(WrapperName:="GetFileListing", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
Public Class GetFileListingRequest
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' Reply to GetFileListingRequest.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ServiceModel.MessageContractAttribute(WrapperName:="GetFileListingResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
Public Class GetFileListingResponse
    
    ''' <summary>
    ''' The list can arrive as Nothing as well as empty, so callers must handle both.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0)>  _
    Public GetFileListingResult As System.Collections.Generic.List(Of FsFileInfo)
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal GetFileListingResult As System.Collections.Generic.List(Of FsFileInfo))
        MyBase.New
        Me.GetFileListingResult = GetFileListingResult
    End Sub
End Class

''' <summary>
''' The member is spelled filename in lower case, unlike the FileName used by the other requests.
''' That spelling is its element name, so it must stay as is.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ServiceModel.MessageContractAttribute(WrapperName:="GetFileInfo", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
Public Class GetFileInfoRequest
    
    <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0)>  _
    Public filename As String
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal filename As String)
        MyBase.New
        Me.filename = filename
    End Sub
End Class

''' <summary>
''' Reply to GetFileInfoRequest.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ServiceModel.MessageContractAttribute(WrapperName:="GetFileInfoResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
Public Class GetFileInfoResponse
    
    ''' <summary>
    ''' A single file description, or Nothing if the reply carries none.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0)>  _
    Public GetFileInfoResult As FsFileInfo
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal GetFileInfoResult As FsFileInfo)
        MyBase.New
        Me.GetFileInfoResult = GetFileInfoResult
    End Sub
End Class

''' <summary>
''' Sends a checksum string alongside a file name. Order 0 puts Crc before FileName.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ServiceModel.MessageContractAttribute(WrapperName:="SendUpdatedFileRequest", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
Public Class SendUpdatedFileRequest
    
    ''' <summary>
    ''' Carried as a string. Its format is not enforced by this class.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0)>  _
    Public Crc As String
    
    <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=1)>  _
    Public FileName As String
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal Crc As String, ByVal FileName As String)
        MyBase.New
        Me.Crc = Crc
        Me.FileName = FileName
    End Sub
End Class

''' <summary>
''' Streamed reply to SendUpdatedFileRequest, with the same header/body split as the other download
''' replies.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ServiceModel.MessageContractAttribute(WrapperName:="DownLoadUpdatedFileInfo", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
Public Class DownLoadUpdatedFileInfo
    
    ''' <summary>
    ''' Header metadata for the updated file.
    ''' </summary>
    <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://tempuri.org/")>  _
    Public fsFileInfo As FsFileInfo
    
    <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0)>  _
    Public FileByteStream As System.IO.Stream
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal fsFileInfo As FsFileInfo, ByVal FileByteStream As System.IO.Stream)
        MyBase.New
        Me.fsFileInfo = fsFileInfo
        Me.FileByteStream = FileByteStream
    End Sub
End Class

''' <summary>
''' Fetches one job by its Guid.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ServiceModel.MessageContractAttribute(WrapperName:="GetJob", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
Public Class GetJobRequest
    
    ''' <summary>
    ''' Guid.Empty is sent as is if the caller leaves this unset.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0)>  _
    Public jobId As System.Guid
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal jobId As System.Guid)
        MyBase.New
        Me.jobId = jobId
    End Sub
End Class

''' <summary>
''' Reply to GetJobRequest.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ServiceModel.MessageContractAttribute(WrapperName:="GetJobResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
Public Class GetJobResponse
    
    ''' <summary>
    ''' A single job record, or Nothing when the reply holds none.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0)>  _
    Public GetJobResult As JobDTO
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal GetJobResult As JobDTO)
        MyBase.New
        Me.GetJobResult = GetJobResult
    End Sub
End Class

''' <summary>
''' Despite the workstation wording, the only member is a job Guid named jobId.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ServiceModel.MessageContractAttribute(WrapperName:="GetJobByWorkStation", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
Public Class GetJobByWorkStationRequest
    
    ''' <summary>
    ''' The element name is jobId, matching GetJobRequest, though it is a separate contract with its
    ''' own wrapper.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0)>  _
    Public jobId As System.Guid
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal jobId As System.Guid)
        MyBase.New
        Me.jobId = jobId
    End Sub
End Class

''' <summary>
''' Reply to GetJobByWorkStationRequest.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ServiceModel.MessageContractAttribute(WrapperName:="GetJobByWorkStationResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
Public Class GetJobByWorkStationResponse
    
    ''' <summary>
    ''' A single job record, shaped the same way as GetJobResult.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0)>  _
    Public GetJobByWorkStationResult As JobDTO
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal GetJobByWorkStationResult As JobDTO)
        MyBase.New
        Me.GetJobByWorkStationResult = GetJobByWorkStationResult
    End Sub
End Class

''' <summary>
''' Queries jobs with four body members in this order: minDate, maxDate, getPackages, showDisabled.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ServiceModel.MessageContractAttribute(WrapperName:="GetJobs", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
Public Class GetJobsRequest
    
    ''' <summary>
    ''' Nullable, so either bound can be omitted by sending Nothing. How the service reads a missing
    ''' bound is not decided here.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0)>  _
    Public minDate As System.Nullable(Of Date)
    
    <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=1)>  _
    Public maxDate As System.Nullable(Of Date)
    
    ''' <summary>
    ''' A plain Boolean flag that defaults to False.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=2)>  _
    Public getPackages As Boolean
    
    <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=3)>  _
    Public showDisabled As Boolean
    
    Public Sub New()
        MyBase.New
    End Sub
    
    ''' <summary>
    ''' Arguments follow the wire order. Swapping minDate and maxDate compiles fine because they
    ''' share a type, but it would send the bounds reversed.
    ''' </summary>
    Public Sub New(ByVal minDate As System.Nullable(Of Date), ByVal maxDate As System.Nullable(Of Date), ByVal getPackages As Boolean, ByVal showDisabled As Boolean)
        MyBase.New
        Me.minDate = minDate
        Me.maxDate = maxDate
        Me.getPackages = getPackages
        Me.showDisabled = showDisabled
    End Sub
End Class

''' <summary>
''' Reply to GetJobsRequest.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ServiceModel.MessageContractAttribute(WrapperName:="GetJobsResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
Public Class GetJobsResponse
    
    ''' <summary>
    ''' May be Nothing or empty, just like the file listing.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0)>  _
    Public GetJobsResult As System.Collections.Generic.List(Of JobDTO)
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal GetJobsResult As System.Collections.Generic.List(Of JobDTO))
        MyBase.New
        Me.GetJobsResult = GetJobsResult
    End Sub
End Class

''' <summary>
''' Like GetJobsRequest but without getPackages. Its three body members are ordered minDate,
''' maxDate, showDisabled.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ServiceModel.MessageContractAttribute(WrapperName:="GetJobsByWorkStations", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
Public Class GetJobsByWorkStationsRequest
    
    <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0)>  _
    Public minDate As System.Nullable(Of Date)
    
    <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=1)>  _
    Public maxDate As System.Nullable(Of Date)
    
    <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=2)>  _
    Public showDisabled As Boolean
    
    Public Sub New()
        MyBase.New
    End Sub
    
    ''' <summary>
    ''' minDate and maxDate share a type, so passing them in the wrong order would not be caught by
    ''' the compiler.
    ''' </summary>
    Public Sub New(ByVal minDate As System.Nullable(Of Date), ByVal maxDate As System.Nullable(Of Date), ByVal showDisabled As Boolean)
        MyBase.New
        Me.minDate = minDate
        Me.maxDate = maxDate
        Me.showDisabled = showDisabled
    End Sub
End Class
End Namespace
