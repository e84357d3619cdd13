Namespace DeploymentService
    
    ''' <summary>
    ''' Data contract for one coupon group entry in a deployment history. The Name and Namespace set
    ''' here decide the element names on the wire, not the class name. The class can be renamed, but
    ''' these two strings must keep matching the service exactly.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="MELVAVELDeploymentHistoryCouponGroup", [Namespace]:="http://schemas.datacontract.org/2004/07/NCM.Deployment.DataContracts"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     Global.System.SerializableAttribute()>  _
    Public Class MELVAVELDeploymentHistoryCouponGroup
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds members the service sends that this contract does not declare, so they survive a
        ''' receive, modify and send round trip. It is left out of binary serialization, and its
        ''' setter raises no PropertyChanged.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets binary deserialization accept a stream without this field. A Guid
        ''' that never arrives stays Guid.Empty.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CouponIdField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeploymentCouponGroupIdField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MajorCategoryField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MembersField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MinorCategoryField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ScreenNumberField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TypeField As String
        
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CouponId() As System.Guid
            Get
                Return Me.CouponIdField
            End Get
            Set
                ' Guid.Equals compares the value, so assigning an equal Guid raises no event.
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
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property MajorCategory() As String
            Get
                Return Me.MajorCategoryField
            End Get
            Set
                ' This compares references, not text. An equal string held in a different instance
                ' still counts as a change and raises PropertyChanged. Only the very same
                ' instance, or Nothing over Nothing, is treated as no change.
                If (Object.ReferenceEquals(Me.MajorCategoryField, value) <> true) Then
                    Me.MajorCategoryField = value
                    Me.RaisePropertyChanged("MajorCategory")
                End If
            End Set
        End Property
        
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
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property [Type]() As String
            Get
                Return Me.TypeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.TypeField, value) <> true) Then
                    Me.TypeField = value
                    ' Listeners look the property up by this name. It must stay "Type" without
                    ' brackets, because the brackets only escape the keyword.
                    Me.RaisePropertyChanged("Type")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Every setter of this class calls this, and only after the field has actually changed.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' PropertyChangedEvent is the hidden backing field of the PropertyChanged event.
            ' Copying it to a local first means a handler removed on another thread between the
            ' test and the call cannot leave a Nothing delegate to invoke.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            ' With no subscribers the change is silent, as on an instance still being filled by
            ' the deserializer.
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Data contract for one option group entry in a deployment history. Unlike the coupon group,
    ''' its ScreenNumber and Type are Nullable(Of Integer), not String.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="MELVAVELDeploymentHistoryOptionGroup", [Namespace]:="http://schemas.datacontract.org/2004/07/NCM.Deployment.DataContracts"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     Global.System.SerializableAttribute()>  _
    Public Class MELVAVELDeploymentHistoryOptionGroup
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ButtonModifierIdField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CellsField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeploymentOptionGroupIdField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ScreenNumberField As System.Nullable(Of Integer)
        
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
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ScreenNumber() As System.Nullable(Of Integer)
            Get
                Return Me.ScreenNumberField
            End Get
            Set
                ' Nullable.Equals treats Nothing as equal to Nothing but different from 0. Going
                ' from Nothing to 0 therefore raises PropertyChanged.
                If (Me.ScreenNumberField.Equals(value) <> true) Then
                    Me.ScreenNumberField = value
                    Me.RaisePropertyChanged("ScreenNumber")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property [Type]() As System.Nullable(Of Integer)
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
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Data contract for one tax rate entry in a deployment history. Rate and TaxRateNumber are
    ''' nullable, so "not sent" can be told apart from zero.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="MELVAVELDeploymentHistoryTaxRate", [Namespace]:="http://schemas.datacontract.org/2004/07/NCM.Deployment.DataContracts"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     Global.System.SerializableAttribute()>  _
    Public Class MELVAVELDeploymentHistoryTaxRate
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeploymentTaxRateIdField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DescriptionField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NameField As String
        
        ''' <summary>
        ''' A rate that never arrives stays Nothing, not 0.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private RateField As System.Nullable(Of Decimal)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TaxRateIdField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TaxRateNumberField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TaxRateTierIdField As System.Guid
        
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
        Public Property Rate() As System.Nullable(Of Decimal)
            Get
                Return Me.RateField
            End Get
            Set
                ' Decimal equality compares the value and ignores the scale. With 5.0 stored,
                ' assigning 5.00 counts as equal, so the field keeps 5.0 and no event is raised.
                If (Me.RateField.Equals(value) <> true) Then
                    Me.RateField = value
                    Me.RaisePropertyChanged("Rate")
                End If
            End Set
        End Property
        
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
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Client proxy for IDeploymentHistory. Opening, closing and aborting the connection follow
    ''' ClientBase.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class DeploymentHistoryClient
        Inherits System.ServiceModel.ClientBase(Of CyvoFen.MELVAVEL.Wizards.Deployment.DeploymentService.IDeploymentHistory)
        Implements CyvoFen.MELVAVEL.Wizards.Deployment.DeploymentService.IDeploymentHistory
        
        ''' <summary>
        ''' Takes the endpoint for this contract from the application configuration. This fails when
        ''' the configuration has none, or more than one, for the contract.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' remoteAddress replaces the address of the named endpoint configuration; the binding and
        ''' behaviors still come from that configuration.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Builds the endpoint entirely in code, without reading any configuration file.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        Public Sub ProcessDeploymentHistory(ByVal DeploymentHistoryData As CyvoFen.MELVAVEL.Wizards.Deployment.DeploymentService.MELVAVELDeploymentHistory) Implements CyvoFen.MELVAVEL.Wizards.Deployment.DeploymentService.IDeploymentHistory.ProcessDeploymentHistory
            ' Service and transport failures surface here as exceptions. Once the channel is
            ' faulted, this instance cannot make further calls.
            MyBase.Channel.ProcessDeploymentHistory(DeploymentHistoryData)
        End Sub
    End Class
End Namespace
