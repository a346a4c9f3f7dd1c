' Keeps feedback questions in an ArrayList and provides lookup by ID or name, soft deletion, a
' dirty check, creation of new questions with temporary negative IDs, and binary round-tripping.
' ReadFrom reads an Int32 count and, for each entry, calls NewQuestion, lets the question read its
' own record with this list as context, and appends it. WriteTo writes the count and the records
' in the same layout, optionally only the dirty ones. Load and Save have empty bodies and return
' False unless overridden.
Imports BELRAVEL
Imports BELRAVEL.BELRAVELInterfaces
Imports System.Data.SqlClient
Imports System.IO

Namespace Email
  <Serializable()> _
  Public Class FeedbackQuestionList
    Implements BELRAVEL.BELRAVELInterfaces.IFeedbackQuestionList

#Region "  Member variables  "
    ' ===============================================================
    Protected all As New ArrayList()
#End Region

#Region "  Properties  "
    ' ===============================================================


#End Region

#Region "  Methods   "
    ' ===============================================================
#End Region

#Region "  Interface implementations  "
    ' ===============================================================

    Public Function Count() As Long Implements IFeedbackQuestionList.Count
      Return all.Count
    End Function
    ''' <summary>
    ''' Only marks the question Deleted through its SingleBase status; it stays in the list and the
    ''' call returns True. The object must derive from SingleBase, or DirectCast throws
    ''' InvalidCastException.
    ''' </summary>
    Public Function Delete(ByVal Question As IFeedbackQuestion) As Boolean Implements IFeedbackQuestionList.Delete
      DirectCast(Question, SingleBase).Status = eStatus.Deleted
      Return True
    End Function
    Public Function GetList() As System.Collections.ArrayList Implements IFeedbackQuestionList.GetList
      Return all
    End Function
    ''' <summary>
    ''' Stops at the first dirty question; an empty list gives False.
    ''' </summary>
    ReadOnly Property IsDirty() As Boolean Implements IFeedbackQuestionList.IsDirty
      Get
        Dim dirty As Boolean
        For Each item As IFeedbackQuestion In all
          If item.IsDirty Then
            dirty = True
            Exit For
          End If
        Next
        Return dirty
      End Get
    End Property
    Public ReadOnly Property Item(ByVal id As Long) As BELRAVEL.BELRAVELInterfaces.IFeedbackQuestion Implements BELRAVEL.BELRAVELInterfaces.IFeedbackQuestionList.Item
      Get
        For Each question As IFeedbackQuestion In all
          If question.ID = id Then Return question
        Next
        Return Nothing
      End Get
    End Property
    ''' <summary>
    ''' Uses VB string equality, so matching follows the project's Option Compare setting; the first
    ''' match wins.
    ''' </summary>
    Public ReadOnly Property Item(ByVal name As String) As BELRAVEL.BELRAVELInterfaces.IFeedbackQuestion Implements BELRAVEL.BELRAVELInterfaces.IFeedbackQuestionList.Item
      Get
        For Each question As IFeedbackQuestion In all
          If question.Name = name Then Return question
        Next

        Return Nothing
      End Get
    End Property
    Public Overridable Function Load() As Boolean Implements BELRAVEL.BELRAVELInterfaces.IFeedbackQuestionList.Load

    End Function
    ''' <summary>
    ''' A new question defaults to single vertical display, is marked Dirty and gets a negative ID
    ''' from GetNewID, with this list as its parent; it is not added to the list here.
    ''' </summary>
    Public Overridable Function NewQuestion() As BELRAVEL.BELRAVELInterfaces.IFeedbackQuestion Implements BELRAVEL.BELRAVELInterfaces.IFeedbackQuestionList.NewQuestion
      Dim item As New FeedbackQuestion()
      item.Parent = Me
      item.Type = eOptionDisplay.SingleVertical
      item.Status = eStatus.Dirty
      item.ID = GetNewID()
      Return item
    End Function
    ''' <summary>
    ''' Takes the smallest ID among current questions, capped at zero, and subtracts one: IDs 7, -1
    ''' and -3 give -4, and an empty list gives -1. Each entry must be a FeedbackQuestion, or the
    ''' loop throws InvalidCastException.
    ''' </summary>
    Protected Function GetNewID() As Integer
      Dim newID As Int32 = 0
      For Each item As FeedbackQuestion In GetList()
        If item.ID < newID Then
          newID = item.ID
        End If
      Next
      newID = newID - 1
      Return newID
    End Function
    Public Overridable Function Save() As Boolean Implements BELRAVEL.BELRAVELInterfaces.IFeedbackQuestionList.Save

    End Function
    Public Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As BELRAVEL.eDetailLevel) Implements IFeedbackQuestionList.WriteTo
      Dim lSave As New ArrayList
      If DetailLevel = eDetailLevel.DirtyOnly Then
        For Each item As IFeedbackQuestion In all
          If item.IsDirty Then
            lSave.Add(item)
          End If
        Next
      Else
        lSave = all
      End If
      bw.Write(lSave.Count)
      For Each item As IFeedbackQuestion In lSave
        item.WriteTo(bw, DetailLevel)
      Next
    End Sub
    ''' <summary>
    ''' Each entry starts out as a NewQuestion, so it briefly has Dirty status and a negative ID
    ''' before its own ReadFrom runs; the list is appended to, not cleared.
    ''' </summary>
    Public Sub ReadFrom(ByVal br As System.IO.BinaryReader) Implements IFeedbackQuestionList.ReadFrom
      Dim count As Integer = br.ReadInt32
      For i As Integer = 0 To count - 1
        Dim item As IFeedbackQuestion = NewQuestion()
        item.ReadFrom(br, Me)
        all.Add(item)
      Next
    End Sub

#End Region

  End Class
End Namespace
