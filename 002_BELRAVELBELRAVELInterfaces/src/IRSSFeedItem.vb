''' <summary>
''' Declares one feed post with a title, message, link, read-only browse link, publish date and
''' guid. It is comparable and cloneable and points back to its IRSSFeedItemList.
''' </summary>
Public Interface IRSSFeedItem
    Inherits ISingleBase, IComparable

#Region "Properties"
    Property Parent() As IRSSFeedItemList
    Property ID() As Integer
    Property Title() As String
    Property Message() As String
    Property Link() As String
    ReadOnly Property BrowseLink() As String
    Property PublishDate() As Date
    Property Guid() As String

#End Region

#Region "Methods"
    Function Clone() As IRSSFeedItem

#End Region

End Interface
