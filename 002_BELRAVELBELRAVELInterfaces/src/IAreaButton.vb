''' <summary>
''' Declares a rectangular linked button area with text and a target. It exposes read-only CSS and
''' HTML target output, with separate size and location setters.
''' </summary>
Public Interface IAreaButton
    Property Position() As Rectangle
    Property URL() As String
    Property Target() As eSiteButtonTarget
    Property Text() As String

    ReadOnly Property CSS() As String
    ReadOnly Property TargetHTML() As String

    Sub SetSize(ByVal Width As Integer, ByVal Height As Integer)
    Sub SetLocation(ByVal Left As Integer, ByVal Top As Integer)

End Interface
