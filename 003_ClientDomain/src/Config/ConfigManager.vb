Imports System.IO
Imports System.Net
Imports BELRAVEL
Imports BELRAVEL.BELRAVELInterfaces

Namespace Business.Config
    ''' <summary>
    ''' The program's settings: local values kept as "key=value" lines in LocalSettings.txt beside the program,
    ''' and what the feeder service says about the launcher. Members nothing in the project calls are plain.
    ''' </summary>
    <Serializable()> _
    Public Class ConfigManager
        Implements IConfigMgr

        ''' <summary>
        ''' The constructor reads and Save writes this same name under FileLocation, so changing it
        ''' moves both ends together.
        ''' </summary>
        Private Const SettingsFile As String = "LocalSettings.txt"
        ''' <summary>
        ''' This is the in-memory store for every setting. Keys use the default ordinal comparer, so
        ''' "proxyServer" and "ProxyServer" are separate entries.
        ''' </summary>
        Private ReadOnly _values As New Dictionary(Of String, String)

        ''' <summary>
        ''' Loads once, from the program's base directory. A missing file leaves the store empty
        ''' rather than failing, and later edits to the file are not seen by this instance.
        ''' </summary>
        Public Sub New()
            FileLocation = AppDomain.CurrentDomain.BaseDirectory
            Dim p As String = Path.Combine(FileLocation, SettingsFile)
            If Not File.Exists(p) Then Return
            For Each line As String In File.ReadAllLines(p)
                ' Splits on the first '=' only, so "a=b=c" gives key "a" and value "b=c". Lines
                ' where i is -1 or 0 are skipped, nothing is trimmed, and a repeated key keeps its
                ' last line's value.
                Dim i As Integer = line.IndexOf("=")
                If i > 0 Then _values(line.Substring(0, i)) = line.Substring(i + 1)
            Next
        End Sub

        ''' <summary>
        ''' This is not read from the settings file. When this class is the configured settings,
        ''' WrapService appends it as sn, and an unset StoreID gives an empty sn.
        ''' </summary>
        Public Property StoreID As String Implements IConfigMgr.StoreID
        ''' <summary>The folder Save writes the settings file to.</summary>
        Public Property FileLocation As String Implements IConfigMgr.FileLocation

        ''' <summary>
        ''' A key never set reads as "", so the login form's fields never get Nothing.
        ''' </summary>
        Public Function GetValue(ByVal Key As String) As Object Implements IConfigMgr.GetValue
            ' Returns Object but always holds a String, which lets ProxyObject assign the results
            ' straight to String variables.
            If _values.ContainsKey(Key) Then Return _values(Key)
            Return ""
        End Function

        Public Sub SetValue(ByVal Key As String, ByVal Value As Object) Implements IConfigMgr.SetValue
            ' Keeps only the ToString text, so SetValue("proxyPort", 8080) reads back as "8080". A
            ' Nothing value stores "" rather than removing the key. Changes stay in memory until
            ' Save.
            _values(Key) = If(Value, "").ToString
        End Sub

        Public Function AllKeys() As String() Implements IConfigMgr.AllKeys
            Return _values.Keys.ToArray
        End Function

        ''' <summary>
        ''' The default property answers whether a key exists, so cfg("x") yields a Boolean, not the
        ''' value.
        ''' </summary>
        Default Public ReadOnly Property ContainsKey(ByVal Key As String) As Boolean Implements IConfigMgr.ContainsKey
            Get
                Return _values.ContainsKey(Key)
            End Get
        End Property

        Public Function Save() As Boolean Implements IConfigMgr.Save
            ' Rewrites the whole file with one line per entry, in FileLocation as it is now, which
            ' a caller may have changed since construction. Values containing '=' survive the
            ' round trip. An IO error comes out as an exception, never as a False return.
            File.WriteAllLines(Path.Combine(FileLocation, SettingsFile), _values.Select(Function(kv) kv.Key & "=" & kv.Value).ToArray)
            Return True
        End Function

        ''' <summary>
        ''' Nothing when no proxy server is set; the port and login are added when given.
        ''' </summary>
        Public ReadOnly Property ProxyObject As WebProxy Implements IConfigMgr.ProxyObject
            Get
                ' Absent keys read as "" through GetValue, so the checks below need no Nothing
                ' tests.
                Dim server As String = GetValue("proxyServer"), port As String = GetValue("proxyPort"), user As String = GetValue("proxyUser")
                ' A new WebProxy is built on each read, so SetValue changes apply on the next
                ' access.
                If server = "" Then Return Nothing
                ' Adds a port only when one is given: server "proxy1" with port "3128" gives
                ' "proxy1:3128", and an empty port leaves "proxy1".
                Dim p As New WebProxy(server & If(port = "", "", ":" & port))
                ' A missing proxyPass gives an empty password.
                If user <> "" Then p.Credentials = New NetworkCredential(user, CStr(GetValue("proxyPass")))
                Return p
            End Get
        End Property

        Public ReadOnly Property LatestLauncherVersion As Version Implements IConfigMgr.LatestLauncherVersion
            Get
                ' Each read makes a service call. WrapService uses CurrentConfiguration.Settings,
                ' which must be set first.
                Dim f As New feederService.BELRAVELFeeder
                CurrentConfiguration.WrapService(f)
                ' The Version constructor parses the reply, so a reply that is not in
                ' major.minor[.build[.revision]] form throws.
                Return New Version(f.GetLatestLauncherVersion())
            End Get
        End Property

        Public ReadOnly Property LatestLauncherPackage As String Implements IConfigMgr.LatestLauncherPackage
            Get
                Dim f As New feederService.BELRAVELFeeder
                CurrentConfiguration.WrapService(f)
                Return f.GetLatestLauncherPackage()
            End Get
        End Property

        ''' <summary>
        ''' Sends the sign-up wizard's "key~value" lines to the service the credentials name, through this proxy server.
        ''' Action 1 returns the account, contact and note IDs; action 2 (create) the seconds its store build takes;
        ''' action 4 the seconds that build has left, "0" once done.
        ''' </summary>
        Public Function UploadLauncherData(ByVal Credentials As Credentials, ByVal Data As String()) As String()
            Dim f As New feederService.BELRAVELFeeder
            ' Uses the credentials' full URI as is, without the sn and uid that WrapService adds.
            ' Only the proxy comes from this instance.
            f.Url = Credentials.ServiceUri.AbsoluteUri
            f.Proxy = ProxyObject
            Return f.UploadLauncherData(Data)
        End Function

        ''' <summary>
        ''' This throws on every call, as does every Sub and Function from here down. Settings are
        ''' written only through Save.
        ''' </summary>
        Public Function SaveLocalSettings() As Boolean Implements IConfigMgr.SaveLocalSettings
            Throw New NotSupportedException
        End Function
        ''' <summary>
        ''' IsDirty is a plain flag, and neither SetValue nor Save changes it.
        ''' </summary>
        Public Property IsDirty As Boolean Implements IConfigMgr.IsDirty
        Public Sub ResetDefaults(ByVal OverwriteFile As Boolean) Implements IConfigMgr.ResetDefaults
            Throw New NotSupportedException
        End Sub
        Public Sub ResetDefaults() Implements IConfigMgr.ResetDefaults
            Throw New NotSupportedException
        End Sub
        Public Property StoreSettings As IStoreSettings Implements IConfigMgr.StoreSettings
        ''' <summary>
        ''' The read-only auto-properties from here down are never assigned in this class. So
        ''' IsStoreSettingsLoaded is always False and EmailTemplates is always Nothing.
        ''' </summary>
        Public ReadOnly Property IsStoreSettingsLoaded As Boolean Implements IConfigMgr.IsStoreSettingsLoaded
        Public ReadOnly Property EmailTemplates As IEmailTemplateList Implements IConfigMgr.EmailTemplates
        Public ReadOnly Property EmailTemplatesLoaded As Boolean Implements IConfigMgr.EmailTemplatesLoaded
        Public ReadOnly Property GetShippingRates(ByVal SupplierID As Integer) As DataTable Implements IConfigMgr.GetShippingRates
            Get
                Throw New NotSupportedException
            End Get
        End Property
        Public ReadOnly Property GlobalSettings As IGlobalSettings Implements IConfigMgr.GlobalSettings
        Public Function SaveShippingRates(ByVal SupplierID As Integer, ByVal DT As DataTable) As Boolean Implements IConfigMgr.SaveShippingRates
            Throw New NotSupportedException
        End Function
        Public Function RequestLicenseFile(ByVal FirstName As String, ByVal LastName As String, ByVal Email As String, ByVal Phone As String, ByVal Domain As String) As Boolean Implements IConfigMgr.RequestLicenseFile
            Throw New NotSupportedException
        End Function
        Public Function SendEmailMessage(ByVal ToAddress As String, ByVal Subject As String, ByVal Body As String) As Boolean Implements IConfigMgr.SendEmailMessage
            Throw New NotSupportedException
        End Function
        Public Function Clone() As IConfigMgr Implements IConfigMgr.Clone
            Throw New NotSupportedException
        End Function
        Public Function GetURLSubmissionEngines() As IURLSubmissionEngine() Implements IConfigMgr.GetURLSubmissionEngines
            Throw New NotSupportedException
        End Function
        Public ReadOnly Property CannedMessages As ICannedMessageCatList Implements IConfigMgr.CannedMessages
        Public ReadOnly Property GiftCards As IGiftCardList Implements IConfigMgr.GiftCards
        Public ReadOnly Property TempPath As String Implements IConfigMgr.TempPath
        Public ReadOnly Property LatestLauncherpackagePartial As String Implements IConfigMgr.LatestLauncherpackagePartial
        Public ReadOnly Property DowntimePage As String Implements IConfigMgr.DowntimePage
        Public ReadOnly Property IsNewStore As Boolean Implements IConfigMgr.IsNewStore
        Public Function Export(ByVal Filename As String) As Boolean Implements IConfigMgr.Export
            Throw New NotSupportedException
        End Function
        Public Function Import(ByVal Filename As String, ByVal Rule As IConfigImportSettings) As Boolean Implements IConfigMgr.Import
            Throw New NotSupportedException
        End Function
        Public Function ProxyControl(ByVal Command As String, ByVal Value As String) As Boolean Implements IConfigMgr.ProxyControl
            Throw New NotSupportedException
        End Function
        Public Function CreateCName(ByVal Value As String, ByVal Destination As String) As Boolean Implements IConfigMgr.CreateCName
            Throw New NotSupportedException
        End Function
        Public Function ProxyCredentials() As Dictionary(Of String, String) Implements IConfigMgr.ProxyCredentials
            Throw New NotSupportedException
        End Function
        Public Sub CleanProductImageCache(ByVal ImageType As Integer) Implements IConfigMgr.CleanProductImageCache
            Throw New NotSupportedException
        End Sub
        Public Sub ResetCache(ByVal Flag As String) Implements IConfigMgr.ResetCache
            Throw New NotSupportedException
        End Sub
        Public ReadOnly Property WebsiteURL As String Implements IConfigMgr.WebsiteURL
        Public Sub SaveConfigFlag(ByVal Flag As Integer) Implements IConfigMgr.SaveConfigFlag
            Throw New NotSupportedException
        End Sub
        Public Function IsConfigAvailable() As String Implements IConfigMgr.IsConfigAvailable
            Throw New NotSupportedException
        End Function
        Public Function IsConfigSaveAllowed() As String Implements IConfigMgr.IsConfigSaveAllowed
            Throw New NotSupportedException
        End Function
        Public Function ReplaceTextTags() As Boolean Implements IConfigMgr.ReplaceTextTags
            Throw New NotSupportedException
        End Function
    End Class
End Namespace
