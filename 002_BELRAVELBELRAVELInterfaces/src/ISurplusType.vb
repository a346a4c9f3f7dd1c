''' <summary>
''' Surplus type with an enum ID, its text and a color string.
''' </summary>
Public Interface ISurplusType
    Property ID() As eSurplusType
    Property Type() As String
    Property Color() As String
End Interface
