''' <summary>
''' Collection of IDatafeedQueue jobs under an IDatafeedList. AddQueue builds a new job from a
''' source feed and a product list and returns it.
''' </summary>
Public Interface IDatafeedQueueList

    Function Count() As Long
    Function Delete(ByVal Queue As IDatafeedQueue) As Boolean
    ReadOnly Property Item(ByVal Id As Long) As IDatafeedQueue
    Function GetList() As ArrayList
    Function AddQueue(ByVal SourceFeed As IDatafeed, ByVal ProductList As IDatafeedProductList) As IDatafeedQueue
    ReadOnly Property IsDirty() As Boolean
    Property Parent As IDatafeedList

End Interface
