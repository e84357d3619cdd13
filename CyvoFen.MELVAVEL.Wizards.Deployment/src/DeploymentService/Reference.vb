' Defines the data records sent to a remote deployment history service, and the client proxy that
' sends them. Per-site wrapper records for item updates, menu items, menus, order screens and tax
' rates each hold a site's and concept's identity plus one nested detail record; the order-screen
' wrapper holds a list of them instead. An order screen holds a list of cell links, each cell link
' holds one cell, and a cell holds lists of coupon-group and option-group links that each wrap one
' group. Each record keeps its values in private fields behind DataMember properties. A setter
' stores a value and raises PropertyChanged only when the value differs from the stored one, and
' each record keeps incoming elements it does not recognise in ExtensionData so they are written
' back out. DeploymentHistoryClient passes one MELVAVELDeploymentHistory value to the service
' through a single ProcessDeploymentHistory call.
Option Strict On
Option Explicit On
Imports System.Runtime.Serialization
Imports System

Namespace DeploymentService
    
    ''' <summary>
    ''' Pairs one MELVAVELDeploymentHistoryItemUpdate with the site, concept and deployment it
    ''' belongs to. The Name and Namespace in DataContractAttribute decide which XML element the
    ''' serializer reads and writes; the VB class name does not. Both must match the service side
    ''' exactly, or the service treats the element as unknown instead of as this record.
    ''' SerializableAttribute also lets a formatter handle the same fields, and that path is where
    ''' the OptionalField and NonSerialized marks below take effect.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="MELVAVELDeploymentHistorySiteItemUpdates", [Namespace]:="http://schemas.datacontract.org/2004/07/NCM.Deployment.DataContracts")>  _
    Public Class MELVAVELDeploymentHistorySiteItemUpdates
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' DataContractSerializer fills this with elements that arrived on read but have no
        ''' matching DataMember here. It writes them back on the next write, so a record read from a
        ''' newer service and sent back keeps values this class does not know about. NonSerialized
        ''' keeps the field out of the formatter path.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets a formatter read a stream that lacks this field without failing. The
        ''' field then keeps its default value. The mark means the same for every field in the file
        ''' that carries it.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ConceptIdField As System.Guid
        
        ''' <summary>
        ''' Plain text with no length or format rule here; Nothing means no name was set or
        ''' received.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ConceptNameField As String
        
        ''' <summary>
        ''' A value type, so the field can never be Nothing; an unset id and a received empty id
        ''' look the same.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeploymentIdField As System.Guid
        
        ''' <summary>
        ''' Holds the link to the nested item update's own DeploymentItemUpdateId, as a separate
        ''' copy kept in this record.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeploymentItemUpdateIdField As System.Guid
        
        ''' <summary>
        ''' Holds one nested record only. A site with several item updates therefore needs several
        ''' of these wrappers.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MELVAVELDeploymentHistoryItemUpdateField As MELVAVELDeploymentHistoryItemUpdate
        
        ''' <summary>
        ''' Identifies the site by Guid, while SiteName and SiteNumber carry its text labels.
        ''' Nothing here keeps the three consistent with each other.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SiteIdField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SiteNameField As String
        
        ''' <summary>
        ''' Kept as String, so leading zeros or letters in a site number come through unchanged.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SiteNumberField As String
        
        ''' <summary>
        ''' Implements IExtensibleDataObject. It carries no DataMember mark because the serializer
        ''' reaches it through the interface. Assigning Nothing discards any unknown elements being
        ''' carried, so the next write leaves them out. Unlike the data properties, it raises no
        ''' PropertyChanged.
        ''' </summary>
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                ' Stores the value without any comparison or notification, so replacing the
                ' carried data is invisible to listeners.
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' DataMember sits on the property, not the field, so the serializer reads and writes
        ''' through this getter and setter, and the wire element is named ConceptId. The setter
        ''' therefore also runs during deserialization. A freshly read object has no handlers
        ''' attached at that point, so nothing is raised then.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ConceptId() As System.Guid
            Get
                Return Me.ConceptIdField
            End Get
            Set
                ' Guid.Equals compares the 16-byte value. Assigning a Guid parsed from the same
                ' text as the stored one therefore changes nothing and raises nothing; only a
                ' different value is stored and announced.
                If (Me.ConceptIdField.Equals(value) <> true) Then
                    Me.ConceptIdField = value
                    ' The field is written before the event fires, so handlers that read ConceptId
                    ' see the new value. If a handler throws, the exception leaves this setter but
                    ' the new value stays stored.
                    Me.RaisePropertyChanged("ConceptId")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The concept's display text; the record sets no length or content rule.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ConceptName() As String
            Get
                Return Me.ConceptNameField
            End Get
            Set
                ' ReferenceEquals compares string instances, not text. A name built at run time,
                ' for example by String.Concat of two parts, is a new object even when its text
                ' equals the stored name. It passes this test, replaces the field and raises
                ' ConceptName. Assigning the very same instance, or Nothing over Nothing, does
                ' nothing.
                If (Object.ReferenceEquals(Me.ConceptNameField, value) <> true) Then
                    Me.ConceptNameField = value
                    Me.RaisePropertyChanged("ConceptName")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Every per-site wrapper in this file has its own DeploymentId. Each record carries its
        ''' own copy, and nothing here links or checks them against one another.
        ''' </summary>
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
        
        ''' <summary>
        ''' The nested MELVAVELDeploymentHistoryItemUpdate also has a DeploymentItemUpdateId. The
        ''' two are separate fields: setting this one does not update the nested one and raises
        ''' nothing on the nested object.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DeploymentItemUpdateId() As System.Guid
            Get
                Return Me.DeploymentItemUpdateIdField
            End Get
            Set
                If (Me.DeploymentItemUpdateIdField.Equals(value) <> true) Then
                    Me.DeploymentItemUpdateIdField = value
                    Me.RaisePropertyChanged("DeploymentItemUpdateId")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' A reader leaves this Nothing when the element is absent or nil, so check it before
        ''' reading the nested item number or prices.
        ''' </summary>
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
        
        ''' <summary>
        ''' Compared by value like the other Guid members. Because a Guid cannot be Nothing, the
        ''' first change away from the default is always announced.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property SiteId() As System.Guid
            Get
                Return Me.SiteIdField
            End Get
            Set
                ' As an example, with SiteId at its default, assigning Guid.NewGuid() stores the
                ' new id and raises SiteId once; assigning that same Guid again raises nothing.
                If (Me.SiteIdField.Equals(value) <> true) Then
                    Me.SiteIdField = value
                    Me.RaisePropertyChanged("SiteId")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The event fires for a new string instance even when the text is the same, so listeners
        ''' may see SiteName announced without a visible change.
        ''' </summary>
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
        
        ''' <summary>
        ''' Text rather than a number, so "007" and "7" are different values and neither is
        ''' converted.
        ''' </summary>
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
        
        ''' <summary>
        ''' Backs INotifyPropertyChanged. VB creates a hidden delegate field named
        ''' PropertyChangedEvent for this declaration, and RaisePropertyChanged reads that field
        ''' directly. Handlers run synchronously on whichever thread calls a setter.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Every data setter calls this after a change, passing the property name as a literal.
        ''' Listeners match on that text, so renaming a property also means changing the string, or
        ''' its notifications stop reaching bindings.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' The delegate is copied to a local before the test. If another thread removes the
            ' last handler between the Nothing test and the call, the local copy is still invoked.
            ' Testing and calling the field directly could call Nothing and throw
            ' NullReferenceException.
            Dim handler As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (handler) Is Nothing) Then
                ' Passing Me as sender lets a listener attached to several records tell which one
                ' changed. A new PropertyChangedEventArgs is built for each change.
                handler(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Has the same shape as MELVAVELDeploymentHistorySiteItemUpdates, but its nested record is a
    ''' MELVAVELDeploymentHistoryMenuItem and its link id is DeploymentMenuItemId. The contract
    ''' names differ, so the two cannot stand in for one another on the wire, even though their site
    ''' and concept members match name for name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="MELVAVELDeploymentHistorySiteMenuItems", [Namespace]:="http://schemas.datacontract.org/2004/07/NCM.Deployment.DataContracts")>  _
    Public Class MELVAVELDeploymentHistorySiteMenuItems
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Each instance has its own store of unknown elements. It is not shared with the nested
        ''' MELVAVELDeploymentHistoryMenuItem, which keeps its own.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ConceptIdField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ConceptNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeploymentIdField As System.Guid
        
        ''' <summary>
        ''' Links this wrapper to the menu item record; the nested record repeats the value in its
        ''' own field.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeploymentMenuItemIdField As System.Guid
        
        ''' <summary>
        ''' Holds exactly one menu item per wrapper, not a collection.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MELVAVELDeploymentHistoryMenuItemField As MELVAVELDeploymentHistoryMenuItem
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SiteIdField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SiteNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SiteNumberField As String
        
        ''' <summary>
        ''' Carried data is per instance. Copying a wrapper's properties into a new object does not
        ''' move this data unless it is copied as well.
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
        
        ''' <summary>
        ''' The wire element is ConceptName; changing the property name changes the XML element and
        ''' breaks agreement with the service contract.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ConceptName() As String
            Get
                Return Me.ConceptNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ConceptNameField, value) <> true) Then
                    Me.ConceptNameField = value
                    Me.RaisePropertyChanged("ConceptName")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' A value comparison guards this setter, so re-sending the same deployment Guid is silent.
        ''' </summary>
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
        
        ''' <summary>
        ''' Matches DeploymentMenuItemId on the nested MELVAVELDeploymentHistoryMenuItem. Changing
        ''' it here raises DeploymentMenuItemId on this wrapper only; listeners on the nested record
        ''' hear nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DeploymentMenuItemId() As System.Guid
            Get
                Return Me.DeploymentMenuItemIdField
            End Get
            Set
                If (Me.DeploymentMenuItemIdField.Equals(value) <> true) Then
                    Me.DeploymentMenuItemIdField = value
                    Me.RaisePropertyChanged("DeploymentMenuItemId")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The getter returns the stored object itself, so edits made through it change the record
        ''' that will be sent.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property MELVAVELDeploymentHistoryMenuItem() As MELVAVELDeploymentHistoryMenuItem
            Get
                Return Me.MELVAVELDeploymentHistoryMenuItemField
            End Get
            Set
                ' Assigning Nothing clears the nested record and raises the event once. Assigning
                ' Nothing again does nothing, because ReferenceEquals(Nothing, Nothing) is True.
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
        
        ''' <summary>
        ''' An empty string and Nothing are different references, so switching between them raises
        ''' SiteName. On the wire, Nothing is written as a nil element and an empty string as an
        ''' empty element.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property SiteName() As String
            Get
                Return Me.SiteNameField
            End Get
            Set
                ' Guarding the setter keeps a re-assignment of the same instance from triggering
                ' redundant refreshes in bound views.
                If (Object.ReferenceEquals(Me.SiteNameField, value) <> true) Then
                    Me.SiteNameField = value
                    Me.RaisePropertyChanged("SiteName")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Site numbers are stored exactly as given; trimming or padding, if needed, happens
        ''' elsewhere.
        ''' </summary>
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
        
        ''' <summary>
        ''' Declared after the properties, which does not matter: the event is still wired before
        ''' any setter can run on a constructed object.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' The argument must be a property name of this class for bindings to react. No check is
        ''' made on it.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Copies the delegate before testing it, for the same reason as in
            ' MELVAVELDeploymentHistorySiteItemUpdates.
            Dim handler As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            ' VB gives Is higher precedence than Not, so this reads as Not (handler Is Nothing).
            ' The parentheses wrap the delegate, not a Boolean.
            If (Not (handler) Is Nothing) Then
                ' Reached only when a handler exists, so with no listeners no event-argument
                ' object is allocated.
                handler(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Carries one MELVAVELDeploymentHistoryMenu for a site, together with the same site, concept
    ''' and deployment members as the other wrappers.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="MELVAVELDeploymentHistorySiteMenus", [Namespace]:="http://schemas.datacontract.org/2004/07/NCM.Deployment.DataContracts")>  _
    Public Class MELVAVELDeploymentHistorySiteMenus
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Not serialized by a formatter; only DataContractSerializer fills and uses it.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ConceptIdField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ConceptNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeploymentIdField As System.Guid
        
        ''' <summary>
        ''' A per-wrapper copy of the menu link; the nested menu keeps its own DeploymentMenuId.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeploymentMenuIdField As System.Guid
        
        ''' <summary>
        ''' Holds a single menu object; Nothing until one is assigned or read.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MELVAVELDeploymentHistoryMenuField As MELVAVELDeploymentHistoryMenu
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SiteIdField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SiteNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SiteNumberField As String
        
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Read and written by the serializer through the property below, not through this field.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ConceptId() As System.Guid
            Get
                Return Me.ConceptIdField
            End Get
            Set
                ' Equals returns a Boolean, so <> true here and = false in later classes test the
                ' same thing.
                If (Me.ConceptIdField.Equals(value) <> true) Then
                    Me.ConceptIdField = value
                    Me.RaisePropertyChanged("ConceptId")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' ConceptName is optional on the wire; a missing element leaves Nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ConceptName() As String
            Get
                Return Me.ConceptNameField
            End Get
            Set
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
        
        ''' <summary>
        ''' Links to DeploymentMenuId inside the nested MELVAVELDeploymentHistoryMenu. That record
        ''' also has its own MenuId, which is a separate value.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DeploymentMenuId() As System.Guid
            Get
                Return Me.DeploymentMenuIdField
            End Get
            Set
                If (Me.DeploymentMenuIdField.Equals(value) <> true) Then
                    Me.DeploymentMenuIdField = value
                    Me.RaisePropertyChanged("DeploymentMenuId")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' All of the menu's settings arrive through this one member. When the element is missing
        ''' or nil, it stays Nothing, so reading menu settings needs a Nothing check first.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property MELVAVELDeploymentHistoryMenu() As MELVAVELDeploymentHistoryMenu
            Get
                Return Me.MELVAVELDeploymentHistoryMenuField
            End Get
            Set
                ' Replacing the menu object raises one event for the whole menu; changes inside
                ' the menu are raised by the menu itself, to its own listeners.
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
        
        ''' <summary>
        ''' Same text storage as SiteNumber in the other wrappers.
        ''' </summary>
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
        
        ''' <summary>
        ''' Subscribers attach here through AddHandler or WithEvents; the hidden
        ''' PropertyChangedEvent field holds their combined delegate.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Follows the same copy-then-test pattern as the other site wrappers. With no handlers
        ''' attached, it returns without allocating event arguments.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim handler As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            ' The test is made on the local copy, so the call below cannot meet a Nothing
            ' delegate.
            If (Not (handler) Is Nothing) Then
                handler(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Unlike the other site wrappers, this one carries a list of
    ''' MELVAVELDeploymentHistoryOrderScreen instead of a single nested record. One wrapper can
    ''' therefore cover several screens, while holding only one DeploymentOrderScreenId of its own.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="MELVAVELDeploymentHistorySiteOrderScreens", [Namespace]:="http://schemas.datacontract.org/2004/07/NCM.Deployment.DataContracts")>  _
    Public Class MELVAVELDeploymentHistorySiteOrderScreens
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Keeps unknown elements across a read and write, just as in the other records.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ConceptIdField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ConceptNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeploymentIdField As System.Guid
        
        ''' <summary>
        ''' A single id on the wrapper. It is independent of the DeploymentOrderScreenId carried by
        ''' each screen in the list.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeploymentOrderScreenIdField As System.Guid
        
        ''' <summary>
        ''' On read, the serializer builds a new List(Of MELVAVELDeploymentHistoryOrderScreen) and
        ''' assigns it through the property. An empty element gives an empty list. On write, Nothing
        ''' goes out as nil and an empty list as an empty element. Each item is written under the
        ''' contract name MELVAVELDeploymentHistoryOrderScreen.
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
        ''' Missing unknown data is normal; the field is Nothing when the input had no extra
        ''' elements.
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
        
        ''' <summary>
        ''' Compared by instance; unchanged text in a new string instance still counts as a change.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ConceptName() As String
            Get
                Return Me.ConceptNameField
            End Get
            Set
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
        
        ''' <summary>
        ''' Each MELVAVELDeploymentHistoryOrderScreen in the list carries its own
        ''' DeploymentOrderScreenId, and so does each of its cells. Nothing in these classes sets
        ''' them from this value or checks them against it.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DeploymentOrderScreenId() As System.Guid
            Get
                Return Me.DeploymentOrderScreenIdField
            End Get
            Set
                If (Me.DeploymentOrderScreenIdField.Equals(value) <> true) Then
                    Me.DeploymentOrderScreenIdField = value
                    Me.RaisePropertyChanged("DeploymentOrderScreenId")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The getter returns the stored list, not a copy, so a caller who edits it changes what
        ''' will be sent.
        ''' </summary>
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
        
        ''' <summary>
        ''' Site identity travels with every wrapper, so consumers do not have to look up a parent
        ''' to find the site.
        ''' </summary>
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
                ' Same instance-based test as the other string setters.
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
        
        ''' <summary>
        ''' Handlers see changes to this wrapper only, not to the screens inside the list.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Copies the delegate before testing it, as in the other site wrappers.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim handler As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (handler) Is Nothing) Then
                handler(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Pairs one MELVAVELDeploymentHistoryTaxRate with its site and concept. Its site, concept and
    ''' deployment members have the same names and types as in the other wrappers.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="MELVAVELDeploymentHistorySiteTaxRates", [Namespace]:="http://schemas.datacontract.org/2004/07/NCM.Deployment.DataContracts")>  _
    Public Class MELVAVELDeploymentHistorySiteTaxRates
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Not part of the formatter stream because of NonSerialized.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ConceptIdField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ConceptNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeploymentIdField As System.Guid
        
        ''' <summary>
        ''' A separate copy of the tax rate link; the nested record has its own DeploymentTaxRateId.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeploymentTaxRateIdField As System.Guid
        
        ''' <summary>
        ''' A single nested tax rate; Nothing when none was sent.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MELVAVELDeploymentHistoryTaxRateField As MELVAVELDeploymentHistoryTaxRate
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SiteIdField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SiteNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SiteNumberField As String
        
        ''' <summary>
        ''' Lets unknown members from the service pass through unchanged on a read followed by a
        ''' write.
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
        ''' Guid value comparison; the default value counts as a real id here, since a Guid cannot
        ''' be Nothing.
        ''' </summary>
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
        
        ''' <summary>
        ''' Repeats DeploymentTaxRateId from the nested tax rate. Changing one does not change the
        ''' other.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DeploymentTaxRateId() As System.Guid
            Get
                Return Me.DeploymentTaxRateIdField
            End Get
            Set
                If (Me.DeploymentTaxRateIdField.Equals(value) <> true) Then
                    Me.DeploymentTaxRateIdField = value
                    Me.RaisePropertyChanged("DeploymentTaxRateId")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Returns the nested record itself. Setting its Rate raises Rate on that record, not on
        ''' this wrapper.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property MELVAVELDeploymentHistoryTaxRate() As MELVAVELDeploymentHistoryTaxRate
            Get
                Return Me.MELVAVELDeploymentHistoryTaxRateField
            End Get
            Set
                ' A reference comparison: even an identical copy of the tax rate object counts as
                ' a change and raises the event.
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
        
        ''' <summary>
        ''' Unlike SiteId, a site name can be Nothing.
        ''' </summary>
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
        
        ''' <summary>
        ''' Text, so the number is kept exactly as written.
        ''' </summary>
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
        
        ''' <summary>
        ''' Handlers run in the order they were added, on the thread that ran the setter.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Called only from the setters above, after the field has changed.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim handler As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (handler) Is Nothing) Then
                handler(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
End Namespace

Namespace DeploymentService
    
    ''' <summary>
    ''' Holds one item's number and ten optional prices, Price1 to Price10, each Nullable(Of
    ''' Decimal), so an unset price differs from a price of zero. The DataContract and Serializable
    ''' attributes are listed in a different order than on the site wrappers, which makes no
    ''' difference.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="MELVAVELDeploymentHistoryItemUpdate", [Namespace]:="http://schemas.datacontract.org/2004/07/NCM.Deployment.DataContracts"),  _
     System.SerializableAttribute()>  _
    Public Class MELVAVELDeploymentHistoryItemUpdate
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Unknown elements of an item update are stored here and written back when this record is
        ''' serialized again.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Links back to DeploymentItemUpdateId on the site wrapper; the two are stored separately.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeploymentItemUpdateIdField As System.Guid
        
        ''' <summary>
        ''' The item's Guid, separate from the optional ItemNumber.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ItemIdField As System.Guid
        
        ''' <summary>
        ''' Nullable so that a missing number differs from zero; HasValue tells the two apart.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ItemNumberField As System.Nullable(Of Integer)
        
        ''' <summary>
        ''' Decimal holds an exact base-10 value, so a price such as 2.50 is not rounded to a binary
        ''' fraction.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Price1Field As System.Nullable(Of Decimal)
        
        ''' <summary>
        ''' Declaration order does not set wire order. With no Order given, DataContractSerializer
        ''' writes members alphabetically, so Price10 goes out between Price1 and Price2 in any
        ''' case.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Price10Field As System.Nullable(Of Decimal)
        
        ''' <summary>
        ''' Price2 to Price9 are stored the same way as Price1, each in its own field.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Price2Field As System.Nullable(Of Decimal)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Price3Field As System.Nullable(Of Decimal)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Price4Field As System.Nullable(Of Decimal)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Price5Field As System.Nullable(Of Decimal)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Price6Field As System.Nullable(Of Decimal)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Price7Field As System.Nullable(Of Decimal)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Price8Field As System.Nullable(Of Decimal)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Price9Field As System.Nullable(Of Decimal)
        
        ''' <summary>
        ''' Declared before the properties here; placement has no effect on behaviour.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Guid-valued and compared by value, so it raises only on a real change.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DeploymentItemUpdateId() As System.Guid
            Get
                Return Me.DeploymentItemUpdateIdField
            End Get
            Set
                If (Me.DeploymentItemUpdateIdField.Equals(value) <> true) Then
                    Me.DeploymentItemUpdateIdField = value
                    Me.RaisePropertyChanged("DeploymentItemUpdateId")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Identifies the item by Guid; ItemNumber is a separate optional value.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ItemId() As System.Guid
            Get
                Return Me.ItemIdField
            End Get
            Set
                If (Me.ItemIdField.Equals(value) <> true) Then
                    Me.ItemIdField = value
                    Me.RaisePropertyChanged("ItemId")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Returns Nothing when no item number was set or received.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ItemNumber() As System.Nullable(Of Integer)
            Get
                Return Me.ItemNumberField
            End Get
            Set
                ' Nullable(Of Integer).Equals returns True when both sides are empty or both hold
                ' the same number. Nothing over Nothing is therefore silent, while 0 over Nothing
                ' counts as a change and raises ItemNumber.
                If (Me.ItemNumberField.Equals(value) <> true) Then
                    Me.ItemNumberField = value
                    Me.RaisePropertyChanged("ItemNumber")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Returns the stored Nullable value; check HasValue before reading Value to avoid an
        ''' InvalidOperationException.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Price1() As System.Nullable(Of Decimal)
            Get
                Return Me.Price1Field
            End Get
            Set
                ' Decimal equality ignores scale. With 2.5 stored, assigning 2.50 compares equal,
                ' so the field keeps 2.5 and nothing is raised. The trailing zero is then missing
                ' on the next write.
                If (Me.Price1Field.Equals(value) <> true) Then
                    Me.Price1Field = value
                    ' Raised only after the field holds the new price, so listeners can read
                    ' Price1 directly.
                    Me.RaisePropertyChanged("Price1")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Price10 is the highest of the ten prices; it is handled exactly like Price1.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Price10() As System.Nullable(Of Decimal)
            Get
                Return Me.Price10Field
            End Get
            Set
                ' The name raised is "Price10". Since "Price1" is a prefix of it, listeners must
                ' compare names exactly rather than by prefix.
                If (Me.Price10Field.Equals(value) <> true) Then
                    Me.Price10Field = value
                    Me.RaisePropertyChanged("Price10")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Price2 through Price9 follow the Price1 pattern: a value comparison, then store, then
        ''' notify under the property's own name.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Price2() As System.Nullable(Of Decimal)
            Get
                Return Me.Price2Field
            End Get
            Set
                If (Me.Price2Field.Equals(value) <> true) Then
                    Me.Price2Field = value
                    Me.RaisePropertyChanged("Price2")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Same scale-insensitive comparison as Price1: 3 and 3.00 count as equal.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Price3() As System.Nullable(Of Decimal)
            Get
                Return Me.Price3Field
            End Get
            Set
                If (Me.Price3Field.Equals(value) <> true) Then
                    Me.Price3Field = value
                    Me.RaisePropertyChanged("Price3")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Price4() As System.Nullable(Of Decimal)
            Get
                Return Me.Price4Field
            End Get
            Set
                If (Me.Price4Field.Equals(value) <> true) Then
                    Me.Price4Field = value
                    Me.RaisePropertyChanged("Price4")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Price5() As System.Nullable(Of Decimal)
            Get
                Return Me.Price5Field
            End Get
            Set
                If (Me.Price5Field.Equals(value) <> true) Then
                    Me.Price5Field = value
                    Me.RaisePropertyChanged("Price5")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Price6() As System.Nullable(Of Decimal)
            Get
                Return Me.Price6Field
            End Get
            Set
                If (Me.Price6Field.Equals(value) <> true) Then
                    Me.Price6Field = value
                    Me.RaisePropertyChanged("Price6")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Price7() As System.Nullable(Of Decimal)
            Get
                Return Me.Price7Field
            End Get
            Set
                If (Me.Price7Field.Equals(value) <> true) Then
                    Me.Price7Field = value
                    Me.RaisePropertyChanged("Price7")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Price8() As System.Nullable(Of Decimal)
            Get
                Return Me.Price8Field
            End Get
            Set
                If (Me.Price8Field.Equals(value) <> true) Then
                    Me.Price8Field = value
                    Me.RaisePropertyChanged("Price8")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Setting Nothing over a price clears it and raises Price9; the wire then carries nil for
        ''' that price.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Price9() As System.Nullable(Of Decimal)
            Get
                Return Me.Price9Field
            End Get
            Set
                If (Me.Price9Field.Equals(value) <> true) Then
                    Me.Price9Field = value
                    Me.RaisePropertyChanged("Price9")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Sits after the data members in this class. Its position has no effect, since the
        ''' serializer finds it through IExtensibleDataObject.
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
        ''' Uses the same copy-before-test pattern as the other records, with a local named like the
        ''' event.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' The local copies the hidden PropertyChangedEvent field, so the test below and the
            ' call see the same delegate.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                ' Builds the event arguments only when a handler exists.
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Describes one menu item with many optional settings: fifteen discount flags and four tax
    ''' flags as text, ten optional prices, a start and end date, categories and several counters.
    ''' Nullable numbers and dates let an unset value differ from zero or Date.MinValue, and text
    ''' fields use Nothing for unset.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="MELVAVELDeploymentHistoryMenuItem", [Namespace]:="http://schemas.datacontract.org/2004/07/NCM.Deployment.DataContracts"),  _
     System.SerializableAttribute()>  _
    Public Class MELVAVELDeploymentHistoryMenuItem
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The store for unknown elements of this menu item; it is not shared with the wrapper that
        ''' holds the item.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Optional, so an item with no alternate number sends nil instead of zero.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AlternateItemNumberField As System.Nullable(Of Integer)
        
        ''' <summary>
        ''' Barcode is text, so leading zeros are kept exactly as sent.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BarcodeField As String
        
        ''' <summary>
        ''' Optional cost; Nothing means none was given.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CostField As System.Nullable(Of Decimal)
        
        ''' <summary>
        ''' CostFromRecipe is a String, not a Boolean. Whatever marker text the service sends is
        ''' stored as it is and compared by instance in the setter.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CostFromRecipeField As String
        
        ''' <summary>
        ''' Covers is a Decimal, not an Integer, so fractional values are allowed.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CoversField As System.Nullable(Of Decimal)
        
        ''' <summary>
        ''' Repeats the wrapper's DeploymentMenuItemId, held separately here.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeploymentMenuItemIdField As System.Guid
        
        ''' <summary>
        ''' Item description text; ExtendedDescription is a separate field.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DescriptionField As String
        
        ''' <summary>
        ''' The flags are free text. These classes attach no meaning and do no validation, so any
        ''' string, including Nothing, is stored and sent.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DiscountFlag1Field As String
        
        ''' <summary>
        ''' As with prices, wire order is alphabetical, so DiscountFlag10 to DiscountFlag15 come
        ''' before DiscountFlag2.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DiscountFlag10Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DiscountFlag11Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DiscountFlag12Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DiscountFlag13Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DiscountFlag14Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DiscountFlag15Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DiscountFlag2Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DiscountFlag3Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DiscountFlag4Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DiscountFlag5Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DiscountFlag6Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DiscountFlag7Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DiscountFlag8Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DiscountFlag9Field As String
        
        ''' <summary>
        ''' Nullable, so an open-ended range can be sent as nil instead of a placeholder date.
        ''' Compare MELVAVELDeploymentHistoryCell, whose dates are not nullable.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private EndDateField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' A second description field, independent of Description.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ExtendedDescriptionField As String
        
        ''' <summary>
        ''' The item's Guid; it cannot be Nothing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ItemIdField As System.Guid
        
        ''' <summary>
        ''' Nullable item number, separate from ItemId and AlternateItemNumber.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ItemNumberField As System.Nullable(Of Integer)
        
        ''' <summary>
        ''' Here MajorCategory is an Integer; in MELVAVELDeploymentHistoryCouponGroup it is a
        ''' String, so values do not move between the two without conversion.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MajorCategoryField As System.Nullable(Of Integer)
        
        ''' <summary>
        ''' An optional integer reference; these classes do not resolve it to another item.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MasterItemField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MinorCategoryField As System.Nullable(Of Integer)
        
        ''' <summary>
        ''' Optional integer; no range check stops negative values.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PointsField As System.Nullable(Of Integer)
        
        ''' <summary>
        ''' A plain integer with no unit conversion here; nil means not set.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PrepMinsField As System.Nullable(Of Integer)
        
        ''' <summary>
        ''' Same Nullable(Of Decimal) storage as the prices in MELVAVELDeploymentHistoryItemUpdate.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Price1Field As System.Nullable(Of Decimal)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Price10Field As System.Nullable(Of Decimal)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Price2Field As System.Nullable(Of Decimal)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Price3Field As System.Nullable(Of Decimal)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Price4Field As System.Nullable(Of Decimal)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Price5Field As System.Nullable(Of Decimal)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Price6Field As System.Nullable(Of Decimal)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Price7Field As System.Nullable(Of Decimal)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Price8Field As System.Nullable(Of Decimal)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Price9Field As System.Nullable(Of Decimal)
        
        ''' <summary>
        ''' Optional ordering number; nothing here sorts items by it.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ReportSeqField As System.Nullable(Of Integer)
        
        ''' <summary>
        ''' Nullable date; nothing checks it against EndDate.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StartDateField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Tax flags, like the discount flags, are free text compared by instance.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TaxFlag1Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TaxFlag2Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TaxFlag3Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TaxFlag4Field As String
        
        ''' <summary>
        ''' Declared before the properties in this class; the order has no effect.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Returns Nothing when no alternate number was sent.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property AlternateItemNumber() As System.Nullable(Of Integer)
            Get
                Return Me.AlternateItemNumberField
            End Get
            Set
                ' With 5 stored, assigning 5 again is silent, while assigning Nothing raises
                ' AlternateItemNumber and clears the value.
                If (Me.AlternateItemNumberField.Equals(value) <> true) Then
                    Me.AlternateItemNumberField = value
                    Me.RaisePropertyChanged("AlternateItemNumber")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Barcodes are stored exactly as received.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Barcode() As String
            Get
                Return Me.BarcodeField
            End Get
            Set
                ' A barcode read from a database and the same text typed by a user are different
                ' instances, so the event fires even though the text matches.
                If (Object.ReferenceEquals(Me.BarcodeField, value) <> true) Then
                    Me.BarcodeField = value
                    Me.RaisePropertyChanged("Barcode")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Optional cost, compared by value in the setter.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Cost() As System.Nullable(Of Decimal)
            Get
                Return Me.CostField
            End Get
            Set
                ' Nullable(Of Decimal).Equals compares values when both are set. Changing Cost
                ' from 3 to 3.00 raises nothing and keeps 3, while moving from 3 to Nothing raises
                ' Cost.
                If (Me.CostField.Equals(value) <> true) Then
                    Me.CostField = value
                    Me.RaisePropertyChanged("Cost")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Any text is accepted; the class does not interpret it.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CostFromRecipe() As String
            Get
                Return Me.CostFromRecipeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CostFromRecipeField, value) <> true) Then
                    Me.CostFromRecipeField = value
                    Me.RaisePropertyChanged("CostFromRecipe")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Fractional covers such as 0.5 are stored exactly.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Covers() As System.Nullable(Of Decimal)
            Get
                Return Me.CoversField
            End Get
            Set
                ' As with Cost, 1 and 1.0 compare equal and raise nothing.
                If (Me.CoversField.Equals(value) <> true) Then
                    Me.CoversField = value
                    Me.RaisePropertyChanged("Covers")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Changing this link does not update the wrapper's DeploymentMenuItemId.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DeploymentMenuItemId() As System.Guid
            Get
                Return Me.DeploymentMenuItemIdField
            End Get
            Set
                If (Me.DeploymentMenuItemIdField.Equals(value) <> true) Then
                    Me.DeploymentMenuItemIdField = value
                    Me.RaisePropertyChanged("DeploymentMenuItemId")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Description text as received; Nothing if absent.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Description() As String
            Get
                Return Me.DescriptionField
            End Get
            Set
                If (Object.ReferenceEquals(Me.DescriptionField, value) <> true) Then
                    Me.DescriptionField = value
                    Me.RaisePropertyChanged("Description")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' All fifteen DiscountFlag properties share this shape: text, instance comparison, and an
        ''' event named after the property.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DiscountFlag1() As String
            Get
                Return Me.DiscountFlag1Field
            End Get
            Set
                ' A flag set to a new string with unchanged text still raises DiscountFlag1.
                If (Object.ReferenceEquals(Me.DiscountFlag1Field, value) <> true) Then
                    Me.DiscountFlag1Field = value
                    Me.RaisePropertyChanged("DiscountFlag1")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' DiscountFlag10 is a separate member from DiscountFlag1, despite the shared prefix in the
        ''' raised name.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DiscountFlag10() As String
            Get
                Return Me.DiscountFlag10Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.DiscountFlag10Field, value) <> true) Then
                    Me.DiscountFlag10Field = value
                    Me.RaisePropertyChanged("DiscountFlag10")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DiscountFlag11() As String
            Get
                Return Me.DiscountFlag11Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.DiscountFlag11Field, value) <> true) Then
                    Me.DiscountFlag11Field = value
                    Me.RaisePropertyChanged("DiscountFlag11")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DiscountFlag12() As String
            Get
                Return Me.DiscountFlag12Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.DiscountFlag12Field, value) <> true) Then
                    Me.DiscountFlag12Field = value
                    Me.RaisePropertyChanged("DiscountFlag12")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DiscountFlag13() As String
            Get
                Return Me.DiscountFlag13Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.DiscountFlag13Field, value) <> true) Then
                    Me.DiscountFlag13Field = value
                    Me.RaisePropertyChanged("DiscountFlag13")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DiscountFlag14() As String
            Get
                Return Me.DiscountFlag14Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.DiscountFlag14Field, value) <> true) Then
                    Me.DiscountFlag14Field = value
                    Me.RaisePropertyChanged("DiscountFlag14")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DiscountFlag15() As String
            Get
                Return Me.DiscountFlag15Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.DiscountFlag15Field, value) <> true) Then
                    Me.DiscountFlag15Field = value
                    Me.RaisePropertyChanged("DiscountFlag15")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' DiscountFlag2 to DiscountFlag9 behave exactly like DiscountFlag1.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DiscountFlag2() As String
            Get
                Return Me.DiscountFlag2Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.DiscountFlag2Field, value) <> true) Then
                    Me.DiscountFlag2Field = value
                    Me.RaisePropertyChanged("DiscountFlag2")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DiscountFlag3() As String
            Get
                Return Me.DiscountFlag3Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.DiscountFlag3Field, value) <> true) Then
                    Me.DiscountFlag3Field = value
                    Me.RaisePropertyChanged("DiscountFlag3")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DiscountFlag4() As String
            Get
                Return Me.DiscountFlag4Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.DiscountFlag4Field, value) <> true) Then
                    Me.DiscountFlag4Field = value
                    Me.RaisePropertyChanged("DiscountFlag4")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DiscountFlag5() As String
            Get
                Return Me.DiscountFlag5Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.DiscountFlag5Field, value) <> true) Then
                    Me.DiscountFlag5Field = value
                    Me.RaisePropertyChanged("DiscountFlag5")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DiscountFlag6() As String
            Get
                Return Me.DiscountFlag6Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.DiscountFlag6Field, value) <> true) Then
                    Me.DiscountFlag6Field = value
                    Me.RaisePropertyChanged("DiscountFlag6")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DiscountFlag7() As String
            Get
                Return Me.DiscountFlag7Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.DiscountFlag7Field, value) <> true) Then
                    Me.DiscountFlag7Field = value
                    Me.RaisePropertyChanged("DiscountFlag7")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DiscountFlag8() As String
            Get
                Return Me.DiscountFlag8Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.DiscountFlag8Field, value) <> true) Then
                    Me.DiscountFlag8Field = value
                    Me.RaisePropertyChanged("DiscountFlag8")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DiscountFlag9() As String
            Get
                Return Me.DiscountFlag9Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.DiscountFlag9Field, value) <> true) Then
                    Me.DiscountFlag9Field = value
                    Me.RaisePropertyChanged("DiscountFlag9")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Nothing means the item has no end date set.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property EndDate() As System.Nullable(Of Date)
            Get
                Return Me.EndDateField
            End Get
            Set
                ' Date equality compares ticks only and ignores Kind. Replacing a Local value with
                ' a Utc value of the same ticks raises nothing, and the stored Kind stays Local.
                If (Me.EndDateField.Equals(value) <> true) Then
                    Me.EndDateField = value
                    Me.RaisePropertyChanged("EndDate")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Separate from Description; either may be Nothing independently.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ExtendedDescription() As String
            Get
                Return Me.ExtendedDescriptionField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ExtendedDescriptionField, value) <> true) Then
                    Me.ExtendedDescriptionField = value
                    Me.RaisePropertyChanged("ExtendedDescription")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Compared by value; re-assigning the same Guid is silent.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ItemId() As System.Guid
            Get
                Return Me.ItemIdField
            End Get
            Set
                If (Me.ItemIdField.Equals(value) <> true) Then
                    Me.ItemIdField = value
                    Me.RaisePropertyChanged("ItemId")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' ItemNumber and AlternateItemNumber are separate values, and setting one never changes
        ''' the other.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ItemNumber() As System.Nullable(Of Integer)
            Get
                Return Me.ItemNumberField
            End Get
            Set
                If (Me.ItemNumberField.Equals(value) <> true) Then
                    Me.ItemNumberField = value
                    Me.RaisePropertyChanged("ItemNumber")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Stored as an optional integer with no range check.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property MajorCategory() As System.Nullable(Of Integer)
            Get
                Return Me.MajorCategoryField
            End Get
            Set
                If (Me.MajorCategoryField.Equals(value) <> true) Then
                    Me.MajorCategoryField = value
                    Me.RaisePropertyChanged("MajorCategory")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Optional integer; the class does not look up the referenced item.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property MasterItem() As System.Nullable(Of Integer)
            Get
                Return Me.MasterItemField
            End Get
            Set
                If (Me.MasterItemField.Equals(value) <> true) Then
                    Me.MasterItemField = value
                    Me.RaisePropertyChanged("MasterItem")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Optional integer, independent of MajorCategory; no parent-child check is made.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property MinorCategory() As System.Nullable(Of Integer)
            Get
                Return Me.MinorCategoryField
            End Get
            Set
                If (Me.MinorCategoryField.Equals(value) <> true) Then
                    Me.MinorCategoryField = value
                    Me.RaisePropertyChanged("MinorCategory")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Optional integer; a negative value is stored as given.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Points() As System.Nullable(Of Integer)
            Get
                Return Me.PointsField
            End Get
            Set
                If (Me.PointsField.Equals(value) <> true) Then
                    Me.PointsField = value
                    Me.RaisePropertyChanged("Points")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Nil means not set; it is not treated as zero minutes.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property PrepMins() As System.Nullable(Of Integer)
            Get
                Return Me.PrepMinsField
            End Get
            Set
                If (Me.PrepMinsField.Equals(value) <> true) Then
                    Me.PrepMinsField = value
                    Me.RaisePropertyChanged("PrepMins")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Follows the same rules as Price1 in MELVAVELDeploymentHistoryItemUpdate, but the two
        ''' records do not share values.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Price1() As System.Nullable(Of Decimal)
            Get
                Return Me.Price1Field
            End Get
            Set
                ' Setting 10.00 over 10 raises nothing, because Decimal comparison ignores
                ' trailing zeros.
                If (Me.Price1Field.Equals(value) <> true) Then
                    Me.Price1Field = value
                    Me.RaisePropertyChanged("Price1")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Same handling as Price1; only the name differs.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Price10() As System.Nullable(Of Decimal)
            Get
                Return Me.Price10Field
            End Get
            Set
                If (Me.Price10Field.Equals(value) <> true) Then
                    Me.Price10Field = value
                    Me.RaisePropertyChanged("Price10")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Price2() As System.Nullable(Of Decimal)
            Get
                Return Me.Price2Field
            End Get
            Set
                If (Me.Price2Field.Equals(value) <> true) Then
                    Me.Price2Field = value
                    Me.RaisePropertyChanged("Price2")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Price3() As System.Nullable(Of Decimal)
            Get
                Return Me.Price3Field
            End Get
            Set
                If (Me.Price3Field.Equals(value) <> true) Then
                    Me.Price3Field = value
                    Me.RaisePropertyChanged("Price3")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Price4() As System.Nullable(Of Decimal)
            Get
                Return Me.Price4Field
            End Get
            Set
                If (Me.Price4Field.Equals(value) <> true) Then
                    Me.Price4Field = value
                    Me.RaisePropertyChanged("Price4")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Price5() As System.Nullable(Of Decimal)
            Get
                Return Me.Price5Field
            End Get
            Set
                If (Me.Price5Field.Equals(value) <> true) Then
                    Me.Price5Field = value
                    Me.RaisePropertyChanged("Price5")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Price6() As System.Nullable(Of Decimal)
            Get
                Return Me.Price6Field
            End Get
            Set
                If (Me.Price6Field.Equals(value) <> true) Then
                    Me.Price6Field = value
                    Me.RaisePropertyChanged("Price6")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Price7() As System.Nullable(Of Decimal)
            Get
                Return Me.Price7Field
            End Get
            Set
                If (Me.Price7Field.Equals(value) <> true) Then
                    Me.Price7Field = value
                    Me.RaisePropertyChanged("Price7")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Price8() As System.Nullable(Of Decimal)
            Get
                Return Me.Price8Field
            End Get
            Set
                If (Me.Price8Field.Equals(value) <> true) Then
                    Me.Price8Field = value
                    Me.RaisePropertyChanged("Price8")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Price9() As System.Nullable(Of Decimal)
            Get
                Return Me.Price9Field
            End Get
            Set
                If (Me.Price9Field.Equals(value) <> true) Then
                    Me.Price9Field = value
                    Me.RaisePropertyChanged("Price9")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Optional sequence number; no uniqueness check among items.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ReportSeq() As System.Nullable(Of Integer)
            Get
                Return Me.ReportSeqField
            End Get
            Set
                If (Me.ReportSeqField.Equals(value) <> true) Then
                    Me.ReportSeqField = value
                    Me.RaisePropertyChanged("ReportSeq")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Nothing prevents StartDate from being later than EndDate; each is stored on its own.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property StartDate() As System.Nullable(Of Date)
            Get
                Return Me.StartDateField
            End Get
            Set
                ' Compared by ticks only, so a change of Kind alone raises nothing.
                If (Me.StartDateField.Equals(value) <> true) Then
                    Me.StartDateField = value
                    Me.RaisePropertyChanged("StartDate")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' TaxFlag1 to TaxFlag4 share this shape and are independent of the discount flags.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property TaxFlag1() As String
            Get
                Return Me.TaxFlag1Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.TaxFlag1Field, value) <> true) Then
                    Me.TaxFlag1Field = value
                    Me.RaisePropertyChanged("TaxFlag1")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property TaxFlag2() As String
            Get
                Return Me.TaxFlag2Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.TaxFlag2Field, value) <> true) Then
                    Me.TaxFlag2Field = value
                    Me.RaisePropertyChanged("TaxFlag2")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property TaxFlag3() As String
            Get
                Return Me.TaxFlag3Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.TaxFlag3Field, value) <> true) Then
                    Me.TaxFlag3Field = value
                    Me.RaisePropertyChanged("TaxFlag3")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property TaxFlag4() As String
            Get
                Return Me.TaxFlag4Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.TaxFlag4Field, value) <> true) Then
                    Me.TaxFlag4Field = value
                    Me.RaisePropertyChanged("TaxFlag4")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Carries unknown elements of this menu item between a read and a write.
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
        ''' Copies the delegate before testing it, as in MELVAVELDeploymentHistoryItemUpdate.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
