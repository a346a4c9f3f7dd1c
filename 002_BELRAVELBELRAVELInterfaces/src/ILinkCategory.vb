''' <summary>
''' Declares a link category that can nest: ParentCategory and ChildCategories form a tree, and
''' Parent ties each node to its ILinkCategoryList. Links come either through the Links property or
''' from GetLinks filtered by exchange type, and IsLinksLoaded is exposed beside them. Because it
''' inherits IComparable, ArrayList.Sort and Array.Sort can order categories without a separate
''' comparer.
''' </summary>
Public Interface ILinkCategory
    Inherits ISingleBase
    Inherits IComparable

    Property Parent() As ILinkCategoryList
    Property ParentCategory() As ILinkCategory
    Property ChildCategories() As ArrayList
    ''' <summary>
    ''' A read-only overload beside the settable ArrayList form that takes a column and a column
    ''' count and returns a typed array instead of an ArrayList.
    ''' </summary>
    ReadOnly Property ChildCategories(ByVal Column As Integer, ByVal TotalColumns As Integer) As ILinkCategory()
    Property ID() As Integer
    Property Name() As String
    Function GetLinks(ByVal type As eLinkExchangeType) As ILinkList
    Property Website() As IWebsite
    Function NewSubCategory() As ILinkCategory

    Property Links() As ILinkList
    ReadOnly Property IsLinksLoaded() As Boolean
    ReadOnly Property TotalLinks() As Integer
    ReadOnly Property AllLinks() As ILink()
End Interface

Public Interface ILinkCategoryList
    Function Count() As Int64

    ReadOnly Property [Item](ByVal name As String) As ILinkCategory
    ReadOnly Property [Item](ByVal id As Int64) As ILinkCategory

    Function Load(ByVal IncludeLinks As Boolean) As Boolean
    ''' <summary>
    ''' The second overload adds a flag for reciprocal links, which the one-argument form does not
    ''' take.
    ''' </summary>
    Function Load(ByVal IncludeLinks As Boolean, ByVal IncludeRecipricalLinks As Boolean) As Boolean
    Function Delete(ByVal Category As ILinkCategory) As Boolean
    Function Save() As Boolean

    Function GetList() As ArrayList

    ReadOnly Property IsDirty() As Boolean

    Function NewCategory() As ILinkCategory

    Property Website() As IWebsite
    Function Clone() As ILinkCategoryList

    ReadOnly Property TotalLinks() As Integer

    ''' <summary>
    ''' GetList has three forms: an untyped ArrayList, a typed array for one column of TotalColumns,
    ''' and a single category by integer index.
    ''' </summary>
    Function GetList(ByVal Column As Integer, ByVal TotalColumns As Integer) As ILinkCategory()
    Function GetList(ByVal Index As Integer) As ILinkCategory
    ReadOnly Property AllLinks() As ILink()

End Interface
