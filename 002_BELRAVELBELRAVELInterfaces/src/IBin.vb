''' <summary>
''' Storage bins. Count and the other common list members come from IListBase.
''' </summary>
Public Interface IBinList
    Inherits IListBase

    Function Load() As Boolean
    Default ReadOnly Property Item(ByVal id As Long) As IBin
    Function GetList() As System.Collections.ArrayList
    Function NewBin() As IBin

    ReadOnly Property IsDirty() As Boolean
End Interface


''' <summary>
''' A single bin with validation from ISingleBaseValidator.
''' </summary>
Public Interface IBin
    Inherits ISingleBaseValidator

    Property ID() As Integer
    Property Name() As String
    Property Parent() As IBinList

End Interface
