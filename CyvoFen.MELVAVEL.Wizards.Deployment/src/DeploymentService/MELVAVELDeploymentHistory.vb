' Describes one deployment-history record exchanged through a data-contract service: its date,
' identifiers, reason, type, user, effective date, site number and site count, plus five lists of
' per-site detail records. Each data member is a private field behind a property whose setter
' stores a new value and raises PropertyChanged only when it differs from the stored one, so bound
' views update only on real changes. Value-type members compare with Equals, while string and list
' members compare by reference. Elements the contract does not know are kept in ExtensionData, so
' they survive a read-and-write round trip through the serializer.
Namespace DeploymentService
    
    '''<summary>
    '''Namespace: http://schemas.datacontract.org/2004/07/NCM.Deployment.DataContracts
    '''</summary>
    <System.SerializableAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="MELVAVELDeploymentHistory", [Namespace]:="http://schemas.datacontract.org/2004/07/NCM.Deployment.DataContracts"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class MELVAVELDeploymentHistory
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Marked NonSerialized so binary serialization skips the bag of unknown elements; only the
        ''' data contract serializer fills and reads it, through ExtensionData.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets binary deserialization of a payload that lacks this field still
        ''' succeed, leaving the field at its default value; the same holds for each field below.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeploymentDateField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeploymentIdField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeploymentReasonField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeploymentTypeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeploymentUserIdField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeploymentUserNameField As String
        
        ''' <summary>
        ''' The list fields hold whatever reference a caller assigns; nothing here creates or copies
        ''' them, so they stay Nothing until set, and adding to or removing from a list raises no
        ''' event.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MELVAVELDeploymentHistorySiteItemUpdatesField As System.Collections.Generic.List(Of MELVAVELDeploymentHistorySiteItemUpdates)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MELVAVELDeploymentHistorySiteMenuItemsField As System.Collections.Generic.List(Of MELVAVELDeploymentHistorySiteMenuItems)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MELVAVELDeploymentHistorySiteMenusField As System.Collections.Generic.List(Of MELVAVELDeploymentHistorySiteMenus)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MELVAVELDeploymentHistorySiteOrderScreensField As System.Collections.Generic.List(Of MELVAVELDeploymentHistorySiteOrderScreens)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MELVAVELDeploymentHistorySiteTaxRatesField As System.Collections.Generic.List(Of MELVAVELDeploymentHistorySiteTaxRates)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private EffectiveDateField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SiteNumberField As String
        
        ''' <summary>
        ''' No range check is applied, so any Integer, including a negative one, is stored as given.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TotalSitesDeployedField As Integer
        
        '''<summary>
        '''Gets or sets the extension data.
        '''</summary>
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                ' Returns what the serializer stored during the last read; handing the same object
                ' to the next write carries those unknown elements back out.
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        '''<summary>
        '''Gets or sets the Deployment Date value.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DeploymentDate() As Date
            Get
                Return Me.DeploymentDateField
            End Get
            Set
                ' Date values compare with Equals, so assigning the stored moment again skips both
                ' the store and the notification.
                If (Me.DeploymentDateField.Equals(value) <> true) Then
                    Me.DeploymentDateField = value
                    ' The string must match the property name exactly, because bindings look the
                    ' property up by this name.
                    Me.RaisePropertyChanged("DeploymentDate")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Gets or sets the Deployment Id value.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DeploymentId() As System.Guid
            Get
                Return Me.DeploymentIdField
            End Get
            Set
                ' Guid identifiers compare by value, so a separately created Guid holding the same
                ' value counts as unchanged.
                If (Me.DeploymentIdField.Equals(value) <> true) Then
                    Me.DeploymentIdField = value
                    Me.RaisePropertyChanged("DeploymentId")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Gets or sets the Deployment Reason value.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DeploymentReason() As String
            Get
                Return Me.DeploymentReasonField
            End Get
            Set
                ' Strings compare by reference, not by text: if the field holds "Scheduled" and a
                ' separately built string with the same text is assigned, ReferenceEquals is
                ' false, so the field is replaced and DeploymentReason is raised even though the
                ' text is the same.
                If (Object.ReferenceEquals(Me.DeploymentReasonField, value) <> true) Then
                    Me.DeploymentReasonField = value
                    Me.RaisePropertyChanged("DeploymentReason")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Gets or sets the Deployment Type value.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DeploymentType() As String
            Get
                Return Me.DeploymentTypeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.DeploymentTypeField, value) <> true) Then
                    Me.DeploymentTypeField = value
                    Me.RaisePropertyChanged("DeploymentType")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Gets or sets the Deployment User Id value.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DeploymentUserId() As System.Guid
            Get
                Return Me.DeploymentUserIdField
            End Get
            Set
                If (Me.DeploymentUserIdField.Equals(value) <> true) Then
                    Me.DeploymentUserIdField = value
                    Me.RaisePropertyChanged("DeploymentUserId")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Gets or sets the Deployment User Name value.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DeploymentUserName() As String
            Get
                Return Me.DeploymentUserNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.DeploymentUserNameField, value) <> true) Then
                    Me.DeploymentUserNameField = value
                    Me.RaisePropertyChanged("DeploymentUserName")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Gets or sets the Melvavel Deployment History Site Item Updates value.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property MELVAVELDeploymentHistorySiteItemUpdates() As System.Collections.Generic.List(Of MELVAVELDeploymentHistorySiteItemUpdates)
            Get
                Return Me.MELVAVELDeploymentHistorySiteItemUpdatesField
            End Get
            Set
                ' Assigning the same list object again does nothing and raises no event; assigning
                ' another list object, even one with equal contents, replaces the field and
                ' notifies.
                If (Object.ReferenceEquals(Me.MELVAVELDeploymentHistorySiteItemUpdatesField, value) <> true) Then
                    Me.MELVAVELDeploymentHistorySiteItemUpdatesField = value
                    Me.RaisePropertyChanged("MELVAVELDeploymentHistorySiteItemUpdates")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Gets or sets the Melvavel Deployment History Site Menu Items value.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property MELVAVELDeploymentHistorySiteMenuItems() As System.Collections.Generic.List(Of MELVAVELDeploymentHistorySiteMenuItems)
            Get
                Return Me.MELVAVELDeploymentHistorySiteMenuItemsField
            End Get
            Set
                If (Object.ReferenceEquals(Me.MELVAVELDeploymentHistorySiteMenuItemsField, value) <> true) Then
                    Me.MELVAVELDeploymentHistorySiteMenuItemsField = value
                    Me.RaisePropertyChanged("MELVAVELDeploymentHistorySiteMenuItems")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Gets or sets the Melvavel Deployment History Site Menus value.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property MELVAVELDeploymentHistorySiteMenus() As System.Collections.Generic.List(Of MELVAVELDeploymentHistorySiteMenus)
            Get
                Return Me.MELVAVELDeploymentHistorySiteMenusField
            End Get
            Set
                If (Object.ReferenceEquals(Me.MELVAVELDeploymentHistorySiteMenusField, value) <> true) Then
                    Me.MELVAVELDeploymentHistorySiteMenusField = value
                    Me.RaisePropertyChanged("MELVAVELDeploymentHistorySiteMenus")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Gets or sets the Melvavel Deployment History Site Order Screens value.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property MELVAVELDeploymentHistorySiteOrderScreens() As System.Collections.Generic.List(Of MELVAVELDeploymentHistorySiteOrderScreens)
            Get
                Return Me.MELVAVELDeploymentHistorySiteOrderScreensField
            End Get
            Set
                If (Object.ReferenceEquals(Me.MELVAVELDeploymentHistorySiteOrderScreensField, value) <> true) Then
                    Me.MELVAVELDeploymentHistorySiteOrderScreensField = value
                    Me.RaisePropertyChanged("MELVAVELDeploymentHistorySiteOrderScreens")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Gets or sets the Melvavel Deployment History Site Tax Rates value.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property MELVAVELDeploymentHistorySiteTaxRates() As System.Collections.Generic.List(Of MELVAVELDeploymentHistorySiteTaxRates)
            Get
                Return Me.MELVAVELDeploymentHistorySiteTaxRatesField
            End Get
            Set
                If (Object.ReferenceEquals(Me.MELVAVELDeploymentHistorySiteTaxRatesField, value) <> true) Then
                    Me.MELVAVELDeploymentHistorySiteTaxRatesField = value
                    Me.RaisePropertyChanged("MELVAVELDeploymentHistorySiteTaxRates")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Gets or sets the Effective Date value.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property EffectiveDate() As Date
            Get
                Return Me.EffectiveDateField
            End Get
            Set
                If (Me.EffectiveDateField.Equals(value) <> true) Then
                    ' EffectiveDate is stored and notified independently of DeploymentDate;
                    ' nothing here ties the two together or checks their order.
                    Me.EffectiveDateField = value
                    Me.RaisePropertyChanged("EffectiveDate")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Gets or sets the Site Number value.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property SiteNumber() As String
            Get
                Return Me.SiteNumberField
            End Get
            Set
                ' Assigning Nothing over a site number that is set counts as a change under the
                ' reference comparison, so it raises SiteNumber.
                If (Object.ReferenceEquals(Me.SiteNumberField, value) <> true) Then
                    Me.SiteNumberField = value
                    Me.RaisePropertyChanged("SiteNumber")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Gets or sets the Total Sites Deployed value.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property TotalSitesDeployed() As Integer
            Get
                Return Me.TotalSitesDeployedField
            End Get
            Set
                ' Setting 3 when the field already holds 3 does nothing; setting 4 stores it and
                ' raises one PropertyChanged named "TotalSitesDeployed".
                If (Me.TotalSitesDeployedField.Equals(value) <> true) Then
                    Me.TotalSitesDeployedField = value
                    Me.RaisePropertyChanged("TotalSitesDeployed")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Occurs when a property value changes.
        '''</summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        '''<summary>
        '''Raises the PropertyChanged event.
        '''</summary>
        '''<param name="propertyName">The name of the property that changed.</param>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' This instance is the sender and the given name is the argument; with no handler
            ' attached, RaiseEvent does nothing, so setters may call it before anyone subscribes.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
