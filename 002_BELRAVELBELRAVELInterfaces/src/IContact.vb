' Declares the contact model. A contact has types, groups, addresses, notes and custom fields, and
' each of these has its own list type, while permissions are held in a Dictionary keyed by
' Integer. Those list types share a shape: a New method, Count, Delete, a default indexer, GetList
' returning a typed List(Of T), and IsDirty. IContactBase holds identity, phone and lead-tracking
' members, and IContact adds personal, social and communication-preference fields. IContactList
' hangs contacts off an IAccount parent.
Imports System.Data.SqlClient
Imports BELRAVEL.DBCommon.DBCommon
#Region " IContactType "
''' <summary>
''' A contact type holds its own IContactGroupList through Groups, so groups are reached from a
''' type.
''' </summary>
Public Interface IContactType
    Inherits ISingleBaseValidator
    Property ID() As Integer
    Property Name() As String
    ReadOnly Property Groups() As IContactGroupList
    ReadOnly Property UsedCount() As Integer
    Property Parent() As IContactTypeList
    ReadOnly Property IsDirty() As Boolean
End Interface

Public Interface IContactTypeList
    Function Load() As Boolean
    Function NewType() As IContactType
    Function Count() As Integer
    Function Delete(ByVal Type As IContactType) As Boolean
    ''' <summary>
    ''' The default indexer is overloaded by Integer id and String name, so list(3) and list("name")
    ''' resolve to different overloads.
    ''' </summary>
    Default ReadOnly Property item(ByVal id As Integer) As IContactType
    Default ReadOnly Property item(ByVal Name As String) As IContactType
    ''' <summary>
    ''' Among the contact lists, only this one and IContactFieldList declare both Load and Save.
    ''' </summary>
    Function Save() As Boolean

    Function GetList() As List(Of IContactType)
    ReadOnly Property IsDirty() As Boolean
End Interface
#End Region

#Region " IContactGroup "
Public Interface IContactGroup
    Inherits ISingleBaseValidator
    Property ID() As Integer
    Property Name() As String
    ReadOnly Property UsedCount() As Integer
    Property Parent() As IContactGroupList
End Interface

''' <summary>
''' This list declares no Load or Save. Groups are reached through IContactType.Groups.
''' </summary>
Public Interface IContactGroupList
    Function NewGroup() As IContactGroup
    Function Count() As Integer
    Function Delete(ByVal Group As IContactGroup) As Boolean
    Default ReadOnly Property ITEM(ByVal id As Integer) As IContactGroup
    Default ReadOnly Property ITEM(ByVal Name As String) As IContactGroup
    Function GetList() As List(Of IContactGroup)
    ReadOnly Property IsDirty() As Boolean
End Interface
#End Region

#Region " IContactAddress "
''' <summary>
''' Inherits IAddress and adds an ID and an integer AddressType.
''' </summary>
Public Interface IContactAddress
    Inherits IAddress
    Property ID() As Integer
    Property AddressType() As Integer
End Interface

Public Interface IContactAddressList
    Function NewAddress() As IContactAddress
    Function Count() As Integer
    Function Delete(ByVal Address As IContactAddress) As Boolean
    Default ReadOnly Property ITEM(ByVal id As Integer) As IContactAddress
    Function GetList() As List(Of IContactAddress)
    ReadOnly Property IsDirty() As Boolean
End Interface
#End Region

#Region " IContactPermission "
''' <summary>
''' Ties a contact's purchase, history, contact, card and address rights and its notification flags
''' to an AccountID and a LocationAddressID. It has no ID of its own.
''' </summary>
Public Interface IContactPermission
    Inherits ISingleBase

    Property AccountID() As Integer
    Property LocationAddressID() As Integer
    Property AllowPurchase() As Boolean
    Property AllowOrderHistory() As Boolean
    Property AllowManageContacts() As Boolean
    Property AllowCC() As Boolean
    Property AllowAddress() As Boolean
    Property NotifyOrderProcess() As Boolean
    Property NotifyShipping() As Boolean
    Property NotifyBackorder() As Boolean
    Property NotifySubscription() As Boolean

    ReadOnly Property CompanyName() As String
    ReadOnly Property CompanyPrimary() As Boolean

    Property Parent() As IContact
End Interface
#End Region

#Region " IContactNote "
''' <summary>
''' CreateDate and CreateBy are read-only, so only ID and Note can be set through this contract.
''' </summary>
Public Interface IContactNote
    Inherits ISingleBaseValidator

    Property ID() As Integer
    Property Note() As String
    ReadOnly Property CreateDate() As Date
    ReadOnly Property CreateBy() As IUser

