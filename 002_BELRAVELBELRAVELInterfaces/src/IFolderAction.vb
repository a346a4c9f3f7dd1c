' One entry in a mail folder's action list, carrying an email address, an account and a supplier;
' it can be cloned and written to or read from a binary stream.
Imports System.IO

Public Interface IFolderAction
    Inherits ISingleBaseValidator

    Property Parent() As IFolderActionList
    Property ID() As Integer
    Property OldID() As Integer
    Property EmailAddress() As String
    Property Account() As IAccount
    Property Supplier() As ISupplier

    Function Clone() As IFolderAction
    Sub WriteTo(ByVal bw As BinaryWriter, ByVal DetailLevel As eDetailLevel)
    Sub ReadFrom(ByVal br As BinaryReader, ByVal parent As IFolderActionList)
End Interface
