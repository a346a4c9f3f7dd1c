' Declares the store configuration manager. It is a key-value settings store with Save and dirty
' tracking, and it gives access to store settings, email templates, shipping rates, canned
' messages and gift cards. It also covers export, import, cache resets, proxy and launcher data.
Imports System.Data.SqlClient
Imports BELRAVEL.DBCommon.DBCommon

Public Interface IConfigMgr
    ''' <summary>
    ''' Values are untyped Object, so callers cast what GetValue returns. SetValue accepts any value
    ''' for a key.
    ''' </summary>
    Function GetValue(ByVal Key As String) As Object
    Sub SetValue(ByVal Key As String, ByVal Value As Object)
    Function AllKeys() As String()
    Function Save() As Boolean
    Function SaveLocalSettings() As Boolean

    ''' <summary>
    ''' This is the default property, so cfg("key") is a Boolean membership test, not a value
    ''' lookup.
    ''' </summary>
    Default ReadOnly Property ContainsKey(ByVal Key As String) As Boolean
    Property IsDirty As Boolean

    Sub ResetDefaults(ByVal OverwriteFile As Boolean)
    Sub ResetDefaults()

    ReadOnly Property ProxyObject() As System.Net.WebProxy

    Property StoreSettings() As IStoreSettings
    ReadOnly Property IsStoreSettingsLoaded As Boolean

    ReadOnly Property EmailTemplates() As IEmailTemplateList
    ReadOnly Property EmailTemplatesLoaded() As Boolean
    ''' <summary>
    ''' This read-only property takes a SupplierID and returns a DataTable. SaveShippingRates is its
    ''' write counterpart.
    ''' </summary>
    ReadOnly Property GetShippingRates(ByVal SupplierID As Integer) As DataTable
    ReadOnly Property GlobalSettings() As IGlobalSettings


    Property StoreID As String
    Function SaveShippingRates(ByVal SupplierID As Integer, ByVal DT As DataTable) As Boolean
    Function RequestLicenseFile(ByVal FirstName As String, ByVal LastName As String, ByVal Email As String, ByVal Phone As String, ByVal Domain As String) As Boolean
    Function SendEmailMessage(ByVal ToAddress As String, ByVal Subject As String, ByVal Body As String) As Boolean

    Function Clone() As IConfigMgr
    Function GetURLSubmissionEngines() As IURLSubmissionEngine()

    ReadOnly Property CannedMessages() As ICannedMessageCatList
    ReadOnly Property GiftCards() As IGiftCardList

    ReadOnly Property TempPath() As String
    Property FileLocation() As String
    ReadOnly Property LatestLauncherVersion() As Version
    ReadOnly Property LatestLauncherPackage() As String
    ReadOnly Property LatestLauncherpackagePartial() As String

    ReadOnly Property DowntimePage() As String
    ReadOnly Property IsNewStore() As Boolean

    Function Export(ByVal Filename As String) As Boolean
    ''' <summary>
    ''' Import takes an IConfigImportSettings rule next to the file name, while Export takes only
    ''' the file name.
    ''' </summary>
    Function Import(ByVal Filename As String, ByVal Rule As IConfigImportSettings) As Boolean

    Function ProxyControl(ByVal Command As String, ByVal Value As String) As Boolean
    Function CreateCName(ByVal Value As String, ByVal Destination As String) As Boolean

    Function ProxyCredentials() As Dictionary(Of String, String)

    Sub CleanProductImageCache(ByVal ImageType As Integer)
    Sub ResetCache(ByVal Flag As String)

    ReadOnly Property WebsiteURL() As String
    Sub SaveConfigFlag(ByVal Flag As Integer)

    ''' <summary>
    ''' Both checks return a String, not a Boolean.
    ''' </summary>
    Function IsConfigAvailable() As String
    Function IsConfigSaveAllowed() As String

    Function ReplaceTextTags() As Boolean
End Interface
