''' <summary>
''' Declares a store of popular search words held as DataRows. The default property is keyed by
''' ePopularSearchType, so obj(type) returns that type's rows. It also has calls to add, remove,
''' save, tag and reindex words.
''' </summary>
Public Interface IPopularSearchKeywords
    Function Load() As Boolean
    Function AddNewWord(ByVal Word As String) As DataRow
    Function RemoveWord(ByVal Word As String, ByVal IsCustom As Boolean) As Boolean
    Function IsWordExists(ByVal Word As String) As Boolean

    Default ReadOnly Property Items(ByVal Type As ePopularSearchType) As DataRow()
    Function SaveWord(ByVal R As DataRow) As Boolean
    Function AddSearchTags(ByVal R As DataRow, ByVal SearchTag As String) As Boolean

    Function ReindexProductsKeywords(ByVal R As DataRow) As Boolean
    Function GetSearchRelevancyRanking(ByVal SearchQuery As Integer) As DataTable

End Interface
