''' <summary>
''' A minimal folder record with a numeric id and a name.
''' </summary>
Public Interface IFolder
    Property folderID() As Integer
    Property Name() As String
End Interface
