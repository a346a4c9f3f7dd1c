''' <summary>
''' Holds the keywords of a website, loaded by search engine id, edited and saved as a batch, and
''' exported to a named file.
''' </summary>
Public Interface IKeywordList
    Function Count() As Long
    Default ReadOnly Property Item(ByVal name As String) As IKeyword
    Default ReadOnly Property Item(ByVal id As Long) As IKeyword

    Function Load(ByVal engineID As Integer) As Boolean
    Function Delete(ByVal Keyword As IKeyword) As Boolean
    Function Save() As Boolean
    Function GetList() As ArrayList
    ReadOnly Property IsDirty() As Boolean
    Function NewKeyword() As IKeyword
    Property Website() As IWebsite

    Function Export(ByVal Filename As String) As Boolean
End Interface
