' Defines an address owned by an account and the list that holds an account's addresses. The
' address extends IAddress with ids, a parent list, an order link, primary-role flags and its own
' Save. The list loads, saves, deletes, creates and searches addresses for one parent IAccount,
' which exposes it through Addresses and GetAddressList.
Imports BELRAVEL.BELRAVELInterfaces.DML
Imports BELRAVEL.BELRAVELInterfaces.MP
Imports BELRAVEL.BELRAVELInterfaces.Settings

Public Interface IAccountAddress
    Inherits IAddress

    Property ID() As Integer
    ReadOnly Property AccountID() As Integer
    Property OrderID() As Integer
    Property Parent() As IAccountAddressList
    ''' <summary>
    ''' OrderID and ParentOrder give the order link as an id and as an object, next to the owning
    ''' list in Parent.
    ''' </summary>
    Property ParentOrder() As IOrder
    Function Save() As Boolean
    Property InActiveDate() As Date
    Property Phone() As String
    ''' <summary>
    ''' The primary flags are separate settable Booleans. The list's PrimaryBillingAddress,
    ''' PrimaryShippingAddress and PrimaryBusinessAddress each return one address.
    ''' </summary>
    Property IsPrimaryBilling() As Boolean
    Property IsPrimaryBusiness() As Boolean
    Property IsPrimaryShipping() As Boolean
    Property IsDropShipping() As Boolean
    ReadOnly Property CCList() As IAccountCCList
    Property TaxExempt() As Boolean
End Interface

Public Interface IAccountAddressList
    Function Count() As Long
    Function Delete(ByVal Address As IAccountAddress) As Boolean
    ReadOnly Property Item(ByVal id As Long) As IAccountAddress
    Property Parent() As IAccount
    Function Load() As Boolean
    Function Save() As Boolean
    Function GetList() As ArrayList
    Function NewAddress() As IAccountAddress
    ReadOnly Property IsDirty() As Boolean
    ReadOnly Property PrimaryBillingAddress As IAccountAddress
    ReadOnly Property PrimaryShippingAddress As IAccountAddress
    ReadOnly Property PrimaryBusinessAddress As IAccountAddress
    ''' <summary>
    ''' Matches on five String parts and returns a single address.
    ''' </summary>
    Function FindAddress(ByVal Address1 As String, ByVal Address2 As String, ByVal City As String, ByVal State As String, ByVal PostalCode As String) As IAccountAddress
End Interface
