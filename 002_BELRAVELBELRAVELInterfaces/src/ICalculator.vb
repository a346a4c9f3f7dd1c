Imports System.Data.SqlClient
Imports BELRAVEL.DBCommon.DBCommon
