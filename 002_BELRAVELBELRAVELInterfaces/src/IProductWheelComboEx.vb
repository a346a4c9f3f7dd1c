''' <summary>
''' Has the same shape as IProductWheelCombo, but its four wheel and tire slots are DataRow objects
''' instead of IProductWheel and IProductTire instances, so callers read the fields from the rows'
''' columns.
''' </summary>
Public Interface IProductWheelComboEx

#Region "Properties"
    ReadOnly Property FrontWheel() As DataRow
    ReadOnly Property RearWheel() As DataRow
    ReadOnly Property FrontTire() As DataRow
    ReadOnly Property RearTire() As DataRow

    ReadOnly Property PartNo() As String
    ReadOnly Property ID() As String
    ReadOnly Property Description() As String
    ReadOnly Property SideNote() As String
    ReadOnly Property Options() As String
    ReadOnly Property Price() As Double
#End Region

End Interface
