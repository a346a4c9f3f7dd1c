''' <summary>
''' Top of the filter hierarchy: it holds categories, which hold filters, which hold options. It is
''' loaded either from storage or from an ArrayList of categories, and saved back with Save.
''' FindCategoryByFilterID, FindFilter and FindFilterByOptionID each take an Integer ID from a lower
''' level and return a category or a filter.
''' </summary>
Public Interface IProductFilterCatList
    Function Count() As Long
    Function Delete(ByVal Category As IProductFilterCat) As Boolean
    Default ReadOnly Property Item(ByVal Name As String) As IProductFilterCat
    Default ReadOnly Property Item(ByVal Id As Long) As IProductFilterCat

    Function Load() As Boolean
    Function Load(ByVal Categories As System.Collections.ArrayList) As Boolean
    Function Save() As Boolean
    Function GetList() As System.Collections.ArrayList
    ReadOnly Property Website() As IWebsite
    Function NewCategory() As IProductFilterCat
    ReadOnly Property IsDirty() As Boolean
    ReadOnly Property IsDirtyLocal() As Boolean
    Function FindCategoryByFilterID(ByVal FilterID As Integer) As IProductFilterCat
    Function FindFilter(ByVal FilterID As Integer) As IProductFilter
    Function FindFilterByOptionID(ByVal OptionID As Integer) As IProductFilter
    Function ResetLocalStatus(ByVal NewState As eStatus) As Boolean
    Function ResetStatus(ByVal NewState As eStatus) As Boolean
    Function RemapAutoTags() As Boolean
End Interface
