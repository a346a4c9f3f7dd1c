''' <summary>
''' Declares the collection of project types, loaded and saved as a whole, with lookup by ID and
''' creation through NewType.
''' </summary>
Public Interface IProjectTypeList

    Function Load() As Boolean
    Function Save() As Boolean

    Function GetList() As List(Of IProjectType)

    ReadOnly Property IsDirty() As Boolean

    Function NewType() As IProjectType
    Function Item(ByVal ID As Integer) As IProjectType

End Interface
