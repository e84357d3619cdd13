''' <summary>
''' Holds the settings for one deployment export: the restaurant number, content type, export path,
''' export time and creation time. CreateDateTime is filled in lazily. The first read of it stores
''' DateTime.Now if it was never set, and later reads return that same value. The copy constructor
''' and the all-values constructor exist so a wizard can clone or build a complete set of
''' parameters.
''' </summary>
Public Class DeployParametersObject

#Region " Private Attributes "

  ''' <summary>
  ''' A time-only VB date literal has the date 1/1/0001, so this equals DateTime.MinValue and serves
  ''' as the "not yet set" marker.
  ''' </summary>
  Private _createDateTime As DateTime = # 12:00:00 AM #
  Private _restaurantNumber As String = ""
  Private _exportDateTime As DateTime = # 12:00:00 AM #

#End Region

#Region " Public Properties "

  ''' <summary>
  ''' The first read after construction fixes the value permanently. An explicit MinValue passed to
  ''' the five-argument constructor is also replaced here on first read.
  ''' </summary>
  Public ReadOnly Property CreateDateTime As DateTime
    Get
      If _createDateTime = # 12:00:00 AM # Then
        _createDateTime = DateTime.Now
      End If
      Return _createDateTime
    End Get
  End Property

  Public Property RestaurantNumber As String
    Get
      Return _restaurantNumber
    End Get
    Set(ByVal value As String)
      _restaurantNumber = value
    End Set
  End Property

  Public Property ExportDateTime As DateTime
    Get
      Return _exportDateTime
    End Get
    Set(ByVal value As DateTime)
      _exportDateTime = value
    End Set
  End Property

  Public Property ContentType As String

  Public Property ExportPath As String

#End Region

#Region " Constructor "

  Public Sub New()
    'empty constructor
  End Sub

  Public Sub New(ByVal originalObject As DeployParametersObject)
    ' Reading the property rather than the field forces the original's lazy timestamp to be
    ' stamped first, so both objects share one creation time.
    _createDateTime = originalObject.CreateDateTime
    _restaurantNumber = originalObject.RestaurantNumber
    _exportDateTime = originalObject.ExportDateTime
    ' _contentType and _exportPath are the compiler-generated backing fields of the
    ' auto-implemented properties.
    _contentType = originalObject.ContentType
    _exportPath = originalObject.ExportPath
  End Sub

  Public Sub New(ByVal createDateTime As DateTime, _
                 ByVal restaurantNumber As Integer, _
                 ByVal exportDateTime As DateTime, _
                 ByVal contentType As String, _
                 ByVal exportPath As String)
    _createDateTime = createDateTime
    ' The Integer is implicitly converted to its decimal text, so 42 is stored as "42".
    _restaurantNumber = restaurantNumber
    _exportDateTime = exportDateTime
    _contentType = contentType
    _exportPath = exportPath
  End Sub

#End Region

End Class
