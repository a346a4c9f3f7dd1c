' Models a bulk email job, its per-recipient items and the list of jobs owned by a mailbox. A job
' gathers addresses through the LoadEmailAddresses overloads, can drop repeats with
' TakeoutDuplicates, and shows progress through processed and total entry counts. Each of the
' three types pairs WriteTo with a ReadFrom that takes the owning object. A list, its jobs and
' their items therefore go through binary streams with the parent handed to each child as it is
' read.
Imports BELRAVEL
Imports BELRAVEL.LegacyEnums
Imports BELRAVEL.CartEnums

Public Interface IMassMailJob
    Inherits ISingleBase

    Property ID() As Integer

    Property CreateBy() As ISimpleUser
Property AccountCreator() As IAccount
Property Parent() As IMassMailJobList

    Property ApproveDate() As Date
    Property Description() As String
    Property Subject() As String
    Property CreateDate As Date
    Property StartDate() As Date
    Property EmailBody() As String
    Property AddressList() As ArrayList
    ''' <summary>
    ''' Takes a separator and returns the address list as one string.
    ''' </summary>
    Function AddressListText(ByVal Separator As String) As String
    ReadOnly Property AddressListCount() As Integer

    ReadOnly Property ProceesedEntires() As Integer
    ReadOnly Property TotalEntries() As Integer
    ReadOnly Property StatusText() As String
    ReadOnly Property IsComplete() As Boolean
    Function LoadEmailAddresses() As Boolean
    ''' <summary>
    ''' This overload picks address sources with three Boolean flags named for specials, newsletter
    ''' and wish list. The other overloads take no arguments or an explicit string array.
    ''' </summary>
    Function LoadEmailAddresses(ByVal Specials As Boolean, ByVal Newsletter As Boolean, ByVal WishList As Boolean) As Boolean
    Function LoadEmailAddresses(ByVal List() As String) As Boolean
    Function TakeoutDuplicates() As Boolean

    Function IsValidEmail(ByVal Email As String) As Boolean
    Function NewMassMailJobItem() As IMassMailJobItem

    Overloads Sub WriteTo(ByVal bw As IO.BinaryWriter, ByVal DetailLevel As eDetailLevel)
    Overloads Sub ReadFrom(ByVal br As IO.BinaryReader, ByVal parent As IMassMailJobList)
End Interface

Public Interface IMassMailJobItem
    Inherits ISingleBase, IComparable

    Property EmailAddress() As String
    Property SentDate() As Date
    Property SentAttempts() As Integer
    Property Parent() As IMassMailJob
    Overloads Sub WriteTo(ByVal bw As IO.BinaryWriter, ByVal DetailLevel As eDetailLevel)
    Overloads Sub ReadFrom(ByVal br As IO.BinaryReader, ByVal parent As IMassMailJob)
End Interface

Public Interface IMassMailJobList
    Function Count() As Long
    ''' <summary>
    ''' The two default indexers take a Description string or a Long ID. An Integer argument such as
    ''' 5 widens to Long, so it resolves to the ID indexer and not the string one.
    ''' </summary>
    Default ReadOnly Property Item(ByVal Description As String) As IMassMailJob
    Default ReadOnly Property Item(ByVal ID As Long) As IMassMailJob
    Property Mailbox() As IMailbox
    ''' <summary>
    ''' Loading is bounded by a FromDate and ToDate range.
    ''' </summary>
    Function Load(ByVal FromDate As Date, ByVal ToDate As Date) As Boolean
    Function Delete(ByVal Job As IMassMailJob) As Boolean
    Function Save() As Boolean
    Function GetList() As ArrayList

    ReadOnly Property IsDirty() As Boolean
    Function NewJob() As IMassMailJob

    Sub WriteTo(ByVal bw As IO.BinaryWriter, ByVal DetailLevel As eDetailLevel)
    Sub ReadFrom(ByVal br As IO.BinaryReader, ByVal parent As IMailbox)
End Interface
