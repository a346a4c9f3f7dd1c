''' <summary>
''' Settings holding action and store limits, four Allow switches, a hold URL and an Int16 warning
''' flag, plus a read-only product list and a settable service list.
''' </summary>
Public Interface IAccountAGSettings
    Property ActionLimit() As Integer
    Property StoreLimit() As Integer
    Property AllowSkins() As Boolean
    Property AllowTemplates() As Boolean
    Property AllowKeywords() As Boolean
    Property HoldURL() As String
    Property WarningFlag() As Int16
    Property AllowExtendedApplications() As Boolean
    ReadOnly Property Products() As IProductList
    Property Services() As IAccountAGServiceList
End Interface
