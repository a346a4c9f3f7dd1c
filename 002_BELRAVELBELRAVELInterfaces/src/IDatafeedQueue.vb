''' <summary>
''' A queued job holding an IDatafeed, an IDatafeedProductList, create and cancel dates, and
''' progress as both a number and text. RefreshProgress and CancelJob return Boolean outcomes.
''' </summary>
Public Interface IDatafeedQueue

    Property ID() As Integer
    ReadOnly Property Datafeed As IDatafeed
    Property CreateDate() As DateTime
    Property Products As IDatafeedProductList
    Property Parent As IDatafeedQueueList

    Property CancelDate() As DateTime
    ReadOnly Property IsDirty() As Boolean
    ReadOnly Property ProgressValue As Double
    ReadOnly Property ProgressDescription As String

    Function CancelJob() As Boolean
    Function RefreshProgress() As Boolean

End Interface
