' Groups messages into a thread that can be tied to an account, order, order item, ticket, RMA,
' supplier or contact ID, and defines a list of threads owned by a mailbox. A thread keeps its
' messages in an IMessageList, and FullThread returns the whole thread as one string. The list
' creates threads and messages, with four NewMessage overloads covering every mix of template and
' type, including neither. Both types pair WriteTo with a ReadFrom that receives the owner.
Imports BELRAVEL
Imports BELRAVEL.CartEnums

Public Interface IMessageThread
    Inherits ISingleBase
Property Parent() As IMessageThreadList

Property ID() As Integer
Property OldID() As Integer
Property Account() As IAccount
Property Order() As IOrder

Property OrderItem() As IOrderItem
Property Ticket() As ITicket
Property Rma() As IRMA
Property Supplier() As ISupplier

Property Messages() As IMessageList
Function Save() As Boolean
Function FullThread() As String

Property ContactID As Integer
Overloads Sub WriteTo(ByVal bw As IO.BinaryWriter, ByVal DetailLevel As eDetailLevel)
Overloads Sub ReadFrom(ByVal br As IO.BinaryReader, ByVal parent As IMessageThreadList)
End Interface

Public Interface IMessageThreadList
Function Count() As Long
Default ReadOnly Property Item(ByVal id As Long) As IMessageThread

' Remove Item from list
Function Delete(ByVal Mes As IMessageThread) As Boolean

' Loads list based on minimum dates
Function GetList() As ArrayList

' Indicates items can be saved
ReadOnly Property IsDirty() As Boolean
Property Parent() As IMailbox

Function NewMessage() As IMessage
Function NewMessage(ByVal Type As eMailMessageType) As IMessage
Function NewMessage(ByVal Template As IEmailTemplate) As IMessage
Function NewMessage(ByVal Template As IEmailTemplate, ByVal Type As eMailMessageType) As IMessage
Function NewMessageThread() As IMessageThread


Overloads Sub WriteTo(ByVal bw As IO.BinaryWriter, ByVal DetailLevel As eDetailLevel)
Overloads Sub ReadFrom(ByVal br As IO.BinaryReader, ByVal parent As IMailbox)
End Interface
