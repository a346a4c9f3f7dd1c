''' <summary>
''' Declares a read-only sidewall option with an integer ID and a name.
''' </summary>
Public Interface IProductTireSideWall

#Region "Properties"
    ReadOnly Property ID() As Integer
    ReadOnly Property Name() As String
#End Region

End Interface
