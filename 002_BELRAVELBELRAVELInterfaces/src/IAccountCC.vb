' Defines a stored card belonging to an account and the list that holds such cards; IAccount
' exposes the list as CreditCards. A card carries its number, expiry, billing address, type, flags
' and a set of authorized addresses, and it can save itself. The list loads, saves, filters and
' creates cards for one parent IAccount.
Imports BELRAVEL.BELRAVELInterfaces.CMS
Imports BELRAVEL.BELRAVELInterfaces.Settings

''' <summary>
''' Also carries the ISingleBaseValidator members, so a card can be checked through that interface.
''' </summary>
Public Interface IAccountCC
    Inherits ISingleBaseValidator

    Property ID() As Integer
    ReadOnly Property AccountID() As Integer
    Property Address() As IAccountAddress
    ReadOnly Property FullName() As String
    ''' <summary>
    ''' Both number forms are read-only, and SetFullNumber is the only writer, so no property
    ''' assigns the number.
    ''' </summary>
    ReadOnly Property PartialCCNumber() As String
    ReadOnly Property FullCCNumber() As String
    Sub SetFullNumber(ByVal Number As String)
    Property KeyID() As Integer
    Property ExpDate() As Date
    Property Cvv() As String
    Property BankPhoneNo() As String
    Property BankPhoneCountry as ICountry
    Property MinCap() As Double
    Property Type() As IAccountCCName
    Property PrimaryCard() As Boolean
    Property ClientUsable() As Boolean
    Property Parent() As IAccountCCList
    Function Save() As Boolean
    Property AllowDifferentShipAddress As Boolean
    Property Attachments As IAttachmentList
    Property FirstName As String
    Property LastName As String
    Property CreatedBy As IUser
    Property DeletedBy As IUser
    Property CreatedDate As Date
    Property DeletedDate As Date
    ''' <summary>
    ''' AuthorizedAddresses returns an array and AuthorizedAddressesAll returns the list type.
    ''' Changes and lookups by Integer ID go through the three methods below.
    ''' </summary>
    ReadOnly Property AuthorizedAddresses() As IAccountAddress()
    ReadOnly Property AuthorizedAddressesAll() As IAccountAddressList
    Function AddAuthorizedAddress(ByVal Address As IAccountAddress) As Boolean
    Function RemoveAuthorizedAddress(ByVal Address As IAccountAddress) As Boolean
    Function GetAuthorizedAddress(ByVal ID As Integer) As IAccountAddress
    Function Clone() As IAccountCC
    Function IsIdentical(ByVal CC As IAccountCC) As Boolean

    Property chargeCount As Integer
    Property Inactive As Boolean
    Property Locked As Boolean

    Property DeductAvailableStoreCredit As Boolean

End Interface

Public Interface IAccountCCList
    Function Count() As Long
    Function Delete(ByVal cc As IAccountCC) As Boolean
    ReadOnly Property Item(ByVal id As Long) As IAccountCC
    Property Parent() As IAccount
    Function Load() As Boolean
    Function Save() As Boolean
    Function GetList() As ArrayList
    ''' <summary>
    ''' Overloaded filters: one omits an eStatus and can restrict to cards whose ClientUsable is
    ''' set, and the other keeps valid cards only. Each returns an untyped ArrayList.
    ''' </summary>
    Function GetList(ByVal OmitState As eStatus, ByVal ClientUsableOnly As Boolean) As ArrayList
    Function GetList(ByVal ValidOnly As Boolean) As ArrayList
    Function NewCC() As IAccountCC
    ''' <summary>
    ''' Takes an Integer ID and returns a card rather than a Boolean.
    ''' </summary>
    Function PrimaryFound(ByVal ID As Integer) As IAccountCC
    ReadOnly Property IsDirty() As Boolean
End Interface
