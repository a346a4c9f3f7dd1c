''' <summary>
''' A tag holding a String value and an Integer condition code, which ConditionText gives as text.
''' </summary>
Public Interface IProductFilterTag
    Inherits ISingleBase

    Property ID() As Integer
    Property Value() As String
    Property Condition() As Integer
    ReadOnly Property ConditionText() As String

End Interface
