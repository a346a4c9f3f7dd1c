' Sets up the request form when it is opened from the login form. It copies the login form's
' configuration into the shared client configuration, picks a store ID from the web service
' address and sets a fixed current user. It then fills the country list and the package table, and
' calls ScreenControl. The step counter starts at 1.
Imports BELRAVEL.BELRAVELInterfaces


Partial Public Class frmRequest
    Inherits System.Windows.Forms.Form

   Private currentStep As Integer = 1
   ''' <summary>
   ''' Maps each package code to its display name and price. The value type is String(), so prices
   ''' are held as text, and custom packages use "-" instead of a price.
   ''' </summary>
   Private packages As New Dictionary(Of String, String())
   Private accountID As Integer = -1
   Private contactID As Integer = -1
   Private noteID As Integer = -1

   Private stepJobWaiting As Integer = 0
   Private disableKey As Boolean = False
   Private active As Boolean = False
   Private lastQueueCheck As DateTime = DateTime.MinValue
   Private welcomeCountdown As Integer = 10

   Public Sub New()
      ' This call is required by the Windows Form Designer.
      InitializeComponent()
   End Sub

   Public Sub New(ByVal Parent As frmLogin)
      ' Runs the designer setup first, so that controls such as cboCountry exist before they are
      ' filled below.
      MyClass.New()

      _parent = Parent

      ClientDomain.CurrentConfiguration.Settings = _parent.Config
      Dim str As String = _parent.txtWebservice.Text
      ' An address containing the test network prefix or localhost selects the test store ID; any
      ' other address is treated as the live server.
      If str.Contains("http://10.0.0") OrElse str.Contains("localhost") Then ' test server
         ClientDomain.CurrentConfiguration.Settings.StoreID = "storeID1"
      Else ' live server
         ClientDomain.CurrentConfiguration.Settings.StoreID = "syreto"
      End If
      ClientDomain.CurrentConfiguration.CurrentUser = New ClientDomain.Business.Users.User(25, "")

      ' init form config
      ' build country list
      Dim countries = ClientDomain.Business.Lookup.LookupMgr.GetCountries
      Dim listC As New ArrayList
      listC.AddRange(countries.Values)
      ' Sorting uses the country objects' own default comparison, so the combo box shows them in
      ' that order.
      listC.Sort()
      cboCountry.Items.Clear()
      For Each item As ICountry In listC
         cboCountry.Items.Add(item)
      Next

      ' build package list
      packages.Add("mB", {"Basic", 199})
      packages.Add("mP", {"Professional", 499})
      packages.Add("mE", {"Elite", 999})

      packages.Add("w250", {"Starter Basic", 99})
      packages.Add("w500", {"Starter Plus", 199})
      packages.Add("w1000", {"Starter Elite", 299})

      packages.Add("w10000", {"Pro Professional", 699})
      packages.Add("w50000", {"Pro Elite", 999})
      packages.Add("w100000", {"Custom Package", "-"})

      packages.Add("t10000", {"Up to 10k pageviews", 99})
      packages.Add("t40000", {"Up to 40k pageviews", 299})
      packages.Add("t150000", {"Up to 150k pageviews", 999})
      packages.Add("t300000", {"Up to 300k pageviews", 1895})
      packages.Add("t500000", {"Up to 500k pageviews", 2995})
      packages.Add("t1000000", {"Up to 1mil pageviews", 5895})
      packages.Add("t2000000", {"Custom Package", "-"})

      ScreenControl()

   End Sub

End Class
