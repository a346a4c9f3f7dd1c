''' <summary>
''' Collection of IDatafeedProduct entries owned by one IDatafeed, with lookup by ID or name,
''' deletion, dirty tracking and Save. NewProduct builds an entry from an IProduct and a suggested
''' margin value.
''' </summary>
Public Interface IDatafeedProductList

    Function Count() As Long
    Function Delete(ByVal Product As IDatafeedProduct) As Boolean
    ReadOnly Property Item(ByVal Id As Long) As IDatafeedProduct
    ReadOnly Property Item(ByVal Name As String) As IDatafeedProduct
    Function GetList() As ArrayList
    Function NewProduct(ByVal Product As IProduct, SuggestedMargin As Double) As IDatafeedProduct
    ReadOnly Property IsDirty() As Boolean
    Function Save() As Boolean
    Property ParentFeed As IDatafeed

    'Clone to different parent and/or grandparent
    Function Clone(ParentFeed As IDatafeed, ParentQueue As IDatafeedQueue) As IDatafeedProductList

End Interface
