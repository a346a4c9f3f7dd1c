''' <summary>
''' Declares a bolt pattern as an integer lug count and a Single circle value.
''' </summary>
Public Interface IProductWheelBoltPattern

#Region "Properties"
    Property Lugs() As Integer
    Property Circle() As Single
#End Region

End Interface
