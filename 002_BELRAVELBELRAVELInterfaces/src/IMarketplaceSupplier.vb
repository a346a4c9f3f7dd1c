' Pairs a record's own Id with a SupplierId on top of ISingleBase.
Imports BELRAVEL

Public Interface IMarketplaceSupplier
	Inherits ISingleBase


	Property Id() As Integer

	Property SupplierId() As Integer

End Interface
