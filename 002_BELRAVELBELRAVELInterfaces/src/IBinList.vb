' Declares a collection of IBin items under an IWarehouse parent, with lookup by numeric id or by
' name, creation, deletion, IsDirty tracking and a Load and Save pair.
Imports System.Data.SqlClient
Imports BELRAVEL.DBCommon.DBCommon
Public Interface IBinList
    Function Count() As Long
    Function Count(ByVal status As eStatus) As Long
    Default ReadOnly Property item(ByVal id As Long) As IBin
    Default ReadOnly Property Item(ByVal name As String) As IBin
    Function GetList() As ArrayList
    Function NewBin() As IBin
    ReadOnly Property IsDirty() As Boolean
    Function Delete(ByVal Bin As IBin) As Boolean
    Property Parent() As IWarehouse
    Function Load() As Boolean
    Function Save() As Boolean
End Interface
