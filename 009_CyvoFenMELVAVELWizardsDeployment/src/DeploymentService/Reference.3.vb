Option Strict On
Option Explicit On


Namespace DeploymentService
    
    ''' <summary>
    ''' DebuggerStepThrough makes the debugger step over these accessors, so stepping into a
    ''' property assignment lands on the next line of the calling code.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="MELVAVELDeploymentHistoryMenu", [Namespace]:="http://schemas.datacontract.org/2004/07/NCM.Deployment.DataContracts"),  _
     System.SerializableAttribute()>  _
    Public Class MELVAVELDeploymentHistoryMenu
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' NonSerialized keeps the extension data out of BinaryFormatter and other formatters that
        ''' honour SerializableAttribute. The DataContractSerializer reaches it instead through the
        ''' ExtensionData property. That is how members the service sends, but this class does not
        ''' declare, survive being read and written back unchanged.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField matters only to the Serializable formatters. A stream written before this
        ''' field existed still deserializes, leaving the field at its default. The
        ''' DataContractSerializer ignores this attribute; its own tolerance comes from DataMember
        ''' not being required.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AlternateMenuField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AutoReprintCopiesField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CheckPrinterField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ContinuationMenuField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CostCenterTaxCodesField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DefaultHHTSendOptionField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeploymentMenuIdField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FastFoodOrderTypeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FastOrderCostCenterField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private HandHeldMenuField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private JumpToScreen1Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MenuIdField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MenuNumberField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MenuTitleField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MiscTableCostCenterField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MiscTablePrepHeldField As String
        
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
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NumberOfCheckCopiesField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private OrderScreenField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private OrderScreensField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PriceForShiftsField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private RegularTableCostCenterField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SetRegularTableCostCenterFromMenuField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StationNumberField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SuperFastOrderField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TaxCodeField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TaxesThatApplyField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UseAltTipLabelField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private VDUBannerBackgroundField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private VDUBannerForegroundField As System.Nullable(Of Integer)
        
        ''' <summary>
        ''' Browsable(False) keeps this opaque member out of property grids that list the object's
        ''' properties.
        ''' </summary>
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                ' Unlike the data properties, this setter raises no PropertyChanged. Assigning
                ' Nothing discards any unknown members, and the next message then carries only the
                ' declared ones.
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' DataMember without Name uses the property name as the element name. Renaming a property
        ''' therefore changes the wire format, and the service's value would no longer land in it.
        ''' Without Order, the DataContractSerializer writes members alphabetically, which is the
        ''' order they are declared in here. Without IsRequired, a missing element is accepted and
        ''' leaves the field at its default.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property AlternateMenu() As System.Nullable(Of Integer)
            Get
                Return Me.AlternateMenuField
            End Get
            Set
                ' Nullable Equals treats two empty values as equal and treats an empty value as
                ' different from any number. So going from Nothing to 0 raises PropertyChanged,
                ' while Nothing to Nothing does not. Every Nullable(Of Integer) property in this
                ' class behaves the same way.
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
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CostCenterTaxCodes() As String
            Get
                Return Me.CostCenterTaxCodesField
            End Get
            Set
                ' String setters compare references, not text. Assigning a different String
                ' instance with the same characters still stores it and raises PropertyChanged.
                ' Assigning the exact instance already held, or Nothing while the field is
                ' Nothing, raises nothing. Every String property in these three classes follows
                ' this rule.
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
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DeploymentMenuId() As System.Guid
            Get
                Return Me.DeploymentMenuIdField
            End Get
            Set
                ' Guid compares by value, so assigning an equal Guid obtained from another source
                ' raises nothing. A Guid cannot be Nothing, so an absent id deserializes to the
                ' default Guid rather than to an empty value.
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
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property MenuNumber() As System.Nullable(Of Integer)
            Get
                Return Me.MenuNumberField
            End Get
            Set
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
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property NumberOfCheckCopies() As System.Nullable(Of Integer)
            Get
                Return Me.NumberOfCheckCopiesField
            End Get
            Set
                If (Me.NumberOfCheckCopiesField.Equals(value) = false) Then
                    Me.NumberOfCheckCopiesField = value
                    Me.RaisePropertyChanged("NumberOfCheckCopies")
                End If
            End Set
        End Property
        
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
        ''' Raised at most once per setter call, and only when the comparison in that setter reports
        ''' a change. It is never raised for ExtensionData or during deserialization, because the
        ''' serializer writes the fields directly.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' The name passed must match the property name exactly, including case, or bound controls
        ''' will not refresh. VB RaiseEvent does nothing when no handler is attached, so no null
        ''' check is needed. Handlers run synchronously on the setter's thread, after the new value
        ''' is already stored. An exception thrown by a handler reaches the caller of the setter
        ''' with the field already changed.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="MELVAVELDeploymentHistoryOrderScreen", [Namespace]:="http://schemas.datacontract.org/2004/07/NCM.Deployment.DataContracts"),  _
     System.SerializableAttribute()>  _
    Public Class MELVAVELDeploymentHistoryOrderScreen
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeploymentOrderScreenIdField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MELVAVELDeploymentHistoryOrderScreenCellsField As System.Collections.Generic.List(Of MELVAVELDeploymentHistoryOrderScreenCells)
        
        ''' <summary>
        ''' Unlike the menu's Nullable integers, this is a plain Integer. A value the service leaves
        ''' out therefore deserializes as 0 and cannot be told apart from a real 0. Assigning 0 to a
        ''' fresh instance raises no PropertyChanged.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NumberOfColumnsField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private OptionScreenField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PrepSequenceScreenField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ScreenIdField As System.Guid
        
        ''' <summary>
        ''' Plain Integer like NumberOfColumns, so an absent element reads back as 0, not as "not
        ''' set".
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ScreenNumberField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ShowQuantityButtonsField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TitleField As String
        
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
        ''' Identifies this screen within a deployment. Cell links carry a value of the same name,
        ''' but this setter does not update them.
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
                ' Only replacing the list instance raises PropertyChanged. Adding, removing or
                ' reordering cells in the list already held raises nothing. A PropertyChanged
                ' raised by a single cell link is not relayed by this screen either, so bindings
                ' that watch only the screen miss both kinds of change.
                If (Object.ReferenceEquals(Me.MELVAVELDeploymentHistoryOrderScreenCellsField, value) = false) Then
                    Me.MELVAVELDeploymentHistoryOrderScreenCellsField = value
                    Me.RaisePropertyChanged("MELVAVELDeploymentHistoryOrderScreenCells")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property NumberOfColumns() As Integer
            Get
                Return Me.NumberOfColumnsField
            End Get
            Set
                If (Me.NumberOfColumnsField.Equals(value) = false) Then
                    Me.NumberOfColumnsField = value
                    Me.RaisePropertyChanged("NumberOfColumns")
                End If
            End Set
        End Property
        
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
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ScreenNumber() As Integer
            Get
                Return Me.ScreenNumberField
            End Get
            Set
                If (Me.ScreenNumberField.Equals(value) = false) Then
                    Me.ScreenNumberField = value
                    Me.RaisePropertyChanged("ScreenNumber")
                End If
            End Set
        End Property
        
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
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Same contract as the menu's RaisePropertyChanged. The name must match a property of this
        ''' class exactly, and handlers run before the setter returns.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="MELVAVELDeploymentHistoryOrderScreenCells", [Namespace]:="http://schemas.datacontract.org/2004/07/NCM.Deployment.DataContracts"),  _
     System.SerializableAttribute()>  _
    Public Class MELVAVELDeploymentHistoryOrderScreenCells
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeploymentCellIdField As System.Guid
        
        ''' <summary>
        ''' Stored independently of the owning screen's DeploymentOrderScreenId. Nothing in these
        ''' classes copies or checks one against the other, so changing the screen's value leaves
        ''' every cell link's value as it was.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeploymentOrderScreenIdField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MELVAVELDeploymentHistoryCellField As MELVAVELDeploymentHistoryCell
        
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
        ''' Guid compared by value, like the other ids. A missing element leaves the default Guid in
        ''' place, and no event is raised for it.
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
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property MELVAVELDeploymentHistoryCell() As MELVAVELDeploymentHistoryCell
            Get
                Return Me.MELVAVELDeploymentHistoryCellField
            End Get
            Set
                ' Reference comparison again. Assigning a different cell object with identical
                ' contents still raises PropertyChanged. Changes made inside the held cell are not
                ' relayed through this link.
                If (Object.ReferenceEquals(Me.MELVAVELDeploymentHistoryCellField, value) = false) Then
                    Me.MELVAVELDeploymentHistoryCellField = value
                    Me.RaisePropertyChanged("MELVAVELDeploymentHistoryCell")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Same contract as the other two classes. Only the three link properties and nothing
        ''' inside the referenced cell raise through here.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
