''' <summary>
''' Loads tracking data for one eOrderTrackingType and exposes it as separate account and supplier
''' lists.
''' </summary>
Public Interface IOrderTrackingList


#Region " Properities of IOrderTrackingList "

#End Region

    Function [AccountCount]() As Long
    Function [SupplierCount]() As Long

    ''' <summary>
    ''' Only AccountItem is the default property, so list(5) returns an IAccount; suppliers must be
    ''' read through SupplierItem by name.
    ''' </summary>
    Default ReadOnly Property [AccountItem](ByVal ID As Long) As IAccount
    ReadOnly Property [SupplierItem](ByVal ID As Long) As ISupplier

    Function [Accounts]() As ArrayList
    Function [Suppliers]() As ArrayList
    Function [Load](ByVal Type As eOrderTrackingType) As Boolean

End Interface
