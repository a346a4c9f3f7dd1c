''' <summary>
''' Declares a collection of IRSSFeed items with three Load overloads, name- and ID-keyed default
''' indexers, NewFeed and Delete, and a Boolean Save next to a read-only IsDirty flag.
''' </summary>
Public Interface IRssFeedList
    Function Count() As Long
    Function Delete(ByVal Feed As IRSSFeed) As Boolean

    Default ReadOnly Property Item(ByVal Name As String) As IRSSFeed
    Default ReadOnly Property Item(ByVal ID As Integer) As IRSSFeed

    Function Load() As Boolean
    Function Load(ByVal CustomOnly As Boolean) As Boolean
    Function Load(ByVal FeedID As Integer) As Boolean

    Function GetList() As ArrayList
    Function GetListLive() As ArrayList
    Function GetListLive(ByVal TopRecentCount As Integer) As ArrayList
    Function NewFeed() As IRSSFeed

    ReadOnly Property IsDirty() As Boolean

    Function Save() As Boolean

End Interface
