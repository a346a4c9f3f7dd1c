' Declares a CLS-compliant record holding a title, layout, description and an integer Id.
Imports System.Data.SqlClient
Imports BELRAVEL.DBCommon.DBCommon
<CLSCompliant(True)> _
Public Interface IBlocksTemplate
    Property Title() As String
    Property Layout() As String
    Property Description() As String
    Property Id() As Integer
End Interface
