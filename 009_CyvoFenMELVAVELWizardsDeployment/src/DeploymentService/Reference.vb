Imports System.Runtime.Serialization

Namespace DeploymentService
    
    ''' <summary>
    ''' Name and Namespace must match the service's data contract exactly, or incoming elements stop
    ''' mapping to this type. The .NET class name itself is not on the wire. Serializable lets the
    ''' runtime formatters carry the type as well as the data contract serializer.
    ''' IExtensibleDataObject keeps unrecognised members.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="MELVAVELDeploymentHistorySiteItemUpdates", [Namespace]:="http://schemas.datacontract.org/2004/07/NCM.Deployment.DataContracts")>  _
    Public Class MELVAVELDeploymentHistorySiteItemUpdates
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' NonSerialized makes BinaryFormatter and SoapFormatter skip this field. Unknown members
        ''' kept by the data contract serializer therefore survive a WCF round trip but are dropped
        ''' by a formatter round trip.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets a formatter stream written without this field still deserialize. The
        ''' Guid is then left at Guid.Empty instead of the read failing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ConceptIdField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ConceptNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeploymentIdField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeploymentItemUpdateIdField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MELVAVELDeploymentHistoryItemUpdateField As MELVAVELDeploymentHistoryItemUpdate
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SiteIdField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SiteNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SiteNumberField As String
        
        ''' <summary>
        ''' Holds elements the service sent that this contract does not declare, so they can be
        ''' written back on the next send. Unlike the data members, this setter raises no
        ''' PropertyChanged.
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
        ''' Without Order or IsRequired, members are written alphabetically by name and may be
        ''' missing on read. A missing member keeps its default: Guid.Empty for Guids and Nothing
        ''' for strings and objects.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ConceptId() As System.Guid
            Get
                Return Me.ConceptIdField
            End Get
            Set
                ' Guid.Equals compares the full 16-byte value, so assigning an identical Guid from
                ' another source raises nothing. An absent element leaves Guid.Empty, which is
                ' indistinguishable here from a sent empty Guid.
                If (Me.ConceptIdField.Equals(value) <> true) Then
                    Me.ConceptIdField = value
                    ' The field is assigned before the event is raised, so a handler that reads
                    ' ConceptId back sees the new value.
                    Me.RaisePropertyChanged("ConceptId")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ConceptName() As String
            Get
                Return Me.ConceptNameField
            End Get
            Set
                ' Strings are compared by reference, not by text. Assigning an equal string held
                ' in a different instance, such as the same name read twice from separate
                ' responses, still raises ConceptName. Assigning Nothing over Nothing raises
                ' nothing.
                If (Object.ReferenceEquals(Me.ConceptNameField, value) <> true) Then
                    Me.ConceptNameField = value
                    Me.RaisePropertyChanged("ConceptName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DeploymentId() As System.Guid
            Get
                Return Me.DeploymentIdField
            End Get
            Set
                If (Me.DeploymentIdField.Equals(value) <> true) Then
                    Me.DeploymentIdField = value
                    Me.RaisePropertyChanged("DeploymentId")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DeploymentItemUpdateId() As System.Guid
            Get
                Return Me.DeploymentItemUpdateIdField
            End Get
            Set
                ' Assigning the same DeploymentItemUpdateId again raises nothing. An absent
                ' element leaves Guid.Empty.
                If (Me.DeploymentItemUpdateIdField.Equals(value) <> true) Then
                    Me.DeploymentItemUpdateIdField = value
                    Me.RaisePropertyChanged("DeploymentItemUpdateId")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property MELVAVELDeploymentHistoryItemUpdate() As MELVAVELDeploymentHistoryItemUpdate
            Get
                Return Me.MELVAVELDeploymentHistoryItemUpdateField
            End Get
            Set
                ' The nested update is compared by reference. Changes made inside the same
                ' instance do not raise MELVAVELDeploymentHistoryItemUpdate here; only assigning a
                ' different object or Nothing does.
                If (Object.ReferenceEquals(Me.MELVAVELDeploymentHistoryItemUpdateField, value) <> true) Then
                    Me.MELVAVELDeploymentHistoryItemUpdateField = value
                    Me.RaisePropertyChanged("MELVAVELDeploymentHistoryItemUpdate")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property SiteId() As System.Guid
            Get
                Return Me.SiteIdField
            End Get
            Set
                ' Same value comparison as ConceptId: re-assigning the current SiteId raises
                ' nothing.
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
                ' Reference comparison: an equal site name in another string instance still raises
                ' SiteName.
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
                ' SiteNumber is a string, not a number, so leading zeros and other text are kept
                ' as sent. It is compared by reference like the other strings.
                If (Object.ReferenceEquals(Me.SiteNumberField, value) <> true) Then
                    Me.SiteNumberField = value
                    Me.RaisePropertyChanged("SiteNumber")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Handlers run synchronously on the thread that called the setter. A handler that throws
        ''' escapes through the property setter after the field has already changed, so the stored
        ''' value and listeners can disagree.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' The event's backing delegate is copied into a local first. A handler removed on
            ' another thread between the test and the call then cannot leave a null delegate to
            ' invoke, because the local keeps the invocation list as it was at the copy.
            Dim handler As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (handler) Is Nothing) Then
                handler(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Name and Namespace must match the service's contract for this site-to-menu-item record. Its
    ''' shape matches the item update record, with a menu item in place of the update.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="MELVAVELDeploymentHistorySiteMenuItems", [Namespace]:="http://schemas.datacontract.org/2004/07/NCM.Deployment.DataContracts")>  _
    Public Class MELVAVELDeploymentHistorySiteMenuItems
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Skipped by the runtime formatters, so extension data does not survive a binary or SOAP
        ''' round trip.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ConceptIdField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ConceptNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeploymentIdField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeploymentMenuItemIdField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MELVAVELDeploymentHistoryMenuItemField As MELVAVELDeploymentHistoryMenuItem
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SiteIdField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SiteNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SiteNumberField As String
        
        ''' <summary>
        ''' Carries unrecognised service members for round trips; setting it raises no
        ''' PropertyChanged.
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
        Public Property ConceptId() As System.Guid
            Get
                Return Me.ConceptIdField
            End Get
            Set
                If (Me.ConceptIdField.Equals(value) <> true) Then
                    Me.ConceptIdField = value
                    Me.RaisePropertyChanged("ConceptId")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ConceptName() As String
            Get
                Return Me.ConceptNameField
            End Get
            Set
                ' Reference comparison: equal text in a different string instance still raises
                ' ConceptName.
                If (Object.ReferenceEquals(Me.ConceptNameField, value) <> true) Then
                    Me.ConceptNameField = value
                    Me.RaisePropertyChanged("ConceptName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DeploymentId() As System.Guid
            Get
                Return Me.DeploymentIdField
            End Get
            Set
                If (Me.DeploymentIdField.Equals(value) <> true) Then
                    Me.DeploymentIdField = value
                    Me.RaisePropertyChanged("DeploymentId")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DeploymentMenuItemId() As System.Guid
            Get
                Return Me.DeploymentMenuItemIdField
            End Get
            Set
                ' Only a change in Guid value raises DeploymentMenuItemId.
                If (Me.DeploymentMenuItemIdField.Equals(value) <> true) Then
                    Me.DeploymentMenuItemIdField = value
                    Me.RaisePropertyChanged("DeploymentMenuItemId")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property MELVAVELDeploymentHistoryMenuItem() As MELVAVELDeploymentHistoryMenuItem
            Get
                Return Me.MELVAVELDeploymentHistoryMenuItemField
            End Get
            Set
                ' The nested menu item is compared by reference. Edits inside the same instance
                ' raise nothing here; only swapping the object does.
                If (Object.ReferenceEquals(Me.MELVAVELDeploymentHistoryMenuItemField, value) <> true) Then
                    Me.MELVAVELDeploymentHistoryMenuItemField = value
                    Me.RaisePropertyChanged("MELVAVELDeploymentHistoryMenuItem")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property SiteId() As System.Guid
            Get
                Return Me.SiteIdField
            End Get
            Set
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
                If (Object.ReferenceEquals(Me.SiteNumberField, value) <> true) Then
                    Me.SiteNumberField = value
                    Me.RaisePropertyChanged("SiteNumber")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Copies the delegate before testing it, for the same reason as in
            ' MELVAVELDeploymentHistorySiteItemUpdates.
            Dim handler As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (handler) Is Nothing) Then
                handler(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Name and Namespace must match the service's contract for this site-to-menu record.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="MELVAVELDeploymentHistorySiteMenus", [Namespace]:="http://schemas.datacontract.org/2004/07/NCM.Deployment.DataContracts")>  _
    Public Class MELVAVELDeploymentHistorySiteMenus
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Skipped by the runtime formatters, so extension data does not survive a binary or SOAP
        ''' round trip.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ConceptIdField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ConceptNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeploymentIdField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeploymentMenuIdField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MELVAVELDeploymentHistoryMenuField As MELVAVELDeploymentHistoryMenu
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SiteIdField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SiteNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SiteNumberField As String
        
        ''' <summary>
        ''' Carries unrecognised service members for round trips; setting it raises no
        ''' PropertyChanged.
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
        Public Property ConceptId() As System.Guid
            Get
                Return Me.ConceptIdField
            End Get
            Set
                If (Me.ConceptIdField.Equals(value) <> true) Then
                    Me.ConceptIdField = value
                    Me.RaisePropertyChanged("ConceptId")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ConceptName() As String
            Get
                Return Me.ConceptNameField
            End Get
            Set
                ' Reference comparison: equal text in a different string instance still raises
                ' ConceptName.
                If (Object.ReferenceEquals(Me.ConceptNameField, value) <> true) Then
                    Me.ConceptNameField = value
                    Me.RaisePropertyChanged("ConceptName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DeploymentId() As System.Guid
            Get
                Return Me.DeploymentIdField
            End Get
            Set
                If (Me.DeploymentIdField.Equals(value) <> true) Then
                    Me.DeploymentIdField = value
                    Me.RaisePropertyChanged("DeploymentId")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DeploymentMenuId() As System.Guid
            Get
                Return Me.DeploymentMenuIdField
            End Get
            Set
                ' Only a change in Guid value raises DeploymentMenuId.
                If (Me.DeploymentMenuIdField.Equals(value) <> true) Then
                    Me.DeploymentMenuIdField = value
                    Me.RaisePropertyChanged("DeploymentMenuId")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property MELVAVELDeploymentHistoryMenu() As MELVAVELDeploymentHistoryMenu
            Get
                Return Me.MELVAVELDeploymentHistoryMenuField
            End Get
            Set
                ' The nested menu is compared by reference. Edits inside the same instance raise
                ' nothing; only assigning a different object or Nothing does.
                If (Object.ReferenceEquals(Me.MELVAVELDeploymentHistoryMenuField, value) <> true) Then
                    Me.MELVAVELDeploymentHistoryMenuField = value
                    Me.RaisePropertyChanged("MELVAVELDeploymentHistoryMenu")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property SiteId() As System.Guid
            Get
                Return Me.SiteIdField
            End Get
            Set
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
                If (Object.ReferenceEquals(Me.SiteNumberField, value) <> true) Then
                    Me.SiteNumberField = value
                    Me.RaisePropertyChanged("SiteNumber")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Copies the delegate before testing it, so a concurrent unsubscribe cannot null it
            ' between the test and the call.
            Dim handler As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (handler) Is Nothing) Then
                handler(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Name and Namespace must match the service's contract for this site-to-order-screens record.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="MELVAVELDeploymentHistorySiteOrderScreens", [Namespace]:="http://schemas.datacontract.org/2004/07/NCM.Deployment.DataContracts")>  _
    Public Class MELVAVELDeploymentHistorySiteOrderScreens
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Skipped by the runtime formatters, so extension data does not survive a binary or SOAP
        ''' round trip.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ConceptIdField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ConceptNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeploymentIdField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeploymentOrderScreenIdField As System.Guid
        
        ''' <summary>
        ''' This record holds a list of order screens, unlike the other site records, which each
        ''' hold a single nested object.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MELVAVELDeploymentHistoryOrderScreensField As System.Collections.Generic.List(Of MELVAVELDeploymentHistoryOrderScreen)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SiteIdField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SiteNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SiteNumberField As String
        
        ''' <summary>
        ''' Carries unrecognised service members for round trips; setting it raises no
        ''' PropertyChanged.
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
        Public Property ConceptId() As System.Guid
            Get
                Return Me.ConceptIdField
            End Get
            Set
                If (Me.ConceptIdField.Equals(value) <> true) Then
                    Me.ConceptIdField = value
                    Me.RaisePropertyChanged("ConceptId")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ConceptName() As String
            Get
                Return Me.ConceptNameField
            End Get
            Set
                ' Reference comparison: equal text in a different string instance still raises
                ' ConceptName.
                If (Object.ReferenceEquals(Me.ConceptNameField, value) <> true) Then
                    Me.ConceptNameField = value
                    Me.RaisePropertyChanged("ConceptName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DeploymentId() As System.Guid
            Get
                Return Me.DeploymentIdField
            End Get
            Set
                If (Me.DeploymentIdField.Equals(value) <> true) Then
                    Me.DeploymentIdField = value
                    Me.RaisePropertyChanged("DeploymentId")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DeploymentOrderScreenId() As System.Guid
            Get
                Return Me.DeploymentOrderScreenIdField
            End Get
            Set
                ' Only a change in Guid value raises DeploymentOrderScreenId.
                If (Me.DeploymentOrderScreenIdField.Equals(value) <> true) Then
                    Me.DeploymentOrderScreenIdField = value
                    Me.RaisePropertyChanged("DeploymentOrderScreenId")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property MELVAVELDeploymentHistoryOrderScreens() As System.Collections.Generic.List(Of MELVAVELDeploymentHistoryOrderScreen)
            Get
                Return Me.MELVAVELDeploymentHistoryOrderScreensField
            End Get
            Set
                ' The list is compared by reference, so only assigning a different list raises
                ' MELVAVELDeploymentHistoryOrderScreens. Adding, removing or editing screens inside the
                ' current list raises nothing from this class. If the element was absent on read,
                ' the field stays Nothing, so test it before enumerating.
                If (Object.ReferenceEquals(Me.MELVAVELDeploymentHistoryOrderScreensField, value) <> true) Then
                    Me.MELVAVELDeploymentHistoryOrderScreensField = value
                    Me.RaisePropertyChanged("MELVAVELDeploymentHistoryOrderScreens")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property SiteId() As System.Guid
            Get
                Return Me.SiteIdField
            End Get
            Set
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
                If (Object.ReferenceEquals(Me.SiteNumberField, value) <> true) Then
                    Me.SiteNumberField = value
                    Me.RaisePropertyChanged("SiteNumber")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Copies the delegate before testing it, so a concurrent unsubscribe cannot null it
            ' between the test and the call.
            Dim handler As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (handler) Is Nothing) Then
                handler(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Name and Namespace must match the service's contract for this site-to-tax-rate record.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="MELVAVELDeploymentHistorySiteTaxRates", [Namespace]:="http://schemas.datacontract.org/2004/07/NCM.Deployment.DataContracts")>  _
    Public Class MELVAVELDeploymentHistorySiteTaxRates
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Skipped by the runtime formatters, so extension data does not survive a binary or SOAP
        ''' round trip.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ConceptIdField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ConceptNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeploymentIdField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeploymentTaxRateIdField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MELVAVELDeploymentHistoryTaxRateField As MELVAVELDeploymentHistoryTaxRate
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SiteIdField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SiteNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SiteNumberField As String
        
        ''' <summary>
        ''' Carries unrecognised service members for round trips; setting it raises no
        ''' PropertyChanged.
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
        Public Property ConceptId() As System.Guid
            Get
                Return Me.ConceptIdField
            End Get
            Set
                If (Me.ConceptIdField.Equals(value) <> true) Then
                    Me.ConceptIdField = value
                    Me.RaisePropertyChanged("ConceptId")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ConceptName() As String
            Get
                Return Me.ConceptNameField
            End Get
            Set
                ' Reference comparison: equal text in a different string instance still raises
                ' ConceptName.
                If (Object.ReferenceEquals(Me.ConceptNameField, value) <> true) Then
                    Me.ConceptNameField = value
                    Me.RaisePropertyChanged("ConceptName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DeploymentId() As System.Guid
            Get
                Return Me.DeploymentIdField
            End Get
            Set
                If (Me.DeploymentIdField.Equals(value) <> true) Then
                    Me.DeploymentIdField = value
                    Me.RaisePropertyChanged("DeploymentId")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DeploymentTaxRateId() As System.Guid
            Get
                Return Me.DeploymentTaxRateIdField
            End Get
            Set
                ' Only a change in Guid value raises DeploymentTaxRateId.
                If (Me.DeploymentTaxRateIdField.Equals(value) <> true) Then
                    Me.DeploymentTaxRateIdField = value
                    Me.RaisePropertyChanged("DeploymentTaxRateId")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property MELVAVELDeploymentHistoryTaxRate() As MELVAVELDeploymentHistoryTaxRate
            Get
                Return Me.MELVAVELDeploymentHistoryTaxRateField
            End Get
            Set
                ' The nested tax rate is compared by reference. Edits inside the same instance
                ' raise nothing; only assigning a different object or Nothing does.
                If (Object.ReferenceEquals(Me.MELVAVELDeploymentHistoryTaxRateField, value) <> true) Then
                    Me.MELVAVELDeploymentHistoryTaxRateField = value
                    Me.RaisePropertyChanged("MELVAVELDeploymentHistoryTaxRate")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property SiteId() As System.Guid
            Get
                Return Me.SiteIdField
            End Get
            Set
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
                If (Object.ReferenceEquals(Me.SiteNumberField, value) <> true) Then
                    Me.SiteNumberField = value
                    Me.RaisePropertyChanged("SiteNumber")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Copies the delegate before testing it, so a concurrent unsubscribe cannot null it
            ' between the test and the call.
            Dim handler As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (handler) Is Nothing) Then
                handler(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
End Namespace
