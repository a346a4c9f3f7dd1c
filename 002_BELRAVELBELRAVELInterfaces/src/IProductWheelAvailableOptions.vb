''' <summary>
''' Declares read-only arrays of the wheel attribute values available for selection, with bolt
''' patterns and finishes given as objects.
''' </summary>
Public Interface IProductWheelAvailableOptions

#Region "Properties"
    ReadOnly Property Diameter() As Single()
    ReadOnly Property Width() As Single()
    ReadOnly Property BoltPattern() As IProductWheelBoltPattern()
    ReadOnly Property HubBore() As Single()
    ReadOnly Property Finish() As IProductWheelFinish()
#End Region

End Interface
