Option Strict On
Option Explicit On

Namespace DeploymentService
    
    ''' <summary>
    ''' Data record for one keypad cell in deployment history. It carries the cell's settings and
    ''' its linked coupon and option groups, and notifies listeners whenever a property changes
    ''' value.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="MELVAVELDeploymentHistoryCell", [Namespace]:="http://schemas.datacontract.org/2004/07/NCM.Deployment.DataContracts"),  _
     System.SerializableAttribute()>  _
    Public Class MELVAVELDeploymentHistoryCell
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Kept out of binary serialization because it holds members the data contract serializer
        ''' received but does not map to a property. It is only carried when this object is sent
        ''' back over the data contract path.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets binary deserialization accept a stream that lacks this field and
        ''' leave it at its default rather than fail. Every field in these classes carries it except
        ''' the extension data.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BitMapNumberField As System.Nullable(Of Integer)
        
        ''' <summary>
        ''' A plain Guid, not a nullable one, so "not sent" and "sent as Guid.Empty" cannot be told
        ''' apart after deserialization.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ButtonIdField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CannotCopyToField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Cell4IsAnOptionSetField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Cell5Cell4CanBeSetField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CellColorField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CellNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CellNumberField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CellSizeField As System.Nullable(Of Integer)
        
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
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CustomersField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeploymentCellIdField As System.Guid
        
        ''' <summary>
        ''' The element type is the link class declared below. Each entry pairs a cell id with a
        ''' coupon group id and the group record itself.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MELVAVELDeploymentHistoryCellCouponGroupsField As System.Collections.Generic.List(Of MELVAVELDeploymentHistoryCellCouponGroups)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MELVAVELDeploymentHistoryCellOptionGroupsField As System.Collections.Generic.List(Of MELVAVELDeploymentHistoryCellOptionGroups)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private EliminateFromGratuityField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private EliminateFromServiceChargeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private EliminateFromServiceCharge2Field As String
        
        ''' <summary>
        ''' Left at Date.MinValue when the message omits it. Nothing here requires StartDate to be
        ''' on or before EndDate.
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
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Price10IsPriceTableNumberField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PrintScaleLabelField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private QuantityField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ReorderField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private RepeatFromQuantityField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SpecialTaxesField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StartDateField As Date
        
        ''' <summary>
        ''' Raised only when a setter stores a value that differs under that property's equality
        ''' rule, never for ExtensionData or for changes made inside a list or linked object.
        ''' </summary>
        Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Part of IExtensibleDataObject. Unknown elements from a newer contract are kept here and
        ''' written back out when this object is sent to the service again, so they are not lost on
        ''' a round trip. Setting it raises no PropertyChanged.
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
        ''' With no Name given, the element name on the wire is the property name. With no Order
        ''' given, members are written alphabetically. IsRequired defaults to False, so an element
        ''' missing from a message leaves the default: Nothing for strings, lists and nullable
        ''' numbers, Guid.Empty for Guid, and Date.MinValue for Date.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property BitMapNumber() As System.Nullable(Of Integer)
            Get
                Return Me.BitMapNumberField
            End Get
            Set
                ' Nullable equality treats two empty values as equal and an empty value as unequal
                ' to any number. Nothing to Nothing stores nothing and raises no event. Nothing to
                ' 0 stores 0 and raises the event. 0 to 0 does neither. Every Nullable(Of Integer)
                ' property below behaves the same way.
                If (Me.BitMapNumberField.Equals(value) <> True) Then
                    Me.BitMapNumberField = value
                    ' The field is assigned before the event is raised, so a handler that reads
                    ' the property sees the new value. If a handler throws, the new value is
                    ' already stored and the exception reaches the caller of the setter. Keep this
                    ' order in every setter.
                    Me.RaisePropertyChanged("BitMapNumber")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ButtonId() As System.Guid
            Get
                Return Me.ButtonIdField
            End Get
            Set
                ' Guid.Equals compares values, so assigning an equal Guid held in another variable
                ' raises no event.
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
                ' The check compares string references, not contents. A value built at runtime,
                ' such as "A" & "B", is a different reference from a literal "AB", so it is stored
                ' again and raises PropertyChanged even though the text is equal. Setting Nothing
                ' over Nothing, or passing back the exact instance read from the getter, raises
                ' nothing. Every String property below follows this same rule.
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
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CellNumber() As System.Nullable(Of Integer)
            Get
                Return Me.CellNumberField
            End Get
            Set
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
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property MELVAVELDeploymentHistoryCellCouponGroups() As System.Collections.Generic.List(Of MELVAVELDeploymentHistoryCellCouponGroups)
            Get
                ' The getter hands out the stored list itself, so every caller shares one mutable
                ' collection. The list is Nothing when the element was absent from the message,
                ' and empty when the element was present with no items. Check for Nothing before
                ' enumerating it.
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
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property MELVAVELDeploymentHistoryCellOptionGroups() As System.Collections.Generic.List(Of MELVAVELDeploymentHistoryCellOptionGroups)
            Get
                Return Me.MELVAVELDeploymentHistoryCellOptionGroupsField
            End Get
            Set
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
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property EndDate() As Date
            Get
                Return Me.EndDateField
            End Get
            Set
                ' Date.Equals compares ticks only and ignores Kind. A value with the same ticks
                ' but a different Kind (Utc against Local) counts as equal, so it is not stored:
                ' the field keeps its old Kind and no event is raised. Convert to the intended
                ' Kind before assigning if Kind matters. StartDate follows the same rule.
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
                ' No check ties MainItem to the coupon or option group lists. Each is stored
                ' independently.
                If (Object.ReferenceEquals(Me.MainItemField, value) <> True) Then
                    Me.MainItemField = value
                    Me.RaisePropertyChanged("MainItem")
                End If
            End Set
        End Property
        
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
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Quantity() As System.Nullable(Of Integer)
            Get
                Return Me.QuantityField
            End Get
            Set
                ' Nullable, so an absent quantity (Nothing) and a quantity of 0 are distinct
                ' values. Switching between them raises the event.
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
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property StartDate() As Date
            Get
                Return Me.StartDateField
            End Get
            Set
                If (Me.StartDateField.Equals(value) <> True) Then
                    Me.StartDateField = value
                    Me.RaisePropertyChanged("StartDate")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Each setter passes its own property name as a literal. The string must match the
        ''' property name exactly, or bound controls will not refresh. Renaming a property means
        ''' changing this literal too, and also the data member name on the wire.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' RaiseEvent does nothing when no handler is attached, so setters can run on a fresh
            ' instance with no listeners without failing. Handlers run synchronously on the thread
            ' that called the setter. A Windows Forms binding that listens here must therefore be
            ' updated from the UI thread.
            RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Link record between a cell and one coupon group. It notifies listeners of changes the same
    ''' way the cell record does.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="MELVAVELDeploymentHistoryCellCouponGroups", [Namespace]:="http://schemas.datacontract.org/2004/07/NCM.Deployment.DataContracts"),  _
     System.SerializableAttribute()>  _
    Public Class MELVAVELDeploymentHistoryCellCouponGroups
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Nothing here keeps this equal to the DeploymentCellId of the cell whose list holds this
        ''' entry. Whoever fills the list must set it.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeploymentCellIdField As System.Guid
        
        ''' <summary>
        ''' Nothing checks that this matches the id inside MELVAVELDeploymentHistoryCouponGroup.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeploymentCouponGroupIdField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MELVAVELDeploymentHistoryCouponGroupField As MELVAVELDeploymentHistoryCouponGroup
        
        ''' <summary>
        ''' Raised only by the setters of this class.
        ''' </summary>
        Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                ' Stored without notification, matching the other ExtensionData properties.
                Me.extensionDataField = value
            End Set
        End Property
        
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
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property MELVAVELDeploymentHistoryCouponGroup() As MELVAVELDeploymentHistoryCouponGroup
            Get
                Return Me.MELVAVELDeploymentHistoryCouponGroupField
            End Get
            Set
                ' Only assigning a different group instance raises the event. Changing properties
                ' on the current group does not notify listeners of this link.
                If (Object.ReferenceEquals(Me.MELVAVELDeploymentHistoryCouponGroupField, value) <> True) Then
                    Me.MELVAVELDeploymentHistoryCouponGroupField = value
                    Me.RaisePropertyChanged("MELVAVELDeploymentHistoryCouponGroup")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Each class has its own copy. A derived class can call it to notify listeners of its own
        ''' properties, passing the exact property name.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Link record between a cell and one option group. It keeps the same change-notification rules
    ''' as the coupon group link.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="MELVAVELDeploymentHistoryCellOptionGroups", [Namespace]:="http://schemas.datacontract.org/2004/07/NCM.Deployment.DataContracts"),  _
     System.SerializableAttribute()>  _
    Public Class MELVAVELDeploymentHistoryCellOptionGroups
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Nothing here keeps this equal to the owning cell's DeploymentCellId.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeploymentCellIdField As System.Guid
        
        ''' <summary>
        ''' Nothing checks that this matches the id inside MELVAVELDeploymentHistoryOptionGroup.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeploymentOptionGroupIdField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MELVAVELDeploymentHistoryOptionGroupField As MELVAVELDeploymentHistoryOptionGroup
        
        ''' <summary>
        ''' Raised only by the setters of this class.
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
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property MELVAVELDeploymentHistoryOptionGroup() As MELVAVELDeploymentHistoryOptionGroup
            Get
                Return Me.MELVAVELDeploymentHistoryOptionGroupField
            End Get
            Set
                ' Reference comparison, so only swapping in a different option group instance
                ' raises the event.
                If (Object.ReferenceEquals(Me.MELVAVELDeploymentHistoryOptionGroupField, value) <> True) Then
                    Me.MELVAVELDeploymentHistoryOptionGroupField = value
                    Me.RaisePropertyChanged("MELVAVELDeploymentHistoryOptionGroup")
                End If
            End Set
        End Property
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
