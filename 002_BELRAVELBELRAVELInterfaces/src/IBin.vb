''' <summary>
''' Declares a named bin that can be validated and belongs to an IBinList.
''' </summary>
Public Interface IBin
    Inherits ISingleBaseValidator

    Property ID() As Integer
    Property Name() As String
    Property Parent() As IBinList

End Interface
