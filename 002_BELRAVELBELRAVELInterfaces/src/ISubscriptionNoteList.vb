' Notes of one subscription. Item(Message) returns a single note, Items(PartialMessage) returns an
' array, and NewNote creates an entry.
Imports System.Collections

Public Interface ISubscriptionNoteList
    Property Parent() As ISubscription
    Function Count() As Long
    Function GetList() As ArrayList
    Function Item(ByVal ID As Integer) As ISubscriptionNote
    Function Item(ByVal Message As String) As ISubscriptionNote
    Function Items(ByVal PartialMessage As String) As ISubscriptionNote()
    Function NewNote() As ISubscriptionNote
    ReadOnly Property IsDirty() As Boolean
End Interface
