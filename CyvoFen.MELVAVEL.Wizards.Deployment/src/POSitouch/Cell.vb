Namespace POSitouch
    ''' <summary>
    ''' One button cell of an order screen.
    ''' </summary>
    <Serializable()> Public Class Cell
        Inherits BaseClass

        ''' <summary>
        ''' Only the number and name are set. Every Y/N flag below starts as "N", the other numbers
        ''' as 0, strings as Nothing, Guids as Guid.Empty and dates as Date.MinValue.
        ''' </summary>
        Public Sub New(ByVal number As Integer, ByVal name As String)
            CellNumber = number
            CellName = name
        End Sub

        ''' <summary>
        ''' This is the only constructor, so code cannot build a Cell with New without giving a
        ''' number and a name.
        ''' </summary>
        Public Property CellNumber As Integer
        Public Property CellName As String
        ''' <summary>
        ''' Stays Guid.Empty until a caller sets it.
        ''' </summary>
        Public Property ButtonId As Guid
        Public Property CellType As Integer
        Public Property BitMapNumber As Integer
        Public Property CellColor As Integer
        Public Property CellSize As Integer
        Public Property Customers As Integer
        Public Property InventoryNumber As Integer
        Public Property MajorCategory As Integer
        Public Property MinorCategory As Integer
        Public Property OptionRouting As Integer
        Public Property PrepCategory As Integer
        Public Property PrepSequence As Integer
        Public Property ReportingDiscount As Integer
        ''' <summary>
        ''' Quantity is Decimal, so fractional amounts are kept exactly.
        ''' </summary>
        Public Property Quantity As Decimal
        Public Property Prices As String
        Public Property TaxFlags As String
        Public Property StartDate As Date
        Public Property EndDate As Date
        ''' <summary>
        ''' Each flag marked YN is held as text, not Boolean, and every new cell starts with "N" in
        ''' all of them.
        ''' </summary>
        <YN()> Public Property Cell4IsAnOptionSet As String = "N"
        <YN()> Public Property Cell5Cell4CanBeSet As String = "N"
        <YN()> Public Property CheckFileOnly As String = "N"
        <YN()> Public Property CompDiscount As String = "N"
        <YN()> Public Property Coupon As String = "N"
        <YN()> Public Property CouponHighestFree As String = "N"
        <YN()> Public Property CoversFromAmount As String = "N"
        <YN()> Public Property EliminateFromGratuity As String = "N"
        <YN()> Public Property EliminateFromServiceCharge As String = "N"
        <YN()> Public Property EliminateFromServiceCharge2 As String = "N"
        <YN()> Public Property ExcludeFromCheck As String = "N"
        <YN()> Public Property ExcludeFromCouponValue As String = "N"
        <YN()> Public Property Exclusive As String = "N"
        <YN()> Public Property MainItem As String = "N"
        <YN()> Public Property Manager As String = "N"
        <YN()> Public Property MixModGroups As String = "N"
        <YN()> Public Property Modify As String = "N"
        <YN()> Public Property ModifyMays As String = "N"
        <YN()> Public Property MustAskSeatNumber As String = "N"
        <YN()> Public Property MustDecreasePrice As String = "N"
        <YN()> Public Property MustRepeat As String = "N"
        <YN()> Public Property PreOption As String = "N"
        <YN()> Public Property Price10IsPriceTableNumber As String = "N"
        <YN()> Public Property PrintScaleLabel As String = "N"
        <YN()> Public Property Reorder As String = "N"
        <YN()> Public Property ShowMemo As String = "N"
        <YN()> Public Property SpecialTaxes As String = "N"
        ''' <summary>
        ''' Created with each cell and read-only, so callers can fill or empty the collection but
        ''' can never replace it or set it to Nothing. The same holds for OptionGroups.
        ''' </summary>
        Public ReadOnly Property CouponGroups As New List(Of CouponGroup)
        Public ReadOnly Property OptionGroups As New PayloadList(Of OptionGroup)

        ''' <summary>
        ''' A coupon qualifier group: cells of one screen (Members) or major/minor categories.
        ''' The type number is kept as its letter, 1 = "A".
        ''' </summary>
        <Serializable()> Public Class CouponGroup
            Inherits BaseClass
            Public Sub New(ByVal type As Integer)
                ' The type number becomes a letter by adding 64: 1 gives "A" (65), 2 gives "B", 26
                ' gives "Z", and 0 would give "@".
                Me.Type = Chr(64 + type)
            End Sub
            ''' <summary>
            ''' Type holds the letter, so code reading it compares strings such as "A", not numbers.
            ''' </summary>
            Public Property Type As String
            Public Property CouponId As Guid
            Public Property ScreenNumber As Integer
            Public Property Members As String
            Public Property MajorCategory As String
            Public Property MinorCategory As String
        End Class

        <Serializable()> Public Class OptionGroup
            Inherits BaseClass
            ''' <summary>
            ''' The five arguments map one to one onto the properties, with id stored as
            ''' ButtonModifierId.
            ''' </summary>
            Public Sub New(ByVal id As Guid, ByVal type As Integer, ByVal screenNumber As Integer, ByVal cells As String, ByVal sequenceNumber As Integer)
                ButtonModifierId = id
                ' Me is needed because Visual Basic names are not case-sensitive: without it,
                ' type, screenNumber, cells and sequenceNumber would mean the parameters, each
                ' would be assigned to itself, and the properties would stay unset.
                Me.Type = type
                Me.ScreenNumber = screenNumber
                Me.Cells = cells
                Me.SequenceNumber = sequenceNumber
            End Sub
            Public Property ButtonModifierId As Guid
            Public Property Type As Integer
            Public Property ScreenNumber As Integer
            Public Property Cells As String
            Public Property SequenceNumber As Integer
        End Class
    End Class
End Namespace
