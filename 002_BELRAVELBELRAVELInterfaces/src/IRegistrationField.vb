''' <summary>
''' Declares a registration form field with a string ID, an eDataType, restriction text, selected
''' and required flags, allowed values and a description. Clone returns Object, so callers cast the
''' copy.
''' </summary>
Public Interface IRegistrationField
    Property ID() As String
    Property Name() As String
    Property DataType() As eDataType
    Property Restriction() As String
    Property Selected() As Boolean
    Property Required() As Boolean
    Property ValueList() As String()
    Property Description() As String
    Function Clone() As Object
End Interface
