''' <summary>
''' Declares a named, colored highlight with an ID, its owning list, and a read-only image.
''' </summary>
Public Interface IWorkflowHighlight

#Region " Properties Singleton"
    Property ID() As Integer
    Property Name() As String
    Property Color() As Drawing.Color

    Property Parent() As IWorkflowHighlightList

    ReadOnly Property Image() As Drawing.Image

#End Region

End Interface