End Namespace

Namespace DeploymentService
    
    ''' <summary>
    ''' Carries one menu's settings: numeric options as Nullable(Of Integer) and switch-like options
    ''' as text. This class and the three that follow raise their event with RaiseEvent instead of
    ''' copying the delegate, and test for changes with = false instead of &lt;&gt; true; the two
    ''' forms behave the same.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="MELVAVELDeploymentHistoryMenu", [Namespace]:="http://schemas.datacontract.org/2004/07/NCM.Deployment.DataContracts"),  _
     System.SerializableAttribute()>  _
    Public Class MELVAVELDeploymentHistoryMenu
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds unknown menu elements for round trips through DataContractSerializer.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Optional number of another menu; not resolved here.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AlternateMenuField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AutoReprintCopiesField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CheckPrinterField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ContinuationMenuField As System.Nullable(Of Integer)
        
        ''' <summary>
        ''' Kept as one string; any list format inside it is not parsed here.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CostCenterTaxCodesField As String
        
        ''' <summary>
        ''' Optional integer option, stored as given.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DefaultHHTSendOptionField As System.Nullable(Of Integer)
        
        ''' <summary>
        ''' A separate copy of the wrapper's DeploymentMenuId.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeploymentMenuIdField As System.Guid
        
        ''' <summary>
        ''' Text option; compared by instance like the other strings.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FastFoodOrderTypeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FastOrderCostCenterField As System.Nullable(Of Integer)
        
        ''' <summary>
        ''' Stored as text, not as a reference to another menu object.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private HandHeldMenuField As String
        
        ''' <summary>
        ''' Plain text; the class does not resolve it to a screen.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private JumpToScreen1Field As String
        
        ''' <summary>
        ''' Distinct from DeploymentMenuId; both are Guids and are set independently.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MenuIdField As System.Guid
        
        ''' <summary>
        ''' Optional menu number; nil when absent.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MenuNumberField As System.Nullable(Of Integer)
        
        ''' <summary>
        ''' Title text, Nothing if absent.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MenuTitleField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MiscTableCostCenterField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MiscTablePrepHeldField As String
        
        ''' <summary>
        ''' The No-prefixed options are strings, not Booleans, so they have no default of False. An
        ''' unset option is Nothing, and whatever text the service uses for yes or no is stored as
        ''' it is.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NoAutoComboDetectField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NoClubLookupField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NoComparePartyField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NoConditionalRoutingField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NoForcedSeatSelectionField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NoModifyFunctionField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NoPointsOnCheckField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NoTentField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NoTipLineField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NoTipPoolContributionsField As String
        
        ''' <summary>
        ''' Nil means no value was given, not zero copies.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NumberOfCheckCopiesField As System.Nullable(Of Integer)
        
        ''' <summary>
        ''' OrderScreen and OrderScreens are two separate strings whose names differ by one letter.
        ''' Each raises its own name, so listeners must tell them apart exactly.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private OrderScreenField As String
        
        ''' <summary>
        ''' A single string; it is not the same as the list of screen objects in
        ''' MELVAVELDeploymentHistorySiteOrderScreens.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private OrderScreensField As String
        
        ''' <summary>
        ''' Text option, stored without interpretation.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PriceForShiftsField As String
        
        ''' <summary>
        ''' Optional integer, independent of the other cost-center fields.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private RegularTableCostCenterField As System.Nullable(Of Integer)
        
        ''' <summary>
        ''' A text switch that sits next to RegularTableCostCenter but is not linked to it by any
        ''' code here.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SetRegularTableCostCenterFromMenuField As String
        
        ''' <summary>
        ''' Optional station number, stored as given.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StationNumberField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SuperFastOrderField As String
        
        ''' <summary>
        ''' A single optional integer; CostCenterTaxCodes and TaxesThatApply are separate text
        ''' fields.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TaxCodeField As System.Nullable(Of Integer)
        
        ''' <summary>
        ''' Text; not parsed into individual taxes.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TaxesThatApplyField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UseAltTipLabelField As String
        
        ''' <summary>
        ''' Integer options with no range check; VDUBannerForeground is stored the same way.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private VDUBannerBackgroundField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private VDUBannerForegroundField As System.Nullable(Of Integer)
        
        ''' <summary>
        ''' BrowsableAttribute(false) hides this member from property grids and designer binding
        ''' lists. It has no effect on serialization.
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
        
        ''' <summary>
        ''' Returns Nothing when no alternate menu was set.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property AlternateMenu() As System.Nullable(Of Integer)
            Get
                Return Me.AlternateMenuField
            End Get
            Set
                ' A value is assigned and announced only when Nullable(Of Integer).Equals reports
                ' a difference; a change between Nothing and a number counts.
                If (Me.AlternateMenuField.Equals(value) = false) Then
                    Me.AlternateMenuField = value
                    Me.RaisePropertyChanged("AlternateMenu")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property AutoReprintCopies() As System.Nullable(Of Integer)
            Get
                Return Me.AutoReprintCopiesField
            End Get
            Set
                If (Me.AutoReprintCopiesField.Equals(value) = false) Then
                    Me.AutoReprintCopiesField = value
                    Me.RaisePropertyChanged("AutoReprintCopies")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CheckPrinter() As System.Nullable(Of Integer)
            Get
                Return Me.CheckPrinterField
            End Get
            Set
                If (Me.CheckPrinterField.Equals(value) = false) Then
                    Me.CheckPrinterField = value
                    Me.RaisePropertyChanged("CheckPrinter")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ContinuationMenu() As System.Nullable(Of Integer)
            Get
                Return Me.ContinuationMenuField
            End Get
            Set
                If (Me.ContinuationMenuField.Equals(value) = false) Then
                    Me.ContinuationMenuField = value
                    Me.RaisePropertyChanged("ContinuationMenu")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Text, compared by instance.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CostCenterTaxCodes() As String
            Get
                Return Me.CostCenterTaxCodesField
            End Get
            Set
                ' A string with the same text but a new instance still raises CostCenterTaxCodes.
                If (Object.ReferenceEquals(Me.CostCenterTaxCodesField, value) = false) Then
                    Me.CostCenterTaxCodesField = value
                    Me.RaisePropertyChanged("CostCenterTaxCodes")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DefaultHHTSendOption() As System.Nullable(Of Integer)
            Get
                Return Me.DefaultHHTSendOptionField
            End Get
            Set
                If (Me.DefaultHHTSendOptionField.Equals(value) = false) Then
                    Me.DefaultHHTSendOptionField = value
                    Me.RaisePropertyChanged("DefaultHHTSendOption")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Changing this does not touch the wrapper's copy of DeploymentMenuId.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DeploymentMenuId() As System.Guid
            Get
                Return Me.DeploymentMenuIdField
            End Get
            Set
                If (Me.DeploymentMenuIdField.Equals(value) = false) Then
                    Me.DeploymentMenuIdField = value
                    Me.RaisePropertyChanged("DeploymentMenuId")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property FastFoodOrderType() As String
            Get
                Return Me.FastFoodOrderTypeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.FastFoodOrderTypeField, value) = false) Then
                    Me.FastFoodOrderTypeField = value
                    Me.RaisePropertyChanged("FastFoodOrderType")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property FastOrderCostCenter() As System.Nullable(Of Integer)
            Get
                Return Me.FastOrderCostCenterField
            End Get
            Set
                If (Me.FastOrderCostCenterField.Equals(value) = false) Then
                    Me.FastOrderCostCenterField = value
                    Me.RaisePropertyChanged("FastOrderCostCenter")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property HandHeldMenu() As String
            Get
                Return Me.HandHeldMenuField
            End Get
            Set
                If (Object.ReferenceEquals(Me.HandHeldMenuField, value) = false) Then
                    Me.HandHeldMenuField = value
                    Me.RaisePropertyChanged("HandHeldMenu")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property JumpToScreen1() As String
            Get
                Return Me.JumpToScreen1Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.JumpToScreen1Field, value) = false) Then
                    Me.JumpToScreen1Field = value
                    Me.RaisePropertyChanged("JumpToScreen1")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' A separate Guid from DeploymentMenuId, compared by value.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property MenuId() As System.Guid
            Get
                Return Me.MenuIdField
            End Get
            Set
                If (Me.MenuIdField.Equals(value) = false) Then
                    Me.MenuIdField = value
                    Me.RaisePropertyChanged("MenuId")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Optional; nil on the wire when Nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property MenuNumber() As System.Nullable(Of Integer)
            Get
                Return Me.MenuNumberField
            End Get
            Set
                ' Setting 12 over 12 is silent, while 12 over Nothing raises MenuNumber.
                If (Me.MenuNumberField.Equals(value) = false) Then
                    Me.MenuNumberField = value
                    Me.RaisePropertyChanged("MenuNumber")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property MenuTitle() As String
            Get
                Return Me.MenuTitleField
            End Get
            Set
                If (Object.ReferenceEquals(Me.MenuTitleField, value) = false) Then
                    Me.MenuTitleField = value
                    Me.RaisePropertyChanged("MenuTitle")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property MiscTableCostCenter() As System.Nullable(Of Integer)
            Get
                Return Me.MiscTableCostCenterField
            End Get
            Set
                If (Me.MiscTableCostCenterField.Equals(value) = false) Then
                    Me.MiscTableCostCenterField = value
                    Me.RaisePropertyChanged("MiscTableCostCenter")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property MiscTablePrepHeld() As String
            Get
                Return Me.MiscTablePrepHeldField
            End Get
            Set
                If (Object.ReferenceEquals(Me.MiscTablePrepHeldField, value) = false) Then
                    Me.MiscTablePrepHeldField = value
                    Me.RaisePropertyChanged("MiscTablePrepHeld")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Any text is accepted; the class does not map it to True or False.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property NoAutoComboDetect() As String
            Get
                Return Me.NoAutoComboDetectField
            End Get
            Set
                If (Object.ReferenceEquals(Me.NoAutoComboDetectField, value) = false) Then
                    Me.NoAutoComboDetectField = value
                    Me.RaisePropertyChanged("NoAutoComboDetect")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property NoClubLookup() As String
            Get
                Return Me.NoClubLookupField
            End Get
            Set
                If (Object.ReferenceEquals(Me.NoClubLookupField, value) = false) Then
                    Me.NoClubLookupField = value
                    Me.RaisePropertyChanged("NoClubLookup")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property NoCompareParty() As String
            Get
                Return Me.NoComparePartyField
            End Get
            Set
                If (Object.ReferenceEquals(Me.NoComparePartyField, value) = false) Then
                    Me.NoComparePartyField = value
                    Me.RaisePropertyChanged("NoCompareParty")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property NoConditionalRouting() As String
            Get
                Return Me.NoConditionalRoutingField
            End Get
            Set
                If (Object.ReferenceEquals(Me.NoConditionalRoutingField, value) = false) Then
                    Me.NoConditionalRoutingField = value
                    Me.RaisePropertyChanged("NoConditionalRouting")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property NoForcedSeatSelection() As String
            Get
                Return Me.NoForcedSeatSelectionField
            End Get
            Set
                If (Object.ReferenceEquals(Me.NoForcedSeatSelectionField, value) = false) Then
                    Me.NoForcedSeatSelectionField = value
                    Me.RaisePropertyChanged("NoForcedSeatSelection")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property NoModifyFunction() As String
            Get
                Return Me.NoModifyFunctionField
            End Get
            Set
                If (Object.ReferenceEquals(Me.NoModifyFunctionField, value) = false) Then
                    Me.NoModifyFunctionField = value
                    Me.RaisePropertyChanged("NoModifyFunction")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property NoPointsOnCheck() As String
            Get
                Return Me.NoPointsOnCheckField
            End Get
            Set
                If (Object.ReferenceEquals(Me.NoPointsOnCheckField, value) = false) Then
                    Me.NoPointsOnCheckField = value
                    Me.RaisePropertyChanged("NoPointsOnCheck")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property NoTent() As String
            Get
                Return Me.NoTentField
            End Get
            Set
                If (Object.ReferenceEquals(Me.NoTentField, value) = false) Then
                    Me.NoTentField = value
                    Me.RaisePropertyChanged("NoTent")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property NoTipLine() As String
            Get
                Return Me.NoTipLineField
            End Get
            Set
                If (Object.ReferenceEquals(Me.NoTipLineField, value) = false) Then
                    Me.NoTipLineField = value
                    Me.RaisePropertyChanged("NoTipLine")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property NoTipPoolContributions() As String
            Get
                Return Me.NoTipPoolContributionsField
            End Get
            Set
                If (Object.ReferenceEquals(Me.NoTipPoolContributionsField, value) = false) Then
                    Me.NoTipPoolContributionsField = value
                    Me.RaisePropertyChanged("NoTipPoolContributions")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Optional count with no lower bound check.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property NumberOfCheckCopies() As System.Nullable(Of Integer)
            Get
                Return Me.NumberOfCheckCopiesField
            End Get
            Set
                ' Nothing over Nothing raises nothing, while 0 over Nothing raises
                ' NumberOfCheckCopies.
                If (Me.NumberOfCheckCopiesField.Equals(value) = false) Then
                    Me.NumberOfCheckCopiesField = value
                    Me.RaisePropertyChanged("NumberOfCheckCopies")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Distinct from OrderScreens; see the field note above.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property OrderScreen() As String
            Get
                Return Me.OrderScreenField
            End Get
            Set
                If (Object.ReferenceEquals(Me.OrderScreenField, value) = false) Then
                    Me.OrderScreenField = value
                    Me.RaisePropertyChanged("OrderScreen")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' A plain string, stored without splitting.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property OrderScreens() As String
            Get
                Return Me.OrderScreensField
            End Get
            Set
                If (Object.ReferenceEquals(Me.OrderScreensField, value) = false) Then
                    Me.OrderScreensField = value
                    Me.RaisePropertyChanged("OrderScreens")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Text; the class does not parse shifts out of it.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property PriceForShifts() As String
            Get
                Return Me.PriceForShiftsField
            End Get
            Set
                If (Object.ReferenceEquals(Me.PriceForShiftsField, value) = false) Then
                    Me.PriceForShiftsField = value
                    Me.RaisePropertyChanged("PriceForShifts")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property RegularTableCostCenter() As System.Nullable(Of Integer)
            Get
                Return Me.RegularTableCostCenterField
            End Get
            Set
                If (Me.RegularTableCostCenterField.Equals(value) = false) Then
                    Me.RegularTableCostCenterField = value
                    Me.RaisePropertyChanged("RegularTableCostCenter")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Text switch; setting it does not change RegularTableCostCenter.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property SetRegularTableCostCenterFromMenu() As String
            Get
                Return Me.SetRegularTableCostCenterFromMenuField
            End Get
            Set
                If (Object.ReferenceEquals(Me.SetRegularTableCostCenterFromMenuField, value) = false) Then
                    Me.SetRegularTableCostCenterFromMenuField = value
                    Me.RaisePropertyChanged("SetRegularTableCostCenterFromMenu")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property StationNumber() As System.Nullable(Of Integer)
            Get
                Return Me.StationNumberField
            End Get
            Set
                If (Me.StationNumberField.Equals(value) = false) Then
                    Me.StationNumberField = value
                    Me.RaisePropertyChanged("StationNumber")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property SuperFastOrder() As String
            Get
                Return Me.SuperFastOrderField
            End Get
            Set
                If (Object.ReferenceEquals(Me.SuperFastOrderField, value) = false) Then
                    Me.SuperFastOrderField = value
                    Me.RaisePropertyChanged("SuperFastOrder")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Optional integer with no lookup against tax rates.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property TaxCode() As System.Nullable(Of Integer)
            Get
                Return Me.TaxCodeField
            End Get
            Set
                If (Me.TaxCodeField.Equals(value) = false) Then
                    Me.TaxCodeField = value
                    Me.RaisePropertyChanged("TaxCode")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Text, stored as received.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property TaxesThatApply() As String
            Get
                Return Me.TaxesThatApplyField
            End Get
            Set
                If (Object.ReferenceEquals(Me.TaxesThatApplyField, value) = false) Then
                    Me.TaxesThatApplyField = value
                    Me.RaisePropertyChanged("TaxesThatApply")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property UseAltTipLabel() As String
            Get
                Return Me.UseAltTipLabelField
            End Get
            Set
                If (Object.ReferenceEquals(Me.UseAltTipLabelField, value) = false) Then
                    Me.UseAltTipLabelField = value
                    Me.RaisePropertyChanged("UseAltTipLabel")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Stored as an integer with no range check.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property VDUBannerBackground() As System.Nullable(Of Integer)
            Get
                Return Me.VDUBannerBackgroundField
            End Get
            Set
                If (Me.VDUBannerBackgroundField.Equals(value) = false) Then
                    Me.VDUBannerBackgroundField = value
                    Me.RaisePropertyChanged("VDUBannerBackground")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property VDUBannerForeground() As System.Nullable(Of Integer)
            Get
                Return Me.VDUBannerForegroundField
            End Get
            Set
                If (Me.VDUBannerForegroundField.Equals(value) = false) Then
                    Me.VDUBannerForegroundField = value
                    Me.RaisePropertyChanged("VDUBannerForeground")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Declared at the end of this class; VB still creates the hidden PropertyChangedEvent
        ''' field for it.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' RaiseEvent tests for attached handlers itself, so unlike the site wrappers no explicit
        ''' Nothing test is written. With no handlers, this call does nothing.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Sender is Me and the argument carries the property name passed by the setter.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Describes one order screen and holds its cells as a list of
    ''' MELVAVELDeploymentHistoryOrderScreenCells, each of which wraps one
    ''' MELVAVELDeploymentHistoryCell. NumberOfColumns and ScreenNumber are plain Integer, unlike
    ''' the Nullable numbers elsewhere, so a missing element reads as 0 and cannot be told apart
    ''' from a 0 that was sent.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="MELVAVELDeploymentHistoryOrderScreen", [Namespace]:="http://schemas.datacontract.org/2004/07/NCM.Deployment.DataContracts"),  _
     System.SerializableAttribute()>  _
    Public Class MELVAVELDeploymentHistoryOrderScreen
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Unknown screen elements are kept here for writing back.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Each cell link also carries a DeploymentOrderScreenId; nothing copies this value into
        ''' them.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeploymentOrderScreenIdField As System.Guid
        
        ''' <summary>
        ''' Nothing until assigned or read; an empty element on read gives an empty list instead.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MELVAVELDeploymentHistoryOrderScreenCellsField As System.Collections.Generic.List(Of MELVAVELDeploymentHistoryOrderScreenCells)
        
        ''' <summary>
        ''' No check ties NumberOfColumns to the number of cells in the list; a screen with 3
        ''' columns and 7 cells is stored as given.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NumberOfColumnsField As Integer
        
        ''' <summary>
        ''' Text option, not a reference to another screen object.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private OptionScreenField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PrepSequenceScreenField As String
        
        ''' <summary>
        ''' The screen's Guid, separate from DeploymentOrderScreenId.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ScreenIdField As System.Guid
        
        ''' <summary>
        ''' A plain Integer here, a String in MELVAVELDeploymentHistoryCouponGroup and Nullable(Of
        ''' Integer) in MELVAVELDeploymentHistoryOptionGroup, so comparing screen numbers across
        ''' these classes needs conversion.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ScreenNumberField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ShowQuantityButtonsField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TitleField As String
        
        ''' <summary>
        ''' Hidden from designers and property grids by Browsable(false).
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
        
        ''' <summary>
        ''' Compared by value and independent of the wrapper's copy.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DeploymentOrderScreenId() As System.Guid
            Get
                Return Me.DeploymentOrderScreenIdField
            End Get
            Set
                If (Me.DeploymentOrderScreenIdField.Equals(value) = false) Then
                    Me.DeploymentOrderScreenIdField = value
                    Me.RaisePropertyChanged("DeploymentOrderScreenId")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The element name on the wire is the property name, and the serializer fills the list
        ''' with a new List(Of MELVAVELDeploymentHistoryOrderScreenCells). Any list assigned before
        ''' deserialization is replaced, not appended to.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property MELVAVELDeploymentHistoryOrderScreenCells() As System.Collections.Generic.List(Of MELVAVELDeploymentHistoryOrderScreenCells)
            Get
                Return Me.MELVAVELDeploymentHistoryOrderScreenCellsField
            End Get
            Set
                ' Because of this test, reassigning a list you just edited does not notify anyone;
                ' a different List instance is needed for the event to fire.
                If (Object.ReferenceEquals(Me.MELVAVELDeploymentHistoryOrderScreenCellsField, value) = false) Then
                    Me.MELVAVELDeploymentHistoryOrderScreenCellsField = value
                    Me.RaisePropertyChanged("MELVAVELDeploymentHistoryOrderScreenCells")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Never Nothing; defaults to 0 on a new or partly read object.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property NumberOfColumns() As Integer
            Get
                Return Me.NumberOfColumnsField
            End Get
            Set
                ' Integer.Equals compares values, so setting 4 over 4 is silent. Since the field
                ' starts at 0, a first assignment of 0 raises nothing either.
                If (Me.NumberOfColumnsField.Equals(value) = false) Then
                    Me.NumberOfColumnsField = value
                    Me.RaisePropertyChanged("NumberOfColumns")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Text compared by instance.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property OptionScreen() As String
            Get
                Return Me.OptionScreenField
            End Get
            Set
                If (Object.ReferenceEquals(Me.OptionScreenField, value) = false) Then
                    Me.OptionScreenField = value
                    Me.RaisePropertyChanged("OptionScreen")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property PrepSequenceScreen() As String
            Get
                Return Me.PrepSequenceScreenField
            End Get
            Set
                If (Object.ReferenceEquals(Me.PrepSequenceScreenField, value) = false) Then
                    Me.PrepSequenceScreenField = value
                    Me.RaisePropertyChanged("PrepSequenceScreen")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Compared by value; the default Guid counts as a value.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ScreenId() As System.Guid
            Get
                Return Me.ScreenIdField
            End Get
            Set
                If (Me.ScreenIdField.Equals(value) = false) Then
                    Me.ScreenIdField = value
                    Me.RaisePropertyChanged("ScreenId")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Like NumberOfColumns, a plain Integer that starts at 0.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ScreenNumber() As Integer
            Get
                Return Me.ScreenNumberField
            End Get
            Set
                ' Assigning 0 to a new screen raises nothing, because the field already holds 0.
                If (Me.ScreenNumberField.Equals(value) = false) Then
                    Me.ScreenNumberField = value
                    Me.RaisePropertyChanged("ScreenNumber")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Text option; no Boolean mapping here.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ShowQuantityButtons() As String
            Get
                Return Me.ShowQuantityButtonsField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ShowQuantityButtonsField, value) = false) Then
                    Me.ShowQuantityButtonsField = value
                    Me.RaisePropertyChanged("ShowQuantityButtons")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Screen title, Nothing if absent.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Title() As String
            Get
                Return Me.TitleField
            End Get
            Set
                If (Object.ReferenceEquals(Me.TitleField, value) = false) Then
                    Me.TitleField = value
                    Me.RaisePropertyChanged("Title")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Declared after the properties; handlers attach here.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Relies on RaiseEvent to skip the call when no handler is attached.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' A link record joining an order screen to one cell: it carries both ids and the cell itself.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="MELVAVELDeploymentHistoryOrderScreenCells", [Namespace]:="http://schemas.datacontract.org/2004/07/NCM.Deployment.DataContracts"),  _
     System.SerializableAttribute()>  _
    Public Class MELVAVELDeploymentHistoryOrderScreenCells
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Per-link store for unknown elements.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Should name the same cell as the nested cell's DeploymentCellId, but the two are stored
        ''' separately.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeploymentCellIdField As System.Guid
        
        ''' <summary>
        ''' Repeats the parent screen's id; nothing fills it from the parent when the link is added
        ''' to a list.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeploymentOrderScreenIdField As System.Guid
        
        ''' <summary>
        ''' One cell per link; Nothing if the element was missing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MELVAVELDeploymentHistoryCellField As MELVAVELDeploymentHistoryCell
        
        ''' <summary>
        ''' Browsable(false) keeps this out of designer views.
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
        
        ''' <summary>
        ''' Compared by value, and independent of the nested cell's own id.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DeploymentCellId() As System.Guid
            Get
                Return Me.DeploymentCellIdField
            End Get
            Set
                If (Me.DeploymentCellIdField.Equals(value) = false) Then
                    Me.DeploymentCellIdField = value
                    Me.RaisePropertyChanged("DeploymentCellId")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Independent of the screen's DeploymentOrderScreenId.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DeploymentOrderScreenId() As System.Guid
            Get
                Return Me.DeploymentOrderScreenIdField
            End Get
            Set
                If (Me.DeploymentOrderScreenIdField.Equals(value) = false) Then
                    Me.DeploymentOrderScreenIdField = value
                    Me.RaisePropertyChanged("DeploymentOrderScreenId")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Returns the nested cell itself, not a copy.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property MELVAVELDeploymentHistoryCell() As MELVAVELDeploymentHistoryCell
            Get
                Return Me.MELVAVELDeploymentHistoryCellField
            End Get
            Set
                ' Only a different cell object raises the event; edits inside the cell raise
                ' events on the cell instead.
                If (Object.ReferenceEquals(Me.MELVAVELDeploymentHistoryCellField, value) = false) Then
                    Me.MELVAVELDeploymentHistoryCellField = value
                    Me.RaisePropertyChanged("MELVAVELDeploymentHistoryCell")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Handlers see only changes to this link's three members.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Uses RaiseEvent, so no explicit Nothing test is needed.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace

