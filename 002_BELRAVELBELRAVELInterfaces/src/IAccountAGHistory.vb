''' <summary>
''' A history entry with create and start dates, a product, an auction count and a service.
''' </summary>
Public Interface IAccountAGHistory
    Property CreateDate() As Date
    Property StartDate() As Date
    Property Product() As IProduct
    Property NumberOfAuctions() As Integer
    Property Service() As IAccountAGService
End Interface
