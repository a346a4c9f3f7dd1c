' Exposes a news feed as an array of items, with a settable IConfigMgr, a feed URL and a Twitter
' URL. Each item carries a title, description, publish time, extra text and a Uri link.
Imports BELRAVEL

Public Interface INews

    ReadOnly Property Items() As INewsItem()

    Property Configuration() As IConfigMgr
    ReadOnly Property URL() As String
    ReadOnly Property TwitterURL() As String

End Interface

Public Interface INewsItem

    Property Title() As String
    Property Description() As String
    Property PublishDate() As DateTime

    Property AdditionalInfo() As String
    Property URL() As System.Uri

End Interface
