''' <summary>
''' Declares the pattern collection, loaded and saved as a whole. Its default Item property lets
''' callers index the list directly by Int64 id.
''' </summary>
Public Interface IRedirectPatternList

    Function Count() As Int64

    Default ReadOnly Property Item(ByVal id As Int64) As IRedirectPattern

    Function Load() As Boolean
    Function Save() As Boolean

    Function GetList() As ArrayList

    ReadOnly Property IsDirty() As Boolean

    Function NewPattern() As IRedirectPattern

End Interface
