Option Strict On
Option Explicit On

Imports System

Namespace DeploymentService
    
    ''' <summary>
    ''' Name and the contract namespace fix the wire identity. The .NET class name and the Visual
    ''' Basic namespace can change without effect, but editing either attribute value stops the
    ''' service's elements from matching this type. Serializable is applied as well, so binary
    ''' formatters work on the private fields while DataContractSerializer goes through the
    ''' DataMember properties. The type is marked tool-generated, and edits here are replaced when
    ''' the reference is regenerated. DebuggerStepThrough makes the debugger step over these
    ''' accessors.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="MELVAVELDeploymentHistoryItemUpdate", [Namespace]:="http://schemas.datacontract.org/2004/07/NCM.Deployment.DataContracts"),  _
     System.SerializableAttribute()>  _
    Public Class MELVAVELDeploymentHistoryItemUpdate
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' NonSerialized means binary formatting of this object drops the captured unknown members.
        ''' They survive only a DataContractSerializer round trip.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets a binary formatter read a stream that lacks this field without
        ''' throwing. The field then keeps its default: an empty Guid here, and Nothing for the
        ''' Nullable and String fields. DataContractSerializer ignores this attribute.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeploymentItemUpdateIdField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ItemIdField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ItemNumberField As System.Nullable(Of Integer)
        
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
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' A Guid cannot be Nothing. A missing element leaves the field at its default value, which
        ''' cannot be told apart from that same value sent on purpose. DataContractSerializer fills
        ''' a new instance through this setter. No handler is attached to a freshly read object, so
        ''' deserialization raises no events.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DeploymentItemUpdateId() As System.Guid
            Get
                Return Me.DeploymentItemUpdateIdField
            End Get
            Set
                ' The field is assigned before the event is raised, so handlers that read the
                ' property see the new value. An equal value does nothing: no assignment and no
                ' event.
                If (Me.DeploymentItemUpdateIdField.Equals(value) <> true) Then
                    Me.DeploymentItemUpdateIdField = value
                    Me.RaisePropertyChanged("DeploymentItemUpdateId")
                End If
            End Set
        End Property
        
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
        ''' ItemNumber is nullable, unlike ItemId. A missing number stays Nothing and can be told
        ''' apart from zero.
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
        ''' EmitDefaultValue keeps its default of True, so a Nothing price is still written, as a
        ''' nil element, and not left out.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Price1() As System.Nullable(Of Decimal)
            Get
                Return Me.Price1Field
            End Get
            Set
                ' Nullable(Of Decimal).Equals compares numeric value, so Nothing matches only
                ' Nothing and 1.0 matches 1.00. Setting 1.00 while 1.0 is stored keeps the old
                ' field, including its scale, and raises no event. Code that depends on trailing
                ' zeros cannot use this setter to change them.
                If (Me.Price1Field.Equals(value) <> true) Then
                    Me.Price1Field = value
                    Me.RaisePropertyChanged("Price1")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' No DataMember sets Order, so the serializer writes members in ordinal name order:
        ''' Price1, Price10, Price2 through Price9. Declaration order has no effect on the message.
        ''' DataContractSerializer reads elements in that same sequence, and an element out of
        ''' sequence is not bound to its member. Setting Order or renaming a property changes the
        ''' sequence.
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
        ''' ExtensionData holds elements this contract does not define, so a record read from the
        ''' service and sent back keeps them. It is not a DataMember, and its setter raises no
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
        ''' Every setter calls this with a literal name. The string must match the property name
        ''' exactly, or bindings on that property do not refresh. It is Protected so a derived class
        ''' can raise the event for its own members.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' PropertyChangedEvent is the hidden backing field Visual Basic creates for the
            ' PropertyChanged event. The delegate is copied to a local first, so if another thread
            ' removes the last handler between the test and the call, a null delegate is never
            ' invoked.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                ' Handlers run synchronously on the setter's thread. An exception from a handler
                ' leaves the property setter after the field has already changed.
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' The wire identity is fixed by Name and the contract namespace, the same as for the update
    ''' record. Both records carry ItemId, ItemNumber and Price1 through Price10, with the same
    ''' types and the same comparison rules in their setters.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="MELVAVELDeploymentHistoryMenuItem", [Namespace]:="http://schemas.datacontract.org/2004/07/NCM.Deployment.DataContracts"),  _
     System.SerializableAttribute()>  _
    Public Class MELVAVELDeploymentHistoryMenuItem
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Binary formatting drops this field, so unknown members survive only a
        ''' DataContractSerializer round trip.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' A binary stream without this field still deserializes. The field is left Nothing, which
        ''' is also how every OptionalField here behaves when its field is missing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AlternateItemNumberField As System.Nullable(Of Integer)
        
        ''' <summary>
        ''' String fields have no default value. A missing Barcode stays Nothing, not an empty
        ''' string, so code that reads it has to handle Nothing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BarcodeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CostField As System.Nullable(Of Decimal)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CostFromRecipeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CoversField As System.Nullable(Of Decimal)
        
        ''' <summary>
        ''' A missing DeploymentMenuItemId leaves the Guid at its default. Nothing in this type
        ''' checks whether the identifier is set.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeploymentMenuItemIdField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DescriptionField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DiscountFlag1Field As String
        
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
        ''' StartDate and EndDate are independent nullable values. Nothing in this type orders them
        ''' or checks one against the other.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private EndDateField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ExtendedDescriptionField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ItemIdField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ItemNumberField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MajorCategoryField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MasterItemField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MinorCategoryField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PointsField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PrepMinsField As System.Nullable(Of Integer)
        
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
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ReportSeqField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StartDateField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TaxFlag1Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TaxFlag2Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TaxFlag3Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TaxFlag4Field As String
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Like the other Integer members, this is nullable, so Nothing means the element was
        ''' absent or nil, not zero.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property AlternateItemNumber() As System.Nullable(Of Integer)
            Get
                Return Me.AlternateItemNumberField
            End Get
            Set
                If (Me.AlternateItemNumberField.Equals(value) <> true) Then
                    Me.AlternateItemNumberField = value
                    Me.RaisePropertyChanged("AlternateItemNumber")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Barcode() As String
            Get
                Return Me.BarcodeField
            End Get
            Set
                ' Strings are compared by reference, not by content. Assigning a different String
                ' instance with the same text still replaces the field and raises PropertyChanged,
                ' so a bound screen can see a change where the text did not differ. Assigning
                ' Nothing over Nothing is the one case that raises nothing.
                If (Object.ReferenceEquals(Me.BarcodeField, value) <> true) Then
                    Me.BarcodeField = value
                    Me.RaisePropertyChanged("Barcode")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Cost() As System.Nullable(Of Decimal)
            Get
                Return Me.CostField
            End Get
            Set
                If (Me.CostField.Equals(value) <> true) Then
                    Me.CostField = value
                    Me.RaisePropertyChanged("Cost")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CostFromRecipe() As String
            Get
                Return Me.CostFromRecipeField
            End Get
            Set
                ' The same reference test applies to every String setter in this record, including
                ' CostFromRecipe and all the DiscountFlag and TaxFlag members. Equal text in a new
                ' instance still raises PropertyChanged.
                If (Object.ReferenceEquals(Me.CostFromRecipeField, value) <> true) Then
                    Me.CostFromRecipeField = value
                    Me.RaisePropertyChanged("CostFromRecipe")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Covers() As System.Nullable(Of Decimal)
            Get
                Return Me.CoversField
            End Get
            Set
                ' Covers is a Decimal, so 2 and 2.00 count as equal, and the stored scale is kept.
                If (Me.CoversField.Equals(value) <> true) Then
                    Me.CoversField = value
                    Me.RaisePropertyChanged("Covers")
                End If
            End Set
        End Property
        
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
        Public Property DiscountFlag1() As String
            Get
                Return Me.DiscountFlag1Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.DiscountFlag1Field, value) <> true) Then
                    Me.DiscountFlag1Field = value
                    Me.RaisePropertyChanged("DiscountFlag1")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Ordinal name order puts DiscountFlag10 through DiscountFlag15 on the wire before
        ''' DiscountFlag2, whatever the declaration order.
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
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property EndDate() As System.Nullable(Of Date)
            Get
                Return Me.EndDateField
            End Get
            Set
                ' DateTime equality compares ticks only and ignores Kind. A value with the same
                ' ticks but a different Kind, such as Utc against a stored Local, counts as no
                ' change. The stored Kind stays and no event fires.
                If (Me.EndDateField.Equals(value) <> true) Then
                    Me.EndDateField = value
                    Me.RaisePropertyChanged("EndDate")
                End If
            End Set
        End Property
        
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
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Price1() As System.Nullable(Of Decimal)
            Get
                Return Me.Price1Field
            End Get
            Set
                If (Me.Price1Field.Equals(value) <> true) Then
                    Me.Price1Field = value
                    Me.RaisePropertyChanged("Price1")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Price10 is written straight after Price1 in the message.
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
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property StartDate() As System.Nullable(Of Date)
            Get
                Return Me.StartDateField
            End Get
            Set
                ' The same tick-only comparison as EndDate applies, so a change that only alters
                ' Kind is not stored.
                If (Me.StartDateField.Equals(value) <> true) Then
                    Me.StartDateField = value
                    Me.RaisePropertyChanged("StartDate")
                End If
            End Set
        End Property
        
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
        ''' ExtensionData carries service elements this class does not declare, so sending a record
        ''' back keeps them. It is not a DataMember, and setting it raises no event.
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
        ''' The name string must match the property name exactly for bound controls to refresh.
        ''' Handlers run synchronously, after the field has already changed.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' The handler delegate is read into a local once, so a handler removed concurrently
            ' cannot turn the call into a null invocation.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
End Namespace
