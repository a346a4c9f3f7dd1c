' Manages the whole set of feedback questions: it loads and saves them as a batch, creates and
' deletes entries, and serializes the list as one unit.
Imports System.IO

Public Interface IFeedbackQuestionList
    Function Count() As Long
    ''' <summary>
    ''' There are two default indexers: a String argument looks up by name and a numeric one by id,
    ''' so an Integer id widens to the Long overload.
    ''' </summary>
    Default ReadOnly Property Item(ByVal name As String) As IFeedbackQuestion
    Default ReadOnly Property Item(ByVal id As Long) As IFeedbackQuestion
    Function Load() As Boolean
    Function Delete(ByVal Question As IFeedbackQuestion) As Boolean
    Function Save() As Boolean
    Function GetList() As ArrayList
    ReadOnly Property IsDirty() As Boolean
    Function NewQuestion() As IFeedbackQuestion
    Sub WriteTo(ByVal bw As BinaryWriter, ByVal DetailLevel As eDetailLevel)
    Sub ReadFrom(ByVal br As BinaryReader)
End Interface
