''' <summary>
''' Declares a project category with an audit type, a progress measure, a default board and task,
''' and its own IProjectStage list, whose entries are found by ID and created through NewStage.
''' </summary>
Public Interface IProjectType
    Inherits ISingleBaseValidator

#Region "Properties"
    Property ID() As Integer
    Property Name() As String
    Property AuditType() As eAuditType
    Property ProgressMeasure As eProjectProgressMeasure
    Property DefaultBoardID() As Integer
    Property DefaultTaskID() As Integer
    ReadOnly Property ProjectCount() As Integer

    Property Stages() As List(Of IProjectStage)
    Function Stage(ByVal ID As Integer) As IProjectStage
    Function NewStage() As IProjectStage

    ReadOnly Property IsDirty() As Boolean
#End Region

End Interface
