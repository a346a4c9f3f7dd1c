''' <summary>
''' Declares a named project stage with a display order, a description and a read-only project
''' count.
''' </summary>
Public Interface IProjectStage
    Inherits ISingleBaseValidator

#Region "Properties"
    Property ID() As Integer
    Property Name() As String
    Property DisplayOrder() As Integer
    Property Description() As String
#End Region

    ''' <summary>
    ''' Has no As clause, so under VB rules it is typed Object.
    ''' </summary>
    ReadOnly Property ProjectCount
End Interface
