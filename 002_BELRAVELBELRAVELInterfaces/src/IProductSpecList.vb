' Imports generic collections and defines the ordered specifications of one IProductSpecCat.
' Specifications are reached by name or id, added as existing objects or by name and value, and
' reordered with MoveUp and MoveDown.
Imports System.Collections.Generic

Public Interface IProductSpecList

    Function Count() As Long
    Function Delete(ByVal Spec As IProductSpec) As Boolean
    Default ReadOnly Property Item(ByVal Name As String) As IProductSpec
    Default ReadOnly Property Item(ByVal Id As Long) As IProductSpec


    Function List() As IProductSpec()
    Sub AddItem(ByVal Spec As IProductSpec)
    ''' <summary>
    ''' This overload builds the spec from a name and a value and returns it.
    ''' </summary>
    Function AddItem(ByVal Name As String, ByVal Value As String) As IProductSpec
    Sub RemoveItem(ByVal Spec As IProductSpec)

    Function NewSpec() As IProductSpec
    Property Parent() As IProductSpecCat

    ReadOnly Property IsDirty() As Boolean

    'Tracks local changes
    ReadOnly Property IsDirtyLocal() As Boolean

    'Sets local unchanged flags
    Function ResetLocalStatus(ByVal NewState As eStatus, ByVal Parent As IProductSpecCat) As Boolean

    Sub MoveDown(ByVal Item As IProductSpec)
    Sub MoveUp(ByVal Item As IProductSpec)

    Function Clone() As IProductSpecList

End Interface
