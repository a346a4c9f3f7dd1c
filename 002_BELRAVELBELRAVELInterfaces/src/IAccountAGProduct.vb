''' <summary>
''' A product with action and store limits and a read-only creation date, plus a list contract
''' exposing only a read-only dirty flag.
''' </summary>
Public Interface IAccountAGProduct
    Property Product() As IProduct
    Property ActionLimit() As Integer
    Property StoreLimit() As Integer
    ReadOnly Property CreateDate() As Date
End Interface

Public Interface IAccountAGProductList
    ReadOnly Property IsDirty() As Boolean
End Interface
