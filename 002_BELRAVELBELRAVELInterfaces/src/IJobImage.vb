' Declares attachments and their list. The list can hang off an account, order, invoice, credit
' card, product or ticket through separate parent properties, and the attachment carries matching
' integer ids. Attachments keep both a local and a remote filename, have Upload overloads, and
' report dirty state at item and list level.
Imports System.Windows.Forms

#Region "Images"


Public Interface IAttachmentList
    Function Count() As Long

    Function Delete(ByVal att As IAttachment) As Boolean
    Default ReadOnly Property Item(ByVal id As Long) As IAttachment
    Default ReadOnly Property Item(ByVal Name As String) As IAttachment
    Property ParentAccount() As IAccount
    Property ParentOrder() As IOrder
    Property ParentInvoice() As IInvoice
    Property ParentCC() As IAccountCC
    Property ParentProduct() As IProduct
    Property ParentTicket() As ITicket
    Function Save() As Boolean
    Function GetList() As System.Collections.ArrayList
    Function GetList(ByVal Folder As IFolder) As System.Collections.ArrayList
    Function NewAttachment() As IAttachment

    ReadOnly Property IsDirty() As Boolean
    ReadOnly Property IsDirtyLocal() As Boolean
    ReadOnly Property IsPublic() As Boolean

    Sub SortByName()

End Interface

''' <summary>
''' Attachments implement IComparable, so an ArrayList of them can be sorted without a comparer.
''' SortByName is declared separately on the list.
''' </summary>
Public Interface IAttachment
    Inherits ISingleBase
    Inherits IComparable

    Property attachID() As Integer
    Property folderID() As Integer 'if = 0 for this account; <> 0  one of his subfolders
    Property accountID() As Integer
    Property orderID() As Integer
    Property orderItemID() As Integer
    Property InvoiceID() As Integer
    Property ProdID() As Integer
    Property TicketID() As Integer
    Property createDate() As Date
    Property createBy() As IUser
    Property name() As String
    Property notes() As String
    Property RemoteFilename() As String

    Property amount() As Double
    Property auditDT() As Date
    Property accountCCId() As Integer

    Property Parent() As IAttachmentList

    ReadOnly Property IsEditable() As Boolean
    ''' <summary>
    ''' One overload takes no arguments; the other takes the store and global settings explicitly.
    ''' </summary>
    Function Upload() As Boolean
    Function Upload(Settings As IStoreSettings, GlobalSettings As IGlobalSettings) As Boolean
    Property LocalFilename() As String
    ReadOnly Property IsDirtyLocal() As Boolean
    Function Clone() As IAttachment

    ReadOnly Property IsPublic() As Boolean

    Property DisplayOrder() As Integer

    ReadOnly Property AttachmentType As eDocumentType

End Interface


#End Region ' Images
