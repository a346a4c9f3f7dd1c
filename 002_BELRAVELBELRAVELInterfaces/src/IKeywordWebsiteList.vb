''' <summary>
''' Loads, looks up, creates, deletes and saves keyword websites; NewWebsite needs the name at
''' creation because Name is read-only on IKeywordWebsite.
''' </summary>
Public Interface IKeywordWebsiteList
    Function Count() As Long
    Default ReadOnly Property Item(ByVal name As String) As IKeywordWebsite
    Default ReadOnly Property Item(ByVal id As Long) As IKeywordWebsite

    Function Load() As Boolean
    Function Delete(ByVal Website As IKeywordWebsite) As Boolean
    Function Save() As Boolean
    Function GetList() As ArrayList
    ReadOnly Property IsDirty() As Boolean
    Function NewWebsite(ByVal name As String) As IKeywordWebsite
End Interface