Namespace DeploymentService
    
    ''' <summary>
    ''' Holds the settings of one screen cell: many option strings, Nullable numbers, two
    ''' non-nullable dates, and two lists linking the cell to coupon groups and option groups. Each
    ''' list item is a link record that wraps one group object.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="MELVAVELDeploymentHistoryCell", [Namespace]:="http://schemas.datacontract.org/2004/07/NCM.Deployment.DataContracts"),  _
     System.SerializableAttribute()>  _
    Public Class MELVAVELDeploymentHistoryCell
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Keeps unknown cell elements for writing back.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Optional integer stored as given; the class does not load or check anything it refers
        ''' to.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BitMapNumberField As System.Nullable(Of Integer)
        
        ''' <summary>
        ''' A Guid, independent of DeploymentCellId.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ButtonIdField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CannotCopyToField As String
        
        ''' <summary>
        ''' Option text, stored without interpretation.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Cell4IsAnOptionSetField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Cell5Cell4CanBeSetField As String
        
        ''' <summary>
        ''' Integer with no range check; nil when unset.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CellColorField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CellNameField As String
        
        ''' <summary>
        ''' Optional number, separate from the Guid DeploymentCellId.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CellNumberField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CellSizeField As System.Nullable(Of Integer)
        
        ''' <summary>
        ''' Optional integer; the class gives no meaning to its values.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CellTypeField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CheckFileOnlyField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CompDiscountField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CouponField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CouponHighestFreeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CoversFromAmountField As String
        
        ''' <summary>
        ''' Optional integer with no lower bound.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CustomersField As System.Nullable(Of Integer)
        
        ''' <summary>
        ''' The cell's Guid, repeated in each coupon and option group link as a separate copy.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeploymentCellIdField As System.Guid
        
        ''' <summary>
        ''' List of coupon group links; Nothing until assigned or read.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MELVAVELDeploymentHistoryCellCouponGroupsField As System.Collections.Generic.List(Of MELVAVELDeploymentHistoryCellCouponGroups)
        
        ''' <summary>
        ''' List of option group links, handled like the coupon group list.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MELVAVELDeploymentHistoryCellOptionGroupsField As System.Collections.Generic.List(Of MELVAVELDeploymentHistoryCellOptionGroups)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private EliminateFromGratuityField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private EliminateFromServiceChargeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private EliminateFromServiceCharge2Field As String
        
        ''' <summary>
        ''' Not nullable, so a missing element leaves Date.MinValue, and code reading EndDate cannot
        ''' tell an unset end from that value. Compare the Nullable EndDate of
        ''' MELVAVELDeploymentHistoryMenuItem.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private EndDateField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ExcludeFromCheckField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ExcludeFromCouponValueField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ExclusiveField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private HandHeldDataField As String
        
        ''' <summary>
        ''' Optional integer; no lookup is made.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private InventoryNumberField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MainItemField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MajorCategoryField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ManagerField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MinorCategoryField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifyField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifyMaysField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MustAskSeatNumberField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MustDecreasePriceField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MustRepeatField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private OptionRoutingField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PreOptionField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PrepCategoryField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PrepSequenceField As System.Nullable(Of Integer)
        
        ''' <summary>
        ''' A text option, not a price value.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Price10IsPriceTableNumberField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PrintScaleLabelField As String
        
        ''' <summary>
        ''' Optional integer; zero and negative values are stored as given.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private QuantityField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ReorderField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private RepeatFromQuantityField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SpecialTaxesField As String
        
        ''' <summary>
        ''' Like EndDate, a plain Date that defaults to Date.MinValue.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StartDateField As Date
        
        ''' <summary>
        ''' The Global. prefix resolves System from the root namespace, so a namespace named System
        ''' elsewhere in the project cannot hide the framework type. The other classes omit it and
        ''' behave the same as long as no such namespace exists.
        ''' </summary>
        Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Carries unknown cell elements between a read and a write.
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
        ''' Returns Nothing when unset.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property BitMapNumber() As System.Nullable(Of Integer)
            Get
                Return Me.BitMapNumberField
            End Get
            Set
                ' <> True is the same test as = false in the order screen classes.
                If (Me.BitMapNumberField.Equals(value) <> True) Then
                    Me.BitMapNumberField = value
                    Me.RaisePropertyChanged("BitMapNumber")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Compared by value; the default Guid is a real value here.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ButtonId() As System.Guid
            Get
                Return Me.ButtonIdField
            End Get
            Set
                If (Me.ButtonIdField.Equals(value) <> True) Then
                    Me.ButtonIdField = value
                    Me.RaisePropertyChanged("ButtonId")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CannotCopyTo() As String
            Get
                Return Me.CannotCopyToField
            End Get
            Set
                ' A string with the same text but a new instance still raises CannotCopyTo.
                If (Object.ReferenceEquals(Me.CannotCopyToField, value) <> True) Then
                    Me.CannotCopyToField = value
                    Me.RaisePropertyChanged("CannotCopyTo")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Cell4IsAnOptionSet() As String
            Get
                Return Me.Cell4IsAnOptionSetField
            End Get
            Set
                If (Object.ReferenceEquals(Me.Cell4IsAnOptionSetField, value) <> True) Then
                    Me.Cell4IsAnOptionSetField = value
                    Me.RaisePropertyChanged("Cell4IsAnOptionSet")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Cell5Cell4CanBeSet() As String
            Get
                Return Me.Cell5Cell4CanBeSetField
            End Get
            Set
                If (Object.ReferenceEquals(Me.Cell5Cell4CanBeSetField, value) <> True) Then
                    Me.Cell5Cell4CanBeSetField = value
                    Me.RaisePropertyChanged("Cell5Cell4CanBeSet")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Optional integer; nil on the wire when Nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CellColor() As System.Nullable(Of Integer)
            Get
                Return Me.CellColorField
            End Get
            Set
                If (Me.CellColorField.Equals(value) <> True) Then
                    Me.CellColorField = value
                    Me.RaisePropertyChanged("CellColor")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CellName() As String
            Get
                Return Me.CellNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CellNameField, value) <> True) Then
                    Me.CellNameField = value
                    Me.RaisePropertyChanged("CellName")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' CellNumber and DeploymentCellId are separate: the number is optional, while the id is a
        ''' Guid.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CellNumber() As System.Nullable(Of Integer)
            Get
                Return Me.CellNumberField
            End Get
            Set
                ' Setting 3 over 3 is silent, and Nothing over 3 raises CellNumber.
                If (Me.CellNumberField.Equals(value) <> True) Then
                    Me.CellNumberField = value
                    Me.RaisePropertyChanged("CellNumber")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CellSize() As System.Nullable(Of Integer)
            Get
                Return Me.CellSizeField
            End Get
            Set
                If (Me.CellSizeField.Equals(value) <> True) Then
                    Me.CellSizeField = value
                    Me.RaisePropertyChanged("CellSize")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CellType() As System.Nullable(Of Integer)
            Get
                Return Me.CellTypeField
            End Get
            Set
                If (Me.CellTypeField.Equals(value) <> True) Then
                    Me.CellTypeField = value
                    Me.RaisePropertyChanged("CellType")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CheckFileOnly() As String
            Get
                Return Me.CheckFileOnlyField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CheckFileOnlyField, value) <> True) Then
                    Me.CheckFileOnlyField = value
                    Me.RaisePropertyChanged("CheckFileOnly")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CompDiscount() As String
            Get
                Return Me.CompDiscountField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CompDiscountField, value) <> True) Then
                    Me.CompDiscountField = value
                    Me.RaisePropertyChanged("CompDiscount")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Coupon() As String
            Get
                Return Me.CouponField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CouponField, value) <> True) Then
                    Me.CouponField = value
                    Me.RaisePropertyChanged("Coupon")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CouponHighestFree() As String
            Get
                Return Me.CouponHighestFreeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CouponHighestFreeField, value) <> True) Then
                    Me.CouponHighestFreeField = value
                    Me.RaisePropertyChanged("CouponHighestFree")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CoversFromAmount() As String
            Get
                Return Me.CoversFromAmountField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CoversFromAmountField, value) <> True) Then
                    Me.CoversFromAmountField = value
                    Me.RaisePropertyChanged("CoversFromAmount")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Optional integer, stored as given.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Customers() As System.Nullable(Of Integer)
            Get
                Return Me.CustomersField
            End Get
            Set
                If (Me.CustomersField.Equals(value) <> True) Then
                    Me.CustomersField = value
                    Me.RaisePropertyChanged("Customers")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Each MELVAVELDeploymentHistoryCellCouponGroups and
        ''' MELVAVELDeploymentHistoryCellOptionGroups in the two lists also has a DeploymentCellId.
        ''' Adding a link to a list does not copy this value into it.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DeploymentCellId() As System.Guid
            Get
                Return Me.DeploymentCellIdField
            End Get
            Set
                If (Me.DeploymentCellIdField.Equals(value) <> True) Then
                    Me.DeploymentCellIdField = value
                    Me.RaisePropertyChanged("DeploymentCellId")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Returns the stored list itself. Editing it while a For Each loop runs over it makes the
        ''' enumerator throw InvalidOperationException.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property MELVAVELDeploymentHistoryCellCouponGroups() As System.Collections.Generic.List(Of MELVAVELDeploymentHistoryCellCouponGroups)
            Get
                Return Me.MELVAVELDeploymentHistoryCellCouponGroupsField
            End Get
            Set
                ' Only replacing the list with a different instance raises PropertyChanged.
                ' Calling Add, Remove or Clear on the current list changes its contents silently,
                ' so bound views are not told about it. MELVAVELDeploymentHistoryCellOptionGroups works
                ' the same way.
                If (Object.ReferenceEquals(Me.MELVAVELDeploymentHistoryCellCouponGroupsField, value) <> True) Then
                    Me.MELVAVELDeploymentHistoryCellCouponGroupsField = value
                    Me.RaisePropertyChanged("MELVAVELDeploymentHistoryCellCouponGroups")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Nothing until assigned or read; an empty element gives an empty list.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property MELVAVELDeploymentHistoryCellOptionGroups() As System.Collections.Generic.List(Of MELVAVELDeploymentHistoryCellOptionGroups)
            Get
                Return Me.MELVAVELDeploymentHistoryCellOptionGroupsField
            End Get
            Set
                ' Replacing the list with a new instance raises the event once, whatever the
                ' contents.
                If (Object.ReferenceEquals(Me.MELVAVELDeploymentHistoryCellOptionGroupsField, value) <> True) Then
                    Me.MELVAVELDeploymentHistoryCellOptionGroupsField = value
                    Me.RaisePropertyChanged("MELVAVELDeploymentHistoryCellOptionGroups")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property EliminateFromGratuity() As String
            Get
                Return Me.EliminateFromGratuityField
            End Get
            Set
                If (Object.ReferenceEquals(Me.EliminateFromGratuityField, value) <> True) Then
                    Me.EliminateFromGratuityField = value
                    Me.RaisePropertyChanged("EliminateFromGratuity")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property EliminateFromServiceCharge() As String
            Get
                Return Me.EliminateFromServiceChargeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.EliminateFromServiceChargeField, value) <> True) Then
                    Me.EliminateFromServiceChargeField = value
                    Me.RaisePropertyChanged("EliminateFromServiceCharge")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property EliminateFromServiceCharge2() As String
            Get
                Return Me.EliminateFromServiceCharge2Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.EliminateFromServiceCharge2Field, value) <> True) Then
                    Me.EliminateFromServiceCharge2Field = value
                    Me.RaisePropertyChanged("EliminateFromServiceCharge2")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Never Nothing; defaults to Date.MinValue.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property EndDate() As Date
            Get
                Return Me.EndDateField
            End Get
            Set
                ' Date.Equals compares ticks only. With the field at its default, assigning
                ' Date.MinValue raises nothing.
                If (Me.EndDateField.Equals(value) <> True) Then
                    Me.EndDateField = value
                    Me.RaisePropertyChanged("EndDate")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ExcludeFromCheck() As String
            Get
                Return Me.ExcludeFromCheckField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ExcludeFromCheckField, value) <> True) Then
                    Me.ExcludeFromCheckField = value
                    Me.RaisePropertyChanged("ExcludeFromCheck")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ExcludeFromCouponValue() As String
            Get
                Return Me.ExcludeFromCouponValueField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ExcludeFromCouponValueField, value) <> True) Then
                    Me.ExcludeFromCouponValueField = value
                    Me.RaisePropertyChanged("ExcludeFromCouponValue")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Exclusive() As String
            Get
                Return Me.ExclusiveField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ExclusiveField, value) <> True) Then
                    Me.ExclusiveField = value
                    Me.RaisePropertyChanged("Exclusive")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property HandHeldData() As String
            Get
                Return Me.HandHeldDataField
            End Get
            Set
                If (Object.ReferenceEquals(Me.HandHeldDataField, value) <> True) Then
                    Me.HandHeldDataField = value
                    Me.RaisePropertyChanged("HandHeldData")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Optional number; nil when unset.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property InventoryNumber() As System.Nullable(Of Integer)
            Get
                Return Me.InventoryNumberField
            End Get
            Set
                If (Me.InventoryNumberField.Equals(value) <> True) Then
                    Me.InventoryNumberField = value
                    Me.RaisePropertyChanged("InventoryNumber")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property MainItem() As String
            Get
                Return Me.MainItemField
            End Get
            Set
                If (Object.ReferenceEquals(Me.MainItemField, value) <> True) Then
                    Me.MainItemField = value
                    Me.RaisePropertyChanged("MainItem")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' An integer here, a string in MELVAVELDeploymentHistoryCouponGroup.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property MajorCategory() As System.Nullable(Of Integer)
            Get
                Return Me.MajorCategoryField
            End Get
            Set
                If (Me.MajorCategoryField.Equals(value) <> True) Then
                    Me.MajorCategoryField = value
                    Me.RaisePropertyChanged("MajorCategory")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Text option compared by instance.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Manager() As String
            Get
                Return Me.ManagerField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ManagerField, value) <> True) Then
                    Me.ManagerField = value
                    Me.RaisePropertyChanged("Manager")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property MinorCategory() As System.Nullable(Of Integer)
            Get
                Return Me.MinorCategoryField
            End Get
            Set
                If (Me.MinorCategoryField.Equals(value) <> True) Then
                    Me.MinorCategoryField = value
                    Me.RaisePropertyChanged("MinorCategory")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Modify() As String
            Get
                Return Me.ModifyField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ModifyField, value) <> True) Then
                    Me.ModifyField = value
                    Me.RaisePropertyChanged("Modify")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ModifyMays() As String
            Get
                Return Me.ModifyMaysField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ModifyMaysField, value) <> True) Then
                    Me.ModifyMaysField = value
                    Me.RaisePropertyChanged("ModifyMays")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property MustAskSeatNumber() As String
            Get
                Return Me.MustAskSeatNumberField
            End Get
            Set
                If (Object.ReferenceEquals(Me.MustAskSeatNumberField, value) <> True) Then
                    Me.MustAskSeatNumberField = value
                    Me.RaisePropertyChanged("MustAskSeatNumber")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property MustDecreasePrice() As String
            Get
                Return Me.MustDecreasePriceField
            End Get
            Set
                If (Object.ReferenceEquals(Me.MustDecreasePriceField, value) <> True) Then
                    Me.MustDecreasePriceField = value
                    Me.RaisePropertyChanged("MustDecreasePrice")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property MustRepeat() As String
            Get
                Return Me.MustRepeatField
            End Get
            Set
                If (Object.ReferenceEquals(Me.MustRepeatField, value) <> True) Then
                    Me.MustRepeatField = value
                    Me.RaisePropertyChanged("MustRepeat")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Optional integer; no lookup is made.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property OptionRouting() As System.Nullable(Of Integer)
            Get
                Return Me.OptionRoutingField
            End Get
            Set
                If (Me.OptionRoutingField.Equals(value) <> True) Then
                    Me.OptionRoutingField = value
                    Me.RaisePropertyChanged("OptionRouting")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property PreOption() As String
            Get
                Return Me.PreOptionField
            End Get
            Set
                If (Object.ReferenceEquals(Me.PreOptionField, value) <> True) Then
                    Me.PreOptionField = value
                    Me.RaisePropertyChanged("PreOption")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property PrepCategory() As System.Nullable(Of Integer)
            Get
                Return Me.PrepCategoryField
            End Get
            Set
                If (Me.PrepCategoryField.Equals(value) <> True) Then
                    Me.PrepCategoryField = value
                    Me.RaisePropertyChanged("PrepCategory")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Optional integer; independent of PrepCategory.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property PrepSequence() As System.Nullable(Of Integer)
            Get
                Return Me.PrepSequenceField
            End Get
            Set
                If (Me.PrepSequenceField.Equals(value) <> True) Then
                    Me.PrepSequenceField = value
                    Me.RaisePropertyChanged("PrepSequence")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Price10IsPriceTableNumber() As String
            Get
                Return Me.Price10IsPriceTableNumberField
            End Get
            Set
                If (Object.ReferenceEquals(Me.Price10IsPriceTableNumberField, value) <> True) Then
                    Me.Price10IsPriceTableNumberField = value
                    Me.RaisePropertyChanged("Price10IsPriceTableNumber")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property PrintScaleLabel() As String
            Get
                Return Me.PrintScaleLabelField
            End Get
            Set
                If (Object.ReferenceEquals(Me.PrintScaleLabelField, value) <> True) Then
                    Me.PrintScaleLabelField = value
                    Me.RaisePropertyChanged("PrintScaleLabel")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Returns Nothing when unset; check HasValue before reading Value.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Quantity() As System.Nullable(Of Integer)
            Get
                Return Me.QuantityField
            End Get
            Set
                ' Nullable value comparison: Nothing over 1 raises Quantity, while 1 over 1 is
                ' silent.
                If (Me.QuantityField.Equals(value) <> True) Then
                    Me.QuantityField = value
                    Me.RaisePropertyChanged("Quantity")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Reorder() As String
            Get
                Return Me.ReorderField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ReorderField, value) <> True) Then
                    Me.ReorderField = value
                    Me.RaisePropertyChanged("Reorder")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property RepeatFromQuantity() As String
            Get
                Return Me.RepeatFromQuantityField
            End Get
            Set
                If (Object.ReferenceEquals(Me.RepeatFromQuantityField, value) <> True) Then
                    Me.RepeatFromQuantityField = value
                    Me.RaisePropertyChanged("RepeatFromQuantity")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property SpecialTaxes() As String
            Get
                Return Me.SpecialTaxesField
            End Get
            Set
                If (Object.ReferenceEquals(Me.SpecialTaxesField, value) <> True) Then
                    Me.SpecialTaxesField = value
                    Me.RaisePropertyChanged("SpecialTaxes")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Plain Date; nothing checks it against EndDate.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property StartDate() As Date
            Get
                Return Me.StartDateField
            End Get
            Set
                ' Ticks-only comparison, so a change of Kind alone raises nothing.
                If (Me.StartDateField.Equals(value) <> True) Then
                    Me.StartDateField = value
                    Me.RaisePropertyChanged("StartDate")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' RaiseEvent skips the call when no handler is attached.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Uses the Global-qualified event args type, matching the event declaration.
            RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' A link record between one cell and one coupon group; it holds both ids and the group object.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="MELVAVELDeploymentHistoryCellCouponGroups", [Namespace]:="http://schemas.datacontract.org/2004/07/NCM.Deployment.DataContracts"),  _
     System.SerializableAttribute()>  _
    Public Class MELVAVELDeploymentHistoryCellCouponGroups
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Per-link store of unknown elements.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' The cell id, held separately from the cell's own DeploymentCellId.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeploymentCellIdField As System.Guid
        
        ''' <summary>
        ''' Nothing checks that this matches the id inside MELVAVELDeploymentHistoryCouponGroup.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeploymentCouponGroupIdField As System.Guid
        
        ''' <summary>
        ''' One coupon group per link; Nothing if absent.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MELVAVELDeploymentHistoryCouponGroupField As MELVAVELDeploymentHistoryCouponGroup
        
        ''' <summary>
        ''' Declared before the properties; placement does not matter.
        ''' </summary>
        Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' No Browsable attribute here, so designers still list this member.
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
        ''' Compared by value.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DeploymentCellId() As System.Guid
            Get
                Return Me.DeploymentCellIdField
            End Get
            Set
                If (Me.DeploymentCellIdField.Equals(value) <> True) Then
                    Me.DeploymentCellIdField = value
                    Me.RaisePropertyChanged("DeploymentCellId")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Compared by value; changing it does not touch the nested group.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DeploymentCouponGroupId() As System.Guid
            Get
                Return Me.DeploymentCouponGroupIdField
            End Get
            Set
                If (Me.DeploymentCouponGroupIdField.Equals(value) <> True) Then
                    Me.DeploymentCouponGroupIdField = value
                    Me.RaisePropertyChanged("DeploymentCouponGroupId")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Returns the nested group itself.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property MELVAVELDeploymentHistoryCouponGroup() As MELVAVELDeploymentHistoryCouponGroup
            Get
                Return Me.MELVAVELDeploymentHistoryCouponGroupField
            End Get
            Set
                ' A different group object raises the event even if its fields match the old one.
                If (Object.ReferenceEquals(Me.MELVAVELDeploymentHistoryCouponGroupField, value) <> True) Then
                    Me.MELVAVELDeploymentHistoryCouponGroupField = value
                    Me.RaisePropertyChanged("MELVAVELDeploymentHistoryCouponGroup")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Relies on RaiseEvent's own handler check.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' A link record between one cell and one option group, with both ids and the group object.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="MELVAVELDeploymentHistoryCellOptionGroups", [Namespace]:="http://schemas.datacontract.org/2004/07/NCM.Deployment.DataContracts"),  _
     System.SerializableAttribute()>  _
    Public Class MELVAVELDeploymentHistoryCellOptionGroups
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Per-link store of unknown elements.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' A separate copy of the cell id.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeploymentCellIdField As System.Guid
        
        ''' <summary>
        ''' Nothing checks that this matches the id inside MELVAVELDeploymentHistoryOptionGroup.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeploymentOptionGroupIdField As System.Guid
        
        ''' <summary>
        ''' One option group per link; Nothing if absent.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MELVAVELDeploymentHistoryOptionGroupField As MELVAVELDeploymentHistoryOptionGroup
        
        ''' <summary>
        ''' Handlers attach here.
        ''' </summary>
        Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Guid value comparison.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DeploymentCellId() As System.Guid
            Get
                Return Me.DeploymentCellIdField
            End Get
            Set
                If (Me.DeploymentCellIdField.Equals(value) <> True) Then
                    Me.DeploymentCellIdField = value
                    Me.RaisePropertyChanged("DeploymentCellId")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Changing it does not alter the nested group's own DeploymentOptionGroupId.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DeploymentOptionGroupId() As System.Guid
            Get
                Return Me.DeploymentOptionGroupIdField
            End Get
            Set
                If (Me.DeploymentOptionGroupIdField.Equals(value) <> True) Then
                    Me.DeploymentOptionGroupIdField = value
                    Me.RaisePropertyChanged("DeploymentOptionGroupId")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Returns the stored group object, not a copy.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property MELVAVELDeploymentHistoryOptionGroup() As MELVAVELDeploymentHistoryOptionGroup
            Get
                Return Me.MELVAVELDeploymentHistoryOptionGroupField
            End Get
            Set
                ' Reference test: assigning the same group object again is silent.
                If (Object.ReferenceEquals(Me.MELVAVELDeploymentHistoryOptionGroupField, value) <> True) Then
                    Me.MELVAVELDeploymentHistoryOptionGroupField = value
                    Me.RaisePropertyChanged("MELVAVELDeploymentHistoryOptionGroup")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' RaiseEvent does nothing when no handler is attached.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace

