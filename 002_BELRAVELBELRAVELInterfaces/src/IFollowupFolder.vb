''' <summary>
''' A named folder that groups follow-ups; it holds a count of them, a link to a parent follow-up,
''' and binary stream support.
''' </summary>
Public Interface IFollowupFolder
    Inherits ISingleBase

    Property ID() As Integer
    Property Name() As String
    Property Parent() As IFollowupFolderList

    Property ParentFollowup() As IFollowup
    Property FollowupCount() As Integer

    Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As eDetailLevel)
    Sub ReadFrom(ByVal br As System.IO.BinaryReader, ByVal parent As IFollowupFolderList, ByVal parentFollowup As IFollowup)
End Interface
