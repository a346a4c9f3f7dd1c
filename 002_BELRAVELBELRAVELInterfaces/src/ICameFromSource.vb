' Declares a minimal record pairing an integer ID with a Source string.
Imports System.Data.SqlClient
Imports BELRAVEL.DBCommon.DBCommon
Public Interface ICameFromSource
    Property ID() As Integer
    Property Source() As String

End Interface
