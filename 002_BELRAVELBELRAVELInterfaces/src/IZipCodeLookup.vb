' Declares IZipCodeLookup with no members, so it requires nothing of implementers.
Imports System.Data.SqlClient
Imports BELRAVEL.DBCommon.DBCommon
Public Interface IZipCodeLookup
End Interface
