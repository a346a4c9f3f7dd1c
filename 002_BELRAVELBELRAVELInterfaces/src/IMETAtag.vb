''' <summary>
''' Declares one named META tag value that knows its owning list and can Clone itself.
''' </summary>
Public Interface IMETAtag
    Property ID() As Int32
    Property Name() As String
    Property Value() As String
    Property Parent() As IMETAtagList

    Function Clone() As IMETAtag
End Interface
