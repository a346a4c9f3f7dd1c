''' <summary>
''' Declares a configured feed with its URL, days of history, home-page flag and eRSSType. It owns
''' an IRSSFeedItemList of posts and exposes a latest post, a browse URL and the last error text.
''' </summary>
Public Interface IRSSFeed
    Inherits ISingleBaseValidator

#Region "Properties"
    Property Parent() As IRssFeedList
    Property ID() As Integer
    Property Name() As String
    Property URL() As String
    Property DaysHistory() As Integer
    Property IncludeOnHomePage() As Boolean
    Property Type() As eRSSType

    ReadOnly Property Posts() As IRSSFeedItemList
#End Region

#Region "Methods"
    Function Clone() As IRSSFeed
#End Region

    ReadOnly Property LatestPost As IRSSFeedItem
    ReadOnly Property BrowseURL As String

    ReadOnly Property LastError As String
End Interface
