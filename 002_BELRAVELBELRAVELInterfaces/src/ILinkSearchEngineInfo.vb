''' <summary>
''' Declares lazily loaded search engine data for one ILink, with IsLoaded beside Load.
''' </summary>
Public Interface ILinkSearchEngineInfo

    ReadOnly Property IsLoaded() As Boolean
    Property Parent() As ILink
    Function Load() As Boolean
End Interface
