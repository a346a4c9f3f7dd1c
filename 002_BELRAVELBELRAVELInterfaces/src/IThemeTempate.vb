''' <summary>
''' Read-only description of a master template, including an integer plan level.
''' </summary>
Public Interface IThemeTempate
	ReadOnly Property ID() As Integer
	ReadOnly Property Name() As String
	ReadOnly Property Description() As String
	ReadOnly Property PlanLevel() As Integer
End Interface
