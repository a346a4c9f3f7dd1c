''' <summary>
''' Holds the questions of one FAQ category, creates new ones and looks them up by integer ID
''' through the default indexer.
''' </summary>
Public Interface IFAQQuestionList

    Function NewQuestion() As IFAQQuestion
    ReadOnly Property IsDirty() As Boolean
    Property GetList() As ArrayList
    Default ReadOnly Property Item(ByVal ID As Integer) As IFAQQuestion
    ReadOnly Property Count() As Integer
    Property Parent() As IFAQCategory
End Interface
