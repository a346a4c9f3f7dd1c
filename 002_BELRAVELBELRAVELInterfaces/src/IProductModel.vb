''' <summary>
''' One model under a make, with its year span, submodels, options and vehicle type. StartYear and
''' EndYear are Strings, so numeric comparisons need a parse first. IsSubModelsLoaded pairs with
''' LoadSubmodels.
''' </summary>
Public Interface IProductModel
    Inherits ISingleBase, IComparable

    Property ID() As Integer
    Property Name() As String
    Property AcesID() As Integer
    ReadOnly Property FullName() As String
    ReadOnly Property ShortName() As String
    Property StartYear() As String
    Property EndYear() As String
    Property Parent() As IProductModelList
    Property AvailableSubModels() As IProductSubModelList
    Property ApplicationCount() As Integer

    Function Clone() As IProductModel

    Property VehicleType() As eProdModelType
    ReadOnly Property AvailableOptions() As IProductModelOptionList

    ReadOnly Property IsSubModelsLoaded() As Boolean
    Function LoadSubmodels() As Boolean
End Interface
