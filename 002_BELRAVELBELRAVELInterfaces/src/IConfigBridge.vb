' Declares calls used around a website. They cover theme, page, meta tag, plugin and
' relevancy-rule lookups, visitor and page logging, mailbox queries, country data, 404 subjects
' and a few store settings. Lookups return either a typed list or a raw DataSet or DataTable. The
' logging calls are Subs, so callers get no result back from them.
Imports System.Data.SqlClient
Imports BELRAVEL.DBCommon.DBCommon
Public Interface IConfigBridge
    Function GetActiveTheme(ByVal StoreSetting As IConfigMgr, ByVal DnnPath As String, ByVal ID As Integer) As ITheme
    Function SaveSearchTerm(ByVal Phrase As String) As Boolean
    Function GetSitePages() As ILayoutPageList
    Function GetMetaTags() As IMETAtagList
    Function GetPlugins() As IWebsitePluginList
    Function GetSearchRelevancyRules() As ISearchRelevancyRule()

    ''' <summary>
    ''' Takes 29 positional arguments. Runs of them share a type, such as the three category IDs and
    ''' the three search-category IDs, so argument order must be kept exactly when calling or
    ''' implementing.
    ''' </summary>
    Sub SavePageHit(ByVal sessionID As String, ByVal customerID As String, ByVal websiteID As Integer, ByVal parentSessionID As String, ByVal ip As String, ByVal browser As String, ByVal cameFrom As String, ByVal country As String, ByVal screenID As Integer, ByVal cat1ID As Integer, ByVal cat2ID As Integer, ByVal cat3ID As Integer, ByVal searchCat1ID As Integer, ByVal searchCat2ID As Integer, ByVal searchCat3ID As Integer, ByVal searchBrandID As Integer, ByVal searchKeywords As String, ByVal searchDiameter As Integer, ByVal vehicleMakeID As Integer, ByVal vehicleModelID As Integer, ByVal vehicleYear As Integer, ByVal prodID As Integer, ByVal accountID As Integer, ByVal orderID As Integer, ByVal contentValue As String, ByVal note As String, ByVal orderTotal As Double, ByVal articleID As Integer, ByVal queryString As String)
    Sub SavePageBounceLog(ByVal sessionID As String)
    Sub SavePageActionLog(ByVal sessionID As String, ByVal websiteID As Integer, ByVal screenID As Integer, ByVal action As Integer, ByVal value As String)

    Function GetValidUserID(ByVal username As String, ByVal password As String) As Integer

    Function GetEmailMessages(ByVal MailboxID As Integer, ByVal SearchType As eMailMessageSearchType, ByVal DateFrom As Date, ByVal DateTo As Date, ByVal FolderID As Integer, ByVal Text As String, ByVal ThreadID As Integer, ByVal MessageID As Integer) As DataSet
    ''' <summary>
    ''' Takes the same eight arguments as GetEmailMessages but returns a Byte array instead of a
    ''' DataSet.
    ''' </summary>
    Function GetEmailMessagesParsed(ByVal MailboxID As Integer, ByVal SearchType As eMailMessageSearchType, ByVal DateFrom As Date, ByVal DateTo As Date, ByVal FolderID As Integer, ByVal Text As String, ByVal ThreadID As Integer, ByVal MessageID As Integer) As Byte()
    Function GetEmailData(ByVal MessageID As Integer) As DataTable
    Function GetCountries(ByVal CountryCode As String, ByVal StateAbbr As String) As DataSet
    ''' <summary>
    ''' Adds a CleanData flag to the same country code and state abbreviation pair that GetCountries
    ''' takes.
    ''' </summary>
    Function GetCountryStateInfo(ByVal CountryCode As String, ByVal StateAbbr As String, ByVal CleanData As Boolean) As DataSet
    Sub ReSaveMessage(ByVal MailboxID As Integer, ByVal MessageID As Integer)
    Function GetMailboxes() As IMailbox()

    Sub RegisterEntryPage(ByVal Session As String, ByVal IP As String, ByVal Network As String, ByVal TargetStore As String, ByVal Status As Integer, ByVal CameFrom As String)
    Sub UnsubscribeResponder(ByVal campaignID As Integer, ByVal accountID As Integer, ByVal contactID As Integer)
    Function Get404Subjects() As Data.DataTable
    Function Save404Subjects(ByVal URL As String) As Integer
    Sub SetStoreType(ByVal StoreType As eStoreType, ByVal SupportVehicles As Boolean, ByVal SupportWheels As Boolean)
    ''' <summary>
    ''' The getter and setter form a pair that carries the setting as a String.
    ''' </summary>
    Function GetBlocksEditorSettings() As String
    Sub SetBlocksEditorSettings(ByVal value As String)
    Function GetRegistrationFields() As DataTable
End Interface
