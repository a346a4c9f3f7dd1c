''' <summary>
''' Declares the website and owner data held by a research campaign. IResearchWebsiteList and
''' IResearchWebsiteOwnerList each take the campaign as Parent. Each IResearchWebsite links to its
''' list and to one IResearchWebsiteOwner through Owner. Both list levels and both item levels
''' stream through WriteTo and ReadFrom, and each item can be duplicated into a given target list.
''' </summary>
Public Interface IResearchWebsiteList

    Property Parent() As IResearchCampaign
    Function Count() As Long
    ''' <summary>
    ''' Websites are found by Integer ID or by URL string; IsWebsiteExists answers the URL case as a
    ''' Boolean.
    ''' </summary>
    Default ReadOnly Property Item(ByVal id As Integer) As IResearchWebsite
    Default ReadOnly Property Item(ByVal url As String) As IResearchWebsite
    ReadOnly Property IsWebsiteExists(ByVal url As String) As Boolean
    ''' <summary>
    ''' Unlike most lists in this code, which return an ArrayList, GetList returns a typed array.
    ''' </summary>
    Function GetList() As IResearchWebsite()

    ReadOnly Property IsDirty() As Boolean
    Overloads Function NewWebsite() As IResearchWebsite
    ''' <summary>
    ''' This overload lets the caller set the creation date instead of taking none.
    ''' </summary>
    Overloads Function NewWebsite(ByVal createDate As Date) As IResearchWebsite
    Function Delete(ByVal Website As IResearchWebsite) As Boolean
    Sub Remove(ByVal Website As IResearchWebsite)
    ''' <summary>
    ''' Import takes a block of text and a GlobalUnique flag; the second overload also takes the
    ''' creation date to stamp on the websites.
    ''' </summary>
    Overloads Function Import(ByVal Text As String, ByVal GlobalUnique As Boolean) As Boolean
    Overloads Function Import(ByVal Text As String, ByVal GlobalUnique As Boolean, ByVal createDate As Date) As Boolean

    ''' <summary>
    ''' ChangeID receives the old ID, the new ID and the website object itself together.
    ''' </summary>
    Sub ChangeID(ByVal oldID As Integer, ByVal newID As Integer, ByVal X As IResearchWebsite)

    Overloads Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As eDetailLevel)
    Overloads Sub ReadFrom(ByVal br As System.IO.BinaryReader, ByVal parent As IResearchCampaign)

End Interface

Public Interface IResearchWebsite
    Inherits ISingleBase

    Property ID() As Integer
    Property OldID() As Integer
    Property Parent() As IResearchWebsiteList
    Property Owner() As IResearchWebsiteOwner
    Property CreateDate() As Date
    Property HightLight() As Integer
    Property URL() As String
    ''' <summary>
    ''' Domain has no setter, whereas URL does.
    ''' </summary>
    ReadOnly Property Domain() As String
    Property Title() As String
    Property Description() As String
    Property ipAddress() As String
    Property NameServer() As String
    Property RegisterDate() As Date
    Property ExpireDate() As Date
    Property Registrar() As String
    Property Industry1() As String
    Property Industry2() As String
    Property ADSpending() As Double
    Property ADSpendingOrganic() As Double
    Property PPCKeywords() As Integer
    Property OrganicKeywords() As Integer
    Property UniqueVisitors() As Integer
    Property ReferringDomains() As Integer
    Property BackLinks() As Integer
    Property Adwords() As Boolean
    Property Doubleclick() As Boolean
    ''' <summary>
    ''' Columns maps names to Integer values and DataColumns maps names to String values;
    ''' IsOwnerColumn is the default property, so site(7) returns a Boolean for column ID 7.
    ''' </summary>
    ReadOnly Property Columns() As Dictionary(Of String, Integer)
    ReadOnly Property DataColumns() As Dictionary(Of String, String)
    Default ReadOnly Property IsOwnerColumn(ByVal ID As Integer) As Boolean

    Overloads Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As eDetailLevel)
    Overloads Sub ReadFrom(ByVal br As System.IO.BinaryReader, ByVal parent As IResearchWebsiteList)

    Overloads Function Duplicate(ByVal parentList As IResearchWebsiteList) As IResearchWebsite

End Interface


Public Interface IResearchWebsiteOwnerList

    Property Parent() As IResearchCampaign
    Function Count() As Long
    ''' <summary>
    ''' Owners are found by Long ID or by email string; an Integer ID argument widens to Long.
    ''' </summary>
    Default ReadOnly Property Item(ByVal id As Long) As IResearchWebsiteOwner
    Default ReadOnly Property Item(ByVal email As String) As IResearchWebsiteOwner
    Function GetList() As ArrayList

    ReadOnly Property IsDirty() As Boolean
    Function NewOwner() As IResearchWebsiteOwner
    Function Delete(ByVal Owner As IResearchWebsiteOwner) As Boolean

    Overloads Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As eDetailLevel)
    Overloads Sub ReadFrom(ByVal br As System.IO.BinaryReader, ByVal parent As IResearchCampaign)

End Interface


Public Interface IResearchWebsiteOwner
    Inherits ISingleBase
    Property ID() As Integer
    Property OldID() As Integer
    Property Note() As String
    Property FirstName() As String
    Property LastName() As String
    Property Email() As String
    Property Phone() As String
    Property Mobile() As String
    Property Address() As String
    Property City() As String
    Property State() As String
    Property Zip() As String
    Property Country() As String
    Property Twitter() As String
    Property Facebook() As String
    Property LinkedIn() As String
    Property Gender() As eGender
    ''' <summary>
    ''' Age is a Byte, so it holds values from 0 to 255.
    ''' </summary>
    Property Age() As Byte
    Property MaritalStatus() As eMaritalStatus
    Property HouseVAlue() As Double
    Property Neighborhood() As String
    Property Ethnicity() As String
    Property Nationality() As String
    Property Wealth() As Double
    Property HouseIncome() As Double
    ''' <summary>
    ''' Email1 to Email5 are separate string properties next to Email.
    ''' </summary>
    Property Email1() As String
    Property Email2() As String
    Property Email3() As String
    Property Email4() As String
    Property Email5() As String

    Property Parent() As IResearchWebsiteOwnerList
    Overloads Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As eDetailLevel)
    Overloads Sub ReadFrom(ByVal br As System.IO.BinaryReader, ByVal parent As IResearchWebsiteOwnerList)

    ''' <summary>
    ''' Duplicate takes the owner list that receives the copy.
    ''' </summary>
    Overloads Function Duplicate(ByVal parentList As IResearchWebsiteOwnerList) As IResearchWebsiteOwner

End Interface
