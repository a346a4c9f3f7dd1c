' Imports the generic Dictionary used by UpsellDependanciesProdLookup and defines the collection
' of choices belonging to one IProductOption. Choices are reached by numeric id, by name, or by
' name under a given parent choice, and ItemByPartNo finds one by part number.
Imports System.Collections.Generic

Public Interface IProductOptionChoiceList

    Property Parent() As IProductOption

    Function Count() As Long
    Function CountVisible() As Long
    Function Delete(ByVal Opt As IProductOptionChoice) As Boolean
    Default ReadOnly Property Item(ByVal id As Long) As IProductOptionChoice
    Default ReadOnly Property Item(ByVal Name As String) As IProductOptionChoice
    Default ReadOnly Property Item(ByVal Name As String, ByVal Parent As IProductOptionChoice) As IProductOptionChoice

    ReadOnly Property ItemByPartNo(ByVal PartNo As String) As IProductOptionChoice

    Function NewOption() As IProductOptionChoice
    ReadOnly Property IsDirty() As Boolean

    'Tracks local changes
    ReadOnly Property IsDirtyLocal() As Boolean

    Function GetList() As ArrayList
    ''' <summary>
    ''' The overload taking ExcludeDeleted returns a typed array, whereas the parameterless GetList
    ''' returns an untyped ArrayList.
    ''' </summary>
    Function GetList(ByVal ExcludeDeleted As Boolean) As IProductOptionChoice()

    Function ResetLocalStatus(ByVal NewState As eStatus, ByVal Parent As IProductOption) As Boolean

    Function Validate() As ArrayList

    ReadOnly Property DefaultChoice() As IProductOptionChoice

    ReadOnly Property SortAZComparer() As IComparer
    ReadOnly Property AllPartNumbers() As String()

    ReadOnly Property UpsellDependanciesProdLookup() As Dictionary(Of Integer, Integer())

End Interface
