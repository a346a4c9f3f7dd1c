''' <summary>
''' A page type record with an integer ID and a name.
''' </summary>
Public Interface ILayoutPageType
    Property ID() As Integer
    Property Name() As String
End Interface
