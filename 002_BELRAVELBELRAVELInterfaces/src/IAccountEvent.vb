''' <summary>
''' Declares a call log list owned by an IContactBase that loads, saves and creates calls. Each call
''' entry can be validated and holds its time, note, user, status, and the emotion at start and
''' finish.
''' </summary>
Public Interface IAccountCallHistoryList
    Function Count() As Long

    Default ReadOnly Property Item(ByVal id As Long) As IAccountCallHistory
    Property Parent() As IContactBase
    Function Load() As Boolean
    Function Save() As Boolean
    Function GetList() As ArrayList
    Function NewCall() As IAccountCallHistory
    ReadOnly Property IsDirty() As Boolean


End Interface

Public Interface IAccountCallHistory
    Inherits ISingleBaseValidator

    Property ID() As Integer
    Property Called() As Date
    Property Note() As String
    Property Parent() As IAccountCallHistoryList
    Property User() As IUser
    Property EmotionStart As eEmotion
    Property EmotionFinish As eEmotion
    Property CallStatus As eCallStatus
End Interface
