''' <summary>
''' Maps a website page type to a String Pattern under an ID, inheriting ISingleBaseValidator.
''' </summary>
Public Interface IPageMapping
    Inherits ISingleBaseValidator

    Property [ID]() As Integer
    Property Type() As eWebsitePage
    Property Pattern() As String
End Interface
