''' <summary>
''' An alias for a set of models, whose Default CreateCarApps property takes a host IProductCarApp
''' and returns an array of car applications.
''' </summary>
Public Interface IProductModelAlias
    Inherits ISingleBase, IComparable

    Property ID() As Integer
    Property Name() As String
    Property Parent() As IProductModelAliasList
    ReadOnly Property Models() As IProductModelList
    Default ReadOnly Property CreateCarApps(ByVal Host As IProductCarApp) As IProductCarApp()

End Interface
