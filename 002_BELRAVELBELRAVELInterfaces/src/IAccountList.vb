''' <summary>
''' Declares an account collection indexed by Integer AccountID and saved together.
''' </summary>
Public Interface IAccountList
    Default ReadOnly Property Item(ByVal AccountID As Integer) As IAccount
    Function Save() As Boolean
    Function GetList() As System.Collections.ArrayList
End Interface
