''' <summary>
''' Declares account notes: a list owned by an account that loads, saves, deletes and creates notes,
''' and notes that can save themselves and answer AllowToEdit. A note's accountID is read-only.
''' </summary>
Public Interface IAccountNoteList
    Function Count() As Long
    Function Delete(ByVal note As IAccountNote) As Boolean
    Default ReadOnly Property Item(ByVal id As Long) As IAccountNote
    Property Parent() As IAccount
    Function Load() As Boolean
    Function Save() As Boolean
    Function GetList() As System.Collections.ArrayList
    Function NewNote() As IAccountNote

    ReadOnly Property IsDirty() As Boolean
End Interface

Public Interface IAccountNote
    ReadOnly Property accountID() As Integer
    Property noteID() As Integer
    Property createDate() As Date
    Property createBy() As IUser
    Property note() As String
    Function Save() As Boolean
    Function AllowToEdit() As Boolean

    Property Parent() As IAccountNoteList
End Interface