End Interface
Public Interface IContactNoteList
    Function NewNote() As IContactNote
    Function Count() As Integer
    Function Delete(ByVal Note As IContactNote) As Boolean
    Default ReadOnly Property ITEM(ByVal id As Integer) As IContactNote
    Function GetList() As List(Of IContactNote)
    ReadOnly Property IsDirty() As Boolean
End Interface
#End Region

#Region " IContactField "
''' <summary>
''' Combines definition members (Name, DataType, ValueList, ShowContact, ShowAccount) with
''' per-record members (Value, ValueIDList) on one type.
''' </summary>
Public Interface IContactField
    Inherits ISingleBaseValidator
    Property ID() As Integer
    Property Name() As String
    Property DisplayOrder() As Integer
    Property DataType() As eDataType
    Property ValueList() As String
    Property ShowContact() As Boolean
    Property ShowAccount() As Boolean

    Property Parent() As IContactFieldList

    Property DefaultField() As Boolean
    ReadOnly Property UsedCount() As Integer

    ReadOnly Property Tag() As String

    Property Value() As String
    Property ValueIDList() As String

    ReadOnly Property ContactGroupIDs() As HashSet(Of Integer)
    ''' <summary>
    ''' Takes the type list and a separator and returns a single String.
    ''' </summary>
    Default ReadOnly Property ContactGroupNames(ByVal Types As IContactTypeList, ByVal Separator As String) As String

    Function Clone() As IContactField

End Interface
Public Interface IContactFieldList
    ''' <summary>
    ''' Load has three overloads: by IAccount, by IContact, and by IContact with an array of
    ''' DataRow.
    ''' </summary>
    Function Load(ByVal Account As IAccount) As Boolean
    Function Load(ByVal Contact As IContact) As Boolean
    Function Load(ByVal Contact As IContact, ByVal Rows() As DataRow) As Boolean
    Function NewField() As IContactField
    Function Count() As Integer
    Function Delete(ByVal Field As IContactField) As Boolean
    Default ReadOnly Property ITEM(ByVal id As Integer) As IContactField
    Default ReadOnly Property ITEM(ByVal Name As String) As IContactField
    Function Save() As Boolean
    Function GetList() As List(Of IContactField)
    ReadOnly Property IsDirty() As Boolean
    ''' <summary>
    ''' DestinationList has no As clause, so it is typed Object and any argument compiles.
    ''' </summary>
    Sub SyncronizeFields(ByVal DestinationList)
End Interface
#End Region

#Region " IContactBase "
''' <summary>
''' Base of IContact; it inherits ISingleBaseValidator.
''' </summary>
Public Interface IContactBase
    Inherits ISingleBaseValidator

#Region " contact "
    Property ContactID() As Integer
    Property Email() As String
    Property Prefix() As String
    Property FirstName() As String
    Property MiddleName() As String
    Property LastName() As String
    Property Suffix() As String
    Property Phone1() As String
    Property Phone2() As String
    Property Phone3() As String
    Property Fax() As String
    Property Password() As String
    Property PwdResetRequired() As Boolean

    Property Phone1Country() As ICountry
    Property Phone2Country() As ICountry
    Property Phone3Country() As ICountry
    Property FaxCountry() As ICountry
#End Region

    ''' <summary>
    ''' ContactType is read-only here, while AccountID can be set.
    ''' </summary>
    ReadOnly Property ContactType() As eContactType
    Property AccountID() As Integer

#Region " leads "

    ''' <summary>
    ''' GetTouchpoints returns a DataSet, while the Touchpoints property is a separate read-only
    ''' Integer.
    ''' </summary>
    Function GetTouchpoints() As DataSet
    ReadOnly Property Touchpoints() As Integer
    ReadOnly Property Engagement() As Integer
    ReadOnly Property ActiveResponderCount() As Integer
    ReadOnly Property LeadType() As eLeadType
    ReadOnly Property LastTouchpointCampaignID() As Integer
    ReadOnly Property LastTouchpointDt() As DateTime
