''' <summary>
''' Declares read-only arrays of the values available for each tire attribute, one array per
''' attribute, with sidewalls given as IProductTireSideWall objects.
''' </summary>
Public Interface IProductTireAvailableOptions

#Region "Properties"
    ReadOnly Property SectionWidth() As Integer()
    ReadOnly Property AspectRatio() As Single()
    ReadOnly Property Diameter() As Single()
    ReadOnly Property TireType() As String()
    ReadOnly Property SpeedRating() As String()
    ReadOnly Property LoadRange() As String()
    ReadOnly Property Sidewall() As IProductTireSideWall()
#End Region

End Interface
