' Defines a user's task with title, message, dates, importance and optional links to an order or
' ticket; it can be sorted through IComparable and is held in an IPersonalTaskList. WriteTo and
' ReadFrom serialize it with binary streams, which store no field names, so ReadFrom has to read
' the fields in the exact order WriteTo wrote them.
Imports System
Imports System.IO
Public Interface IPersonalTask
    Inherits ISingleBaseValidator, IComparable

#Region " Properities of IPersonalTask "

    Property [ID]() As Integer
    Property [Creator]() As ISimpleUser
    Property [Parent]() As IPersonalTaskList
    Property [Folder]() As IFollowupFolder
    Property [Title]() As String
    Property [Message]() As String

    Property [CreateDate]() As Date
    Property [CompleteDate]() As Date
    Property [StartDate]() As Date
    Property [ReminderDate]() As Date

    Property [Important]() As Boolean
    Property [Order]() As IOrder
    Property [TicketID]() As Integer
    Property [TicketTaskID]() As Integer

    ReadOnly Property [IsCompleted]() As Boolean

    Function [Clone]() As IPersonalTask

    'Extra
    ReadOnly Property DueInLabel() As String
    ReadOnly Property DueIn() As Integer
    ReadOnly Property IsReminderNeeded() As Boolean
    '-------------------------------------------------------------
    Sub WriteTo(ByVal bw As BinaryWriter, ByVal DetailLevel As eDetailLevel)
    ''' <summary>
    ''' ReadFrom receives the parent list but no detail level. A stream written at a reduced level
    ''' can be read back only if that level can be recovered from the stream itself.
    ''' </summary>
    Sub ReadFrom(ByVal br As BinaryReader, ByVal parent As IPersonalTaskList)
#End Region

End Interface
