''' <summary>
''' Tab button with a name, custom name, activation flag, display order, a read-only must-be-active
''' flag, a raw definition and a web ID.
''' </summary>
Public Interface ITabButton
    Property Name() As String
    Property CustomName() As String
    Property Activated() As Boolean
    Property DisplayOrder() As Integer
    ReadOnly Property IsMustBeActive() As Boolean
    ReadOnly Property RawDefinition() As String
    ReadOnly Property WebID() As String
End Interface
