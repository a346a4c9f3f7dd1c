''' <summary>
''' Declares a feed's posts, found by title or by ID. It has a LiveOnly GetList overload and a
''' CountLive next to Count, and points back to its IRSSFeed.
''' </summary>
Public Interface IRSSFeedItemList

    Function Count() As Int64
    Function CountLive() As Int64
    Function Delete(ByVal Item As IRSSFeedItem) As Boolean
    ReadOnly Property Item(ByVal Title As String) As IRSSFeedItem
    ReadOnly Property Item(ByVal ID As Integer) As IRSSFeedItem

    Function GetList() As ArrayList
    Function GetList(ByVal LiveOnly As Boolean) As ArrayList

    Function NewItem() As IRSSFeedItem


    ReadOnly Property IsDirty() As Boolean

    Property Parent() As IRSSFeed
End Interface
