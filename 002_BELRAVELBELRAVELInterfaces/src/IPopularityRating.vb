''' <summary>
''' Declares a popularity rating as a settable Integer ID and Name.
''' </summary>
Public Interface IPopularityRating

    Property ID() As Integer
    Property Name() As String

End Interface
