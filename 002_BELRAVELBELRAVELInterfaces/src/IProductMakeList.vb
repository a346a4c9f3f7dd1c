''' <summary>
''' The list of makes, loaded from storage or an XML string and saved back with Save. It also offers
''' finders for models and aliases that return arrays.
''' </summary>
Public Interface IProductMakeList
    Function Count() As Long
    Function Delete(ByVal Make As IProductMake) As Boolean
    Default ReadOnly Property Item(ByVal id As Long) As IProductMake

    Default ReadOnly Property Item(ByVal Name As String) As IProductMake
    Function Save() As Boolean
    Function Save(ByVal Filename As String) As Boolean
    Function GetList() As System.Collections.ArrayList
    Function Load() As Boolean
    Function Load(ByVal XmlSource As String) As Boolean
    ''' <summary>
    ''' Both of these forms take an Existing flag. The longer one also takes a String array of model
    ''' IDs and an IncludeModelDescription flag.
    ''' </summary>
    Function Load(ByVal Existing As Boolean) As Boolean
    Function Load(ByVal Existing As Boolean, ByVal ModelIDs As String(), ByVal IncludeModelDescription As Boolean) As Boolean
    Function NewMake() As IProductMake
    ReadOnly Property IsDirty() As Boolean

    ''' <summary>
    ''' FindModelByID returns one model, while FindModelByName returns an array because one name can
    ''' match several.
    ''' </summary>
    Function FindModelByID(ByVal ID As Integer) As IProductModel
    Function FindModelByName(ByVal Name As String) As IProductModel()

    Function IsValidModel(ByVal Model As IProductModel) As Boolean

    ''' <summary>
    ''' The approximate-name finders all return arrays; the overloads with SearchList take an
    ''' IProductMake array to search in.
    ''' </summary>
    Function FindMakeByApproximateName(ByVal Name As String) As IProductMake()
    Function FindModelByApproximateName(ByVal Name As String) As IProductModel()
    Function FindModelByApproximateName(ByVal Name As String, ByVal SearchList As IProductMake()) As IProductModel()
    Function FindAliasByApproximateName(ByVal Name As String) As IProductModelAlias()
    Function FindAliasByApproximateName(ByVal Name As String, ByVal SearchList As IProductMake()) As IProductModelAlias()
    Function FindModelByKeyword(ByVal Phrase As String) As IProductModel()

    ReadOnly Property LastUpdateDate() As Date

    Sub ResetParent()
End Interface
