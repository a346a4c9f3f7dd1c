''' <summary>
''' Declares a read-only vehicle fitment record: year, make, model and submodel identifiers, bolt
''' pattern, hub, and offset limits, with tire and wheel sizes kept separately for front and rear.
''' This type is the argument of IsValidTire, IsValidWheel and the GetList and DiameterFilterOptions
''' overloads that take applications.
''' </summary>
Public Interface IProductWheelApplication

#Region "Properties"
    ReadOnly Property Year() As Integer
    ReadOnly Property MakeID() As Integer
    ReadOnly Property ModelID() As Integer
    ReadOnly Property SubModelName() As String
    ReadOnly Property AcesSubModelID() As Integer
    ReadOnly Property SubModelID() As Integer
    ReadOnly Property xFactor() As Integer
    ReadOnly Property BoltPattern() As IProductWheelBoltPattern
    ReadOnly Property TypeID() As Integer
    ReadOnly Property TypeName() As String
    ReadOnly Property Hub() As Single
    ReadOnly Property MinOffsetFront() As Integer
    ReadOnly Property MinOffsetRear() As Integer
    ReadOnly Property MaxOffsetFront() As Integer
    ReadOnly Property MaxOffsetRear() As Integer
    ReadOnly Property Options() As String
    ReadOnly Property Notes() As String

    ''' <summary>
    ''' The front and rear diameters are Integer while the minimum and maximum widths are Single, so
    ''' diameters here are whole numbers and widths can be fractional.
    ''' </summary>
    ReadOnly Property TireWidthFront() As Integer
    ReadOnly Property TireHeightFront() As Integer
    ReadOnly Property DiameterFront() As Integer
    ReadOnly Property MinWidthFront() As Single
    ReadOnly Property MaxWidthFront() As Single

    ReadOnly Property TireWidthRear() As Integer
    ReadOnly Property TireHeightRear() As Integer
    ReadOnly Property DiameterRear() As Integer
    ReadOnly Property MinWidthRear() As Single
    ReadOnly Property MaxWidthRear() As Single

    ReadOnly Property DisplayTextWheels() As String
    ReadOnly Property DisplayTextTires() As String

    ReadOnly Property IsStaggeredFitment() As Boolean
#End Region

End Interface
