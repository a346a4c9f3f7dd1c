''' <summary>
''' Defines a shipping period with a description and a ProductCount, and its list. The list is
''' looked up by description or id, can Load and Save itself, and creates entries through
''' NewShippingPeriod.
''' </summary>
Public Interface IProductShippingPeriod

    'Field Declarations
    Property ID() As Integer
    Property Description() As String
    Property Parent() As IProductShippingPeriodList
    Property ProductCount() As Integer

End Interface

Public Interface IProductShippingPeriodList
    Function Count() As Long
    Function Delete(ByVal Period As IProductShippingPeriod) As Boolean
    Default ReadOnly Property Item(ByVal Description As String) As IProductShippingPeriod
    Default ReadOnly Property Item(ByVal Id As Long) As IProductShippingPeriod

    Function Load() As Boolean
    Function Save() As Boolean

    Function GetList() As ArrayList
    Function NewShippingPeriod() As IProductShippingPeriod

End Interface
