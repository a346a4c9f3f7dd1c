''' <summary>
''' Declares a login history list that can be loaded and saved and is indexed by Long. Its entries
''' hold only a login date and their parent list.
''' </summary>
Public Interface IAccountLoginHistoryList
    Function Count() As Long
    Default ReadOnly Property Item(ByVal id As Long) As IAccountLoginHistory
    Property Parent() As IAccount
    Function Load() As Boolean
    Function Save() As Boolean
    Function GetList() As System.Collections.ArrayList
End Interface

Public Interface IAccountLoginHistory
    Property LoginDate() As Date
    Property Parent() As IAccountLoginHistoryList
End Interface
