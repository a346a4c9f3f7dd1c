''' <summary>
''' One filter within an IProductFilterList. It holds its own IProductFilterOptionList through
''' Options, a link to an IProductSpec, and a generic list of tags. Because it inherits IComparable,
''' ArrayLists of filters sort without a comparer.
''' </summary>
Public Interface IProductFilter
    Inherits ISingleBase, IComparable
    Property ID() As Integer
    Property Parent() As IProductFilterList 'Reference to the DataAccess.ProductFilterList
    Property ParentSpecification() As IProductSpec
    Property Name() As String
    Property Options() As IProductFilterOptionList
    Property productCount() As Integer
    ReadOnly Property IsDirtyLocal() As Boolean
    Function ResetLocalStatus(ByVal NewState As eStatus, ByVal Parent As IProductFilterList) As Boolean
    Function ResetStatus(ByVal NewState As eStatus, ByVal Parent As IProductFilterList) As Boolean

    ReadOnly Property Tags() As Generic.List(Of IProductFilterTag)

    Property DisplayOrder() As Integer
End Interface
