''' <summary>
''' One vehicle make with its models, aliases, engines and an application count. AvailableModels is
''' both a read-write model list and a pair of read-only lookups that take a vehicle type or option
''' and return IProductModel arrays.
''' </summary>
Public Interface IProductMake
    Inherits ISingleBase, IComparable

    Property MakeID() As Integer
    Property Website() As String
    Property Name() As String
    Property Parent() As IProductMakeList
    Property AvailableModels() As IProductModelList
    ReadOnly Property AvailableModels(ByVal VehicleType As eProdModelType) As IProductModel()
    ReadOnly Property AvailableModels(ByVal VehicleOption As IProductModelOption) As IProductModel()
    Property AvailableAliases() As IProductModelAliasList
    ReadOnly Property AvailableEngines(ByVal VehicleType As eProdModelType) As IProductModelOption()
    Property ApplicationCount() As Integer

    Function Clone() As IProductMake

    Property LastUpdateDate() As Date
End Interface