Namespace DeploymentService
    
    ''' <summary>
    ''' Describes one coupon group. Every descriptive member is text, including MajorCategory,
    ''' MinorCategory and ScreenNumber, which are numbers in other classes here. Convert explicitly
    ''' when comparing, since Option Strict forbids implicit String-to-Integer conversion.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="MELVAVELDeploymentHistoryCouponGroup", [Namespace]:="http://schemas.datacontract.org/2004/07/NCM.Deployment.DataContracts"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     Global.System.SerializableAttribute()>  _
    Public Class MELVAVELDeploymentHistoryCouponGroup
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Carries unknown group elements between a read and a write.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' The coupon's Guid, independent of DeploymentCouponGroupId.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CouponIdField As System.Guid
        
        ''' <summary>
        ''' Should match DeploymentCouponGroupId on the link record, but it is stored separately.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeploymentCouponGroupIdField As System.Guid
        
        ''' <summary>
        ''' Text, unlike the integer MajorCategory on cells and menu items.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MajorCategoryField As String
        
        ''' <summary>
        ''' Kept as one string; any list it encodes is not parsed here.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MembersField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MinorCategoryField As String
        
        ''' <summary>
        ''' A string here; screen numbers elsewhere in the file are integers.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ScreenNumberField As String
        
        ''' <summary>
        ''' Backs the [Type] property; a String in this class but Nullable(Of Integer) in
        ''' MELVAVELDeploymentHistoryOptionGroup.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TypeField As String
        
        ''' <summary>
        ''' No Browsable attribute on this one.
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
        ''' Compared by value.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CouponId() As System.Guid
            Get
                Return Me.CouponIdField
            End Get
            Set
                If (Me.CouponIdField.Equals(value) <> true) Then
                    Me.CouponIdField = value
                    Me.RaisePropertyChanged("CouponId")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DeploymentCouponGroupId() As System.Guid
            Get
                Return Me.DeploymentCouponGroupIdField
            End Get
            Set
                If (Me.DeploymentCouponGroupIdField.Equals(value) <> true) Then
                    Me.DeploymentCouponGroupIdField = value
                    Me.RaisePropertyChanged("DeploymentCouponGroupId")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Instance comparison, so "5" built at run time counts as a change even over "5".
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property MajorCategory() As String
            Get
                Return Me.MajorCategoryField
            End Get
            Set
                If (Object.ReferenceEquals(Me.MajorCategoryField, value) <> true) Then
                    Me.MajorCategoryField = value
                    Me.RaisePropertyChanged("MajorCategory")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Any text is accepted.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Members() As String
            Get
                Return Me.MembersField
            End Get
            Set
                If (Object.ReferenceEquals(Me.MembersField, value) <> true) Then
                    Me.MembersField = value
                    Me.RaisePropertyChanged("Members")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property MinorCategory() As String
            Get
                Return Me.MinorCategoryField
            End Get
            Set
                If (Object.ReferenceEquals(Me.MinorCategoryField, value) <> true) Then
                    Me.MinorCategoryField = value
                    Me.RaisePropertyChanged("MinorCategory")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Text comparison by instance, not by number: "05" and "5" are simply different strings.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ScreenNumber() As String
            Get
                Return Me.ScreenNumberField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ScreenNumberField, value) <> true) Then
                    Me.ScreenNumberField = value
                    Me.RaisePropertyChanged("ScreenNumber")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Square brackets escape the keyword Type so it can be a property name. The wire name and
        ''' the name raised in PropertyChanged are plain Type.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property [Type]() As String
            Get
                Return Me.TypeField
            End Get
            Set
                ' The raised name "Type" matches the property name without brackets, which is what
                ' bindings expect.
                If (Object.ReferenceEquals(Me.TypeField, value) <> true) Then
                    Me.TypeField = value
                    Me.RaisePropertyChanged("Type")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Copies the delegate before testing it, as in the site wrappers.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Describes one option group: a button modifier id, a Cells string, and an optional screen
    ''' number and type, both Nullable(Of Integer).
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="MELVAVELDeploymentHistoryOptionGroup", [Namespace]:="http://schemas.datacontract.org/2004/07/NCM.Deployment.DataContracts"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     Global.System.SerializableAttribute()>  _
    Public Class MELVAVELDeploymentHistoryOptionGroup
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Keeps unknown group elements for writing back.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' A Guid, independent of DeploymentOptionGroupId.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ButtonModifierIdField As System.Guid
        
        ''' <summary>
        ''' Cells is one string, not a collection of MELVAVELDeploymentHistoryCell objects; any cell
        ''' references inside it are not resolved here.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CellsField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeploymentOptionGroupIdField As System.Guid
        
        ''' <summary>
        ''' Nullable here, a plain Integer on order screens and a String on coupon groups.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ScreenNumberField As System.Nullable(Of Integer)
        
        ''' <summary>
        ''' Nullable integer, unlike the string Type of MELVAVELDeploymentHistoryCouponGroup.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TypeField As System.Nullable(Of Integer)
        
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Compared by value.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ButtonModifierId() As System.Guid
            Get
                Return Me.ButtonModifierIdField
            End Get
            Set
                If (Me.ButtonModifierIdField.Equals(value) <> true) Then
                    Me.ButtonModifierIdField = value
                    Me.RaisePropertyChanged("ButtonModifierId")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' A new string instance with the same text still raises Cells.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Cells() As String
            Get
                Return Me.CellsField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CellsField, value) <> true) Then
                    Me.CellsField = value
                    Me.RaisePropertyChanged("Cells")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DeploymentOptionGroupId() As System.Guid
            Get
                Return Me.DeploymentOptionGroupIdField
            End Get
            Set
                If (Me.DeploymentOptionGroupIdField.Equals(value) <> true) Then
                    Me.DeploymentOptionGroupIdField = value
                    Me.RaisePropertyChanged("DeploymentOptionGroupId")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Nothing over Nothing is silent, while 0 over Nothing raises ScreenNumber.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ScreenNumber() As System.Nullable(Of Integer)
            Get
                Return Me.ScreenNumberField
            End Get
            Set
                If (Me.ScreenNumberField.Equals(value) <> true) Then
                    Me.ScreenNumberField = value
                    Me.RaisePropertyChanged("ScreenNumber")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Escaped like the coupon group's Type; the wire name is Type.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property [Type]() As System.Nullable(Of Integer)
            Get
                Return Me.TypeField
            End Get
            Set
                ' A value comparison, because this Type is a Nullable(Of Integer) rather than a
                ' string.
                If (Me.TypeField.Equals(value) <> true) Then
                    Me.TypeField = value
                    Me.RaisePropertyChanged("Type")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' The copy-before-test pattern, as in the site wrappers.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Describes one tax rate with a name, a description, an optional rate and number, and three
    ''' ids.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="MELVAVELDeploymentHistoryTaxRate", [Namespace]:="http://schemas.datacontract.org/2004/07/NCM.Deployment.DataContracts"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     Global.System.SerializableAttribute()>  _
    Public Class MELVAVELDeploymentHistoryTaxRate
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Per-record store of unknown elements.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeploymentTaxRateIdField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DescriptionField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NameField As String
        
        ''' <summary>
        ''' Decimal, so a rate such as 0.0825 is held exactly. The class does not fix whether the
        ''' value is a fraction or a percentage.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private RateField As System.Nullable(Of Decimal)
        
        ''' <summary>
        ''' The tax rate's own Guid, separate from DeploymentTaxRateId.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TaxRateIdField As System.Guid
        
        ''' <summary>
        ''' Optional number; nil when unset.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TaxRateNumberField As System.Nullable(Of Integer)
        
        ''' <summary>
        ''' A third Guid; nothing here checks it against other records.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TaxRateTierIdField As System.Guid
        
        ''' <summary>
        ''' No Browsable attribute here.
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
        Public Property DeploymentTaxRateId() As System.Guid
            Get
                Return Me.DeploymentTaxRateIdField
            End Get
            Set
                If (Me.DeploymentTaxRateIdField.Equals(value) <> true) Then
                    Me.DeploymentTaxRateIdField = value
                    Me.RaisePropertyChanged("DeploymentTaxRateId")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Instance comparison on text.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Description() As String
            Get
                Return Me.DescriptionField
            End Get
            Set
                If (Object.ReferenceEquals(Me.DescriptionField, value) <> true) Then
                    Me.DescriptionField = value
                    Me.RaisePropertyChanged("Description")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The property name Name is also the wire element name.
        ''' </summary>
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
        ''' Returns Nothing when no rate was sent.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Rate() As System.Nullable(Of Decimal)
            Get
                Return Me.RateField
            End Get
            Set
                ' Decimal equality ignores scale, so 0.0825 over 0.08250 raises nothing and keeps
                ' the stored scale.
                If (Me.RateField.Equals(value) <> true) Then
                    Me.RateField = value
                    Me.RaisePropertyChanged("Rate")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Compared by value.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property TaxRateId() As System.Guid
            Get
                Return Me.TaxRateIdField
            End Get
            Set
                If (Me.TaxRateIdField.Equals(value) <> true) Then
                    Me.TaxRateIdField = value
                    Me.RaisePropertyChanged("TaxRateId")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Nullable: 0 over Nothing raises TaxRateNumber.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property TaxRateNumber() As System.Nullable(Of Integer)
            Get
                Return Me.TaxRateNumberField
            End Get
            Set
                If (Me.TaxRateNumberField.Equals(value) <> true) Then
                    Me.TaxRateNumberField = value
                    Me.RaisePropertyChanged("TaxRateNumber")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Independent of TaxRateId.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property TaxRateTierId() As System.Guid
            Get
                Return Me.TaxRateTierIdField
            End Get
            Set
                If (Me.TaxRateTierIdField.Equals(value) <> true) Then
                    Me.TaxRateTierIdField = value
                    Me.RaisePropertyChanged("TaxRateTierId")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Builds event arguments only when a handler is attached.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' The WCF proxy for the IDeploymentHistory contract. ClientBase creates, opens and closes the
    ''' channel, and this class only forwards the call. An instance owns one channel: once it
    ''' faults, further calls fail, and Abort rather than Close should be used to discard it, since
    ''' Close on a faulted channel throws.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class DeploymentHistoryClient
        Inherits System.ServiceModel.ClientBase(Of CyvoFen.MELVAVEL.Wizards.Deployment.DeploymentService.IDeploymentHistory)
        Implements CyvoFen.MELVAVEL.Wizards.Deployment.DeploymentService.IDeploymentHistory
        
        ''' <summary>
        ''' Uses the endpoint for this contract from the application's configuration. It throws if
        ''' there is none, or more than one without a name to choose between them.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Selects a named endpoint element from configuration; the name must match it exactly.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Takes the binding and behaviours from the named endpoint but sends to remoteAddress
        ''' instead of the configured address. A malformed address text throws when converted.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Same as the string overload, but the address is already an EndpointAddress.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Needs no configuration file: the binding and address come entirely from code.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' The argument is serialized when the call is made, so changes made to it afterwards are
        ''' not sent.
        ''' </summary>
        Public Sub ProcessDeploymentHistory(ByVal DeploymentHistoryData As CyvoFen.MELVAVEL.Wizards.Deployment.DeploymentService.MELVAVELDeploymentHistory) Implements CyvoFen.MELVAVEL.Wizards.Deployment.DeploymentService.IDeploymentHistory.ProcessDeploymentHistory
            ' MyBase.Channel creates the channel on first use, and the first call opens it. A
            ' transport failure surfaces here as an exception and can leave the channel faulted.
            MyBase.Channel.ProcessDeploymentHistory(DeploymentHistoryData)
        End Sub
    End Class
End Namespace
