''' <summary>
''' Declares an RMA folder with its eRMAFolder ID, a name, an RMA count and the date the last RMA
''' was added.
''' </summary>
Public Interface IRMAFolder
    Property ID() As eRMAFolder
    Property Name() As String
    Property RMACount() As Integer
    Property LastRMAAdded() As DateTime

    Function GetFolderID() As eRMAFolder
End Interface
