''' <summary>
''' Declares a wheel finish option with an integer ID, a name and a display order.
''' </summary>
Public Interface IProductWheelFinish

#Region "Properties"
    Property ID() As Integer
    Property Name() As String
    Property DisplayOrder() As Integer
#End Region

End Interface
