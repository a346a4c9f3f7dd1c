''' <summary>
''' Declares a read-only pairing of front and rear wheels with front and rear tires. It adds a part
''' number, a string ID, text fields and one Price, and is the type returned by the GetList
''' overloads that take an application.
''' </summary>
Public Interface IProductWheelCombo

#Region "Properties"
    ReadOnly Property FrontWheel() As IProductWheel
    ReadOnly Property RearWheel() As IProductWheel
    ReadOnly Property FrontTire() As IProductTire
    ReadOnly Property RearTire() As IProductTire

    ReadOnly Property PartNo() As String
    ReadOnly Property ID() As String
    ReadOnly Property Description() As String
    ReadOnly Property SideNote() As String
    ReadOnly Property Options() As String
    ReadOnly Property Price() As Double
#End Region

End Interface
