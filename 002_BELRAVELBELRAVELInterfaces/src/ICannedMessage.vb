' Declares a three-level model of canned messages: ICannedMessageCatList holds ICannedMesssageCat
' categories, which hold ICannedMessage entries. Parent properties point each level back to its
' owner, and the list exposes an IUser. A category's default GetMessageByID property finds a
' message by ID. Clone exists on the list and on messages but not on categories.
Imports System.Data.SqlClient
Imports BELRAVEL.DBCommon.DBCommon
Public Interface ICannedMesssageCat
    Inherits ISingleBase

    Property ID() As Integer
    Property Name() As String
    ReadOnly Property Messages() As ArrayList
    Property LookupOnly() As Boolean
    Function NewMessage() As ICannedMessage
    Property Parent() As ICannedMessageCatList
    Default ReadOnly Property GetMessageByID(ByVal ID As Integer) As ICannedMessage
End Interface

Public Interface ICannedMessageCatList
    Function Count() As Long
    Default ReadOnly Property item(ByVal id As Long) As ICannedMesssageCat
    Function Load() As Boolean
    Function Save() As Boolean
    Function GetList() As ArrayList
    Function GetList(ByVal OmitStatus As eStatus) As ArrayList
    Function NewCategory() As ICannedMesssageCat
    ReadOnly Property User() As IUser
    Function Clone() As ICannedMessageCatList
End Interface

Public Interface ICannedMessage
    Inherits ISingleBase

    Property Parent() As ICannedMesssageCat
    Property ID() As Integer
    Property Topic() As String
    Property Message() As String
    Property DisplayOrder() As Integer
    Function Clone() As ICannedMessage
End Interface
