''' <summary>
''' Defines a vehicle submodel under an IProductModel, with an application count, a Fit flag and a
''' CarAppSubModelID, and its list. The list finds submodels by exact name or id, or returns an
''' array of candidates from FindSubModelByApproximateName. It also offers CombinedValues and a
''' ToString overload that takes a delimiter. Both the submodel and the list have ResetLocalStatus
''' and ResetStatus, each taking the parent to attach.
''' </summary>
Public Interface IProductSubModel
    Inherits ISingleBase, System.IComparable

    Property ID() As Integer
    Property Name() As String
    Property ApplicationCount() As Integer
    Property Parent() As BELRAVELInterfaces.IProductSubModelList
    Property Fit() As Boolean
    Property CarAppSubModelID() As Integer

    Function ResetLocalStatus(ByVal NewState As eStatus, ByVal Parent As IProductSubModelList) As Boolean
    Function ResetStatus(ByVal NewState As eStatus, ByVal Parent As IProductSubModelList) As Boolean
    ReadOnly Property IsDirtyLocal() As Boolean

    Function Clone() As IProductSubModel
End Interface

Public Interface IProductSubModelList

    Function Count() As Long
    Function Delete(ByVal SubModel As IProductSubModel) As Boolean
    Default ReadOnly Property Item(ByVal Name As String) As IProductSubModel
    Default ReadOnly Property Item(ByVal Id As Long) As IProductSubModel

    Function FindSubModelByApproximateName(ByVal Name As String) As IProductSubModel()


    Function GetList() As ArrayList
    Function NewSubModel() As IProductSubModel
    Property Parent() As IProductModel
    ReadOnly Property IsDirty() As Boolean

    ReadOnly Property IsDirtyLocal() As Boolean
    ReadOnly Property CombinedValues() As String
    Function ResetLocalStatus(ByVal NewState As eStatus, ByVal Parent As IProductModel) As Boolean
    Function ResetStatus(ByVal NewState As eStatus, ByVal Parent As IProductModel) As Boolean

    Function ToString(ByVal Delimiter As String) As String
End Interface
