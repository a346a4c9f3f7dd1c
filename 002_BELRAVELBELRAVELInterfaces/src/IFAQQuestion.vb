''' <summary>
''' Describes one FAQ entry: its question and answer text, its display order and the question list
''' that owns it.
''' </summary>
Public Interface IFAQQuestion
    Inherits ISingleBase

    Property ID() As Integer
    Property Question() As String
    Property Answer() As String
    Property Parent() As IFAQQuestionList
    Property DisplayOrder() As Integer
End Interface
