' Declares authorization settings: login and transaction key, version, test mode, delimiting
' options, duplicate window, merchant email, organization type, and the server URL, verb and HTTP
' credentials.
Imports System.Data.SqlClient
Imports BELRAVEL.DBCommon.DBCommon
Public Interface ICreditCardAuthorization
    Property LoginID() As String
    Property TransactionKey() As String
    Property Version() As String
    Property IsTestMode() As Boolean
    Property DelimetedChar() As String
    Property IsDataDelimited() As Boolean
    Property DuplicateWindow() As Integer
    Property IsMerchantEmail() As Boolean
    Property CustomerOrganizationType() As String
    Property MerchantEmail() As String
    Property ServerURL() As String
    Property ServerVerb() As String
    Property HttpUser() As String
    Property HttpPassword() As String
End Interface
