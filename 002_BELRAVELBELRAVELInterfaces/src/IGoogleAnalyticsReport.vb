''' <summary>
''' Declares read-only ad hoc report definitions, each with an ID, a name and an array of named,
''' typed parameters that may be required.
''' </summary>
Public Interface IAdHocParam
    ReadOnly Property Name() As String
    ReadOnly Property Type() As eDataType
    ReadOnly Property Required() As Boolean
End Interface

Public Interface IAdHoc
    ReadOnly Property ID() As Integer
    ReadOnly Property Name() As String
    ReadOnly Property Params() As IAdHocParam()
End Interface
