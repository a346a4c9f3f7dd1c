' Declares the redirect URL collection. It is filled through Load, LoadFile or LoadText and has
' two default Item overloads, by Int64 id or by URL string. GroupURLs returns IRedirectURLGroup
' arrays from an IRedirectPatternList, and one overload also takes an e404RedirectURLType and a
' search pattern. Possible URLs are read as a DataTable and removed through a separate call.
Imports System.Data
Public Interface IRedirectURLList

    Function Count() As Int64

    Default ReadOnly Property Item(ByVal id As Int64) As IRedirectURL
    Default ReadOnly Property Item(ByVal URL As String) As IRedirectURL

    Function Load() As Boolean
    Function Save() As Boolean

    Function GetList() As ArrayList

    ReadOnly Property IsDirty() As Boolean

    Function LoadFile(ByVal Filename As String) As Boolean
    Function LoadText(ByVal Text As String) As Boolean

    Function GroupURLs(ByVal Patterns As IRedirectPatternList) As IRedirectURLGroup()
    Function GroupURLs(ByVal Type As e404RedirectURLType, ByVal Patterns As IRedirectPatternList, ByVal SearchPattern As String) As IRedirectURLGroup()
    Function GetPossibleURLs() As DataTable
    Sub DeletePossibleURLs()
End Interface
