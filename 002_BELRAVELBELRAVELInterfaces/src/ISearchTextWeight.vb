''' <summary>
''' Declares thirteen integer weights, one for each searchable product field such as Title, Brand,
''' Specs and Partno, plus a Save that reports success as a Boolean.
''' </summary>
Public Interface ISearchTextWeight
    Inherits ISingleBase

    Property Name() As Integer
    Property Title() As Integer
    Property Tags() As Integer
    Property Brand() As Integer
    Property SubTittle() As Integer
    Property Description() As Integer
    Property Specs() As Integer
    Property AddInfo() As Integer
    Property Keywords() As Integer
    Property Category() As Integer
    Property Partno() As Integer
    Property Attributes() As Integer
    Property Vehicle() As Integer


    Function Save() As Boolean
End Interface
