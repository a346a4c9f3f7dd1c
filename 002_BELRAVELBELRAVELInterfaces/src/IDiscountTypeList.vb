''' <summary>
''' Loadable collection of IDiscountType entries that can be looked up by Long ID, listed or
''' deleted.
''' </summary>
Public Interface IDiscountTypeList

    Function Count() As Long
    Function Delete(ByVal Type As IDiscountType) As Boolean
    ReadOnly Property Item(ByVal Id As Long) As IDiscountType
    Function Load() As Boolean
    Function GetList() As ArrayList

End Interface