#End Region

    Function GetEmailCorrespondance(ByVal FromDt As Date, ByVal ToDt As Date) As DataTable
    Function GetTickets() As ITicketList
    Function LoadCallHistory() As Boolean

    Property CallHistoryList() As IAccountCallHistoryList
End Interface
#End Region

#Region " IContact "
''' <summary>
''' Declares its own Load and Save, whereas IContactList declares Load only.
''' </summary>
Public Interface IContact
    Inherits IContactBase
    Property Parent() As IContactList
    Property Active() As Boolean
    Property TypeID() As Integer
    ''' <summary>
    ''' GroupIDs is a settable HashSet here, while IContactField.ContactGroupIDs is read-only.
    ''' </summary>
    Property GroupIDs() As HashSet(Of Integer)
    Property Title() As String
    Property Tag() As String
    Function GeneratePassword(ByVal PwdReset As Boolean) As String
    Property Email2() As String
    Property Email3() As String

    Property CreateByContactID() As Integer
    Property CreateByUserID() As Integer

    Property Department() As String
    Property JobTitle() As String

    Property Dob() As Date
    Property Gender() As String

    Property Skype() As String
    Property LinkedIn() As String
    Property Facebook() As String
    Property Twitter() As String
    Property Gtalk() As String
    Property GooglePlus() As String
    Property Website() As String

    Property Anniversary() As Date
    Property AnnualIncome() As Double
    Property SpousesName() As String
    Property ChildrensNames() As String

    Property Education() As eEducation
    Property AssistantContactID() As Integer
    Property ManagerContactID() As Integer

    Property DoNotBulkEMail() As Boolean
    Property DoNotBulkPostalMail() As Boolean
    Property DoNotEMail() As Boolean
    Property DoNotFax() As Boolean
    Property DoNotPhone() As Boolean
    Property DoNotPostalMail() As Boolean
    Property DoNotSendMM() As Boolean
    Property Email1Verified() As Boolean
    ''' <summary>
    ''' Email1Bounced is read-only, while the verification flags around it can be set.
    ''' </summary>
    ReadOnly Property Email1Bounced() As Boolean
    Property Phone1Verified() As Boolean

    Property Addresses() As IContactAddressList
    ''' <summary>
    ''' Permissions is a Dictionary keyed by Integer. AddPermission takes an IAccount and returns an
    ''' IContactPermission.
    ''' </summary>
    Property Permissions() As Dictionary(Of Integer, IContactPermission)
    Property Notes() As IContactNoteList
    ''' <summary>
    ''' This default property takes an IContactGroup array and returns a List(Of IContactField),
    ''' while AllContactFields returns the whole IContactFieldList.
    ''' </summary>
    Default ReadOnly Property ContactFields(ByVal Groups() As IContactGroup) As List(Of IContactField)
    ReadOnly Property AllContactFields() As IContactFieldList
    ReadOnly Property Existed() As Boolean
    Function Save() As Boolean
    Function Load() As Boolean

    Function AddPermission(ByVal Account As IAccount) As IContactPermission

End Interface
Public Interface IContactList
    Property Parent() As IAccount
    Function NewContact() As IContact
    Function NewContact(ByVal CreateFields As Boolean) As IContact
    ''' <summary>
    ''' NewContact has three overloads: no arguments, a CreateFields flag, and an existing IContact
    ''' plus that flag.
    ''' </summary>
    Function NewContact(ByVal ExistingContact As IContact, ByVal CreateFields As Boolean) As IContact
    Function Count() As Integer
    Function Delete(ByVal Contact As IContact) As Boolean
    Default ReadOnly Property ITEM(ByVal id As Integer) As IContact
    Function Load() As Boolean
    ''' <summary>
    ''' The filtered Load takes 16 positional arguments, and seven Integers run side by side from
    ''' leadType to responderID, so argument order must be kept exactly.
    ''' </summary>
    Function Load(ByVal Email As String, ByVal Title As String, ByVal FirstName As String, ByVal LastName As String, ByVal Phone As String, ByVal leadType As Integer, ByVal engagement As Integer, ByVal touchpoints As Integer, ByVal phoneLog As Integer, ByVal phoneVerified As Integer, ByVal emailVerified As Integer, ByVal responderID As Integer, ByVal crmFields As String, ByVal FromDt As Date, ByVal ToDt As Date, ByVal Threshold As Integer) As Boolean
    Function GetList() As List(Of IContact)
    ReadOnly Property IsDirty() As Boolean

End Interface
#End Region
