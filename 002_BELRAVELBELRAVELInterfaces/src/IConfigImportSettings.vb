' Declares the Rule argument of IConfigMgr.Import. Every member is a read-write Boolean named
' after a website or store section.
Imports System.Data.SqlClient
Imports BELRAVEL.DBCommon.DBCommon
Public Interface IConfigImportSettings
    Property WebsiteInfo() As Boolean
    Property WebsiteSetttings() As Boolean
    Property WebsiteRSS() As Boolean
    Property WebsiteInfoPages() As Boolean
    Property WebsiteFAQ() As Boolean
    Property WebsiteLinkExchange() As Boolean
    Property StoreLegal() As Boolean
    Property StoreAudits() As Boolean
    Property StoreSalesTax() As Boolean
    Property StorePaymentMethods() As Boolean
    Property StoreRMA() As Boolean
    Property StoreShippingRules() As Boolean
End Interface
