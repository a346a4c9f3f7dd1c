''' <summary>
''' Provide the Get/Set property and query for the data
''' </summary>
Public Interface IFAQCategory
    Property ID() As Integer
    Property Parent As IFAQCategoryList
    Property Name() As String
    Property DisplayOrder() As Integer

    ''' <summary>
    ''' IsDrity is read-only.
    ''' </summary>
    ReadOnly Property IsDrity As Boolean

    ''' <summary>
    ''' Questions has no setter, so its contents change through IFAQQuestionList.
    ''' </summary>
    ReadOnly Property Questions() As IFAQQuestionList
End Interface
