' Declares contract profiles and their list. IContractProfileList loads, saves and creates
' profiles and fetches one by ID through a non-default Item. Each IContractProfile lists, fetches
' and creates IProjectContract entries.
Imports System.Data.SqlClient
Imports BELRAVEL.DBCommon.DBCommon
#Region " Contracts "

Public Interface IContractProfileList
    Function Load() As Boolean
    Function Save() As Boolean
    Function GetList() As List(Of IContractProfile)
    ReadOnly Property IsDirty() As Boolean
    Function NewProfile() As IContractProfile

    Function Item(ByVal ID As Integer) As IContractProfile
End Interface

Public Interface IContractProfile
    Inherits ISingleBase
    Property ID() As Integer
    Property Name() As String

    Function Contracts() As List(Of IProjectContract)
    Function Contract(ByVal ID As Integer) As IProjectContract
    Function NewContract() As IProjectContract

    ReadOnly Property IsDirty() As Boolean

End Interface

#End Region
