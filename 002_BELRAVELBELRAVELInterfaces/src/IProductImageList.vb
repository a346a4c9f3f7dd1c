''' <summary>
''' Collection of images that can belong to a product, an option choice, a car application, a tire
''' or a wheel, with one Parent property per owner kind. Images are reached by ID, or by name with
''' optional inclusion of deleted entries.
''' </summary>
Public Interface IProductImageList
    Property ParentProduct() As IProduct
    Property ParentOptionChoice() As IProductOptionChoice
    Property ParentCarApp() As IProductCarApp
    Property ParentTire() As IProductTire
    Property ParentWheel() As IProductWheel
    ReadOnly Property IsDirty() As Boolean
    ReadOnly Property IsDirtyLocal() As Boolean
    Function Count() As Long
    Function Delete(ByVal Image As IProductImage) As Boolean
    Default ReadOnly Property Item(ByVal Name As String) As IProductImage
    Default ReadOnly Property Item(ByVal Name As String, ByVal IncludeDeleted As Boolean) As IProductImage
    Default ReadOnly Property Item(ByVal Id As Long) As IProductImage
    Function GetList() As System.Collections.ArrayList
    Function NewImage() As IProductImage
    ReadOnly Property URL() As String
    ''' <summary>
    ''' ResetLocalStatus has one overload per owner kind, picked by the static type of the second
    ''' argument. A bare Nothing there matches several overloads, so the compiler cannot choose one.
    ''' </summary>
    Function ResetLocalStatus(ByVal NewState As eStatus, ByVal ParentProduct As IProduct) As Boolean
    Function ResetLocalStatus(ByVal NewState As eStatus, ByVal ParentOptionChoice As IProductOptionChoice) As Boolean
    Function ResetLocalStatus(ByVal NewState As eStatus, ByVal ParentCarApp As IProductCarApp) As Boolean
    Function ResetLocalStatus(ByVal NewState As eStatus, ByVal ParentTire As IProductTire) As Boolean
    Function ResetLocalStatus(ByVal NewState As eStatus, ByVal ParentWheel As IProductWheel) As Boolean
    ReadOnly Property DuplicateFound() As Boolean
End Interface
