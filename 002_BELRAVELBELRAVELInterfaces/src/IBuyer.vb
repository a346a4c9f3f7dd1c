' Declares a minimal record pairing an integer ID with a Name.
Imports System.Data.SqlClient
Imports BELRAVEL.DBCommon.DBCommon
Public Interface IBuyer
    Property ID() As Integer
    Property Name() As String

End Interface
