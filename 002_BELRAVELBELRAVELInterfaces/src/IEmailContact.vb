' Declares account-level records: net terms, email contacts with monthly and specials flags,
' per-product discounts, and transactions tied to an order or order item. It then declares account
' levels and their list. The list loads, saves, creates and deletes levels, can also save with a
' filename and level id, and picks DefaultLevel from a CameTo string. Each level has products, a
' landing URL, referer defaults and several Syncronize overloads.
#Region "Email Contacts Interfaces"

Public Interface IAccountWDNetTerm
    Property ID() As eAccountNetTerms
    Property NetTerm() As String
End Interface

Public Interface IAccountWDEmail
    Property FirstName() As String
    Property LastName() As String
    Property Email() As String
    Property IsReceivingMonthlyEmails() As Boolean
    Property IsReceivingSpecialsEmails() As Boolean
    ReadOnly Property CreateDate() As Date
    ReadOnly Property ApproveDate() As Date
End Interface

Public Interface IAccountWDProduct
    Property product() As IProduct
    ''' <summary>
    ''' Discount is Single, about seven significant digits, while transaction amounts are Double.
    ''' </summary>
    Property Discount() As Single
    ReadOnly Property CreateDate() As Date
End Interface

Public Interface IAccountWDTransaction
    Property Order() As IOrder
    Property OrderItem() As IOrderItem
    Property Amount() As Double
    Property CreateDate() As Date
End Interface
#End Region

#Region "Account Level Interfaces"
Public Interface IAccountWDLevelList
    Function Count() As Long
    Default ReadOnly Property Item(ByVal id As Long) As IAccountWdLevel
    Default ReadOnly Property Item(ByVal Name As String) As IAccountWdLevel

    Function Load() As Boolean
    Function Save() As Boolean
    Function Save(ByVal Filename As String, ByVal LevelID As Integer) As Boolean
    Function GetList() As System.Collections.ArrayList
    Function GetList(ByVal OmitStatus As eStatus) As System.Collections.ArrayList
    Function NewLevel() As IAccountWdLevel
    Function Delete(ByVal Level As IAccountWdLevel) As Boolean

    ReadOnly Property IsDirty() As Boolean

    Function DefaultLevel(ByVal CameTo As String) As IAccountWdLevel
End Interface

Public Interface IAccountWdLevel
    Inherits ISingleBase

    Property levelID() As Integer
    Property Name() As String
    Property NewClientDefault() As Boolean
    Property NewClientDefaultReferer() As String
    Property Parent() As IAccountWDLevelList
    Property LandingURL() As String
    Property Products() As IProductList

    ''' <summary>
    ''' The Syncronize overloads are chosen by argument: none, two flags, a product array, an
    ''' account array or one account. Passing a single IAccount selects the last form, not the array
    ''' form.
    ''' </summary>
    Function Syncronize() As Boolean
    Function Syncronize(ByVal FullResync As Boolean, ByVal SkipOverride As Boolean) As Boolean
    Function Syncronize(ByVal Products As IProduct()) As Boolean
    Function Syncronize(ByVal Accounts As IAccount()) As Boolean
    Function Syncronize(ByVal SourceAccount As IAccount) As Boolean
End Interface

#End Region
