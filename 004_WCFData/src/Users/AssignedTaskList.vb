' Keeps a user's assigned tasks in an ArrayList and offers filtered views of them: tasks not in a
' given status, and tasks scheduled for today's weekday. Deletion is deferred by setting a task's
' status to ToDelete instead of removing it, and GetNewID produces negative IDs for items not yet
' stored. The list serializes as an Int32 count followed by each task's own WriteTo output, which
' ReadFrom consumes in the same order.
Imports System
Imports System.Collections
Imports BELRAVEL
Imports BELRAVEL.BELRAVELInterfaces

Namespace Users
    <Serializable()> _
    Public Class AssignedTaskList
        Implements BELRAVELInterfaces.IAssignedTaskList

#Region " Member Variables "

        Protected all As ArrayList
        Private _parent As BELRAVELInterfaces.IUser

#Region " Class Control "

        Public Sub New()
            all = New ArrayList()
        End Sub

#End Region

#Region " Interface Control "

        Public Function Count() As Long Implements BELRAVELInterfaces.IAssignedTaskList.Count
            Return all.Count

        End Function

        Public Function Delete(ByVal Task As IAssignedTask) As Boolean Implements BELRAVELInterfaces.IAssignedTaskList.Delete
            ' The task stays in all and only its status changes, so GetList(eStatus.ToDelete) is
            ' how callers leave it out. The cast throws if the task is not a SingleBase.
            CType(Task, SingleBase).Status = eStatus.ToDelete
            Return True

        End Function

        Public Function GetList() As System.Collections.ArrayList Implements BELRAVELInterfaces.IAssignedTaskList.GetList
            Return all
        End Function

        Public ReadOnly Property IsDirty() As Boolean Implements BELRAVELInterfaces.IAssignedTaskList.IsDirty
            Get
                Dim item As AssignedTask
                ' Iterating as AssignedTask means every element must be an AssignedTask, or the
                ' loop throws an InvalidCastException; the first dirty task ends the scan.
                For Each item In GetList()
                    If item.IsDirty Then Return True
                Next
                Return False
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal id As Long) As BELRAVELInterfaces.IAssignedTask Implements BELRAVELInterfaces.IAssignedTaskList.Item
            Get
                Dim result As AssignedTask
                For Each result In all
                    If result.ID = id Then Return result
                Next
                Return Nothing
            End Get
        End Property

        Public Overridable Function Load() As Boolean Implements BELRAVELInterfaces.IAssignedTaskList.Load

        End Function

        Public Overridable Function NewTask(ByVal Template As IAssignedTask) As IAssignedTask Implements BELRAVELInterfaces.IAssignedTaskList.NewTask

        End Function

        ''' <summary>
        ''' Temporary IDs are negative and below every existing one: with IDs 5, -2 and -1, next_id
        ''' becomes -2 and then -3; an empty list gives -1.
        ''' </summary>
        Protected Function GetNewID() As Integer
            Dim next_id As Integer = 0
            Dim sti As AssignedTask
            For Each sti In GetList()
                If sti.ID < next_id Then next_id = sti.ID
            Next
            next_id -= 1
            Return next_id
        End Function

        Public Property Parent() As BELRAVELInterfaces.IUser Implements BELRAVELInterfaces.IAssignedTaskList.Parent
            Get
                Return _parent
            End Get
            Set(ByVal Value As BELRAVELInterfaces.IUser)
                _parent = Value
            End Set
        End Property

        ''' <summary>
        ''' Builds a new ArrayList, so changing the result leaves all untouched; tasks with any
        ''' status other than OmitStatus are kept.
        ''' </summary>
        Public Function GetList(ByVal OmitStatus As eStatus) As System.Collections.ArrayList Implements BELRAVELInterfaces.IAssignedTaskList.GetList
            Dim result As New ArrayList
            Dim sti As AssignedTask
            For Each sti In all
                If sti.Status <> OmitStatus Then result.Add(sti)
            Next
            Return result
        End Function

        Public Overridable Function SaveDefinition() As Boolean Implements IAssignedTaskList.SaveDefinition

        End Function

        ''' <summary>
        ''' Weekday with FirstDayOfWeek.Sunday numbers Sunday 1 through Saturday 7, so on a
        ''' Wednesday it gives 4 and only WednesdayTask can match. Because just one weekday number
        ''' is true on a given day, the ElseIf chain adds each task at most once.
        ''' </summary>
        Public Function GetTodayList() As System.Collections.ArrayList Implements BELRAVELInterfaces.IAssignedTaskList.GetTodayList
            Dim result As New ArrayList
            Dim sti As AssignedTask
            For Each sti In all
                If sti.MondayTask And Weekday(Today, FirstDayOfWeek.Sunday) = 2 Then
                    result.Add(sti)
                ElseIf sti.TuesdayTask And Weekday(Today, FirstDayOfWeek.Sunday) = 3 Then
                    result.Add(sti)
                ElseIf sti.WednesdayTask And Weekday(Today, FirstDayOfWeek.Sunday) = 4 Then
                    result.Add(sti)
                ElseIf sti.ThursdayTask And Weekday(Today, FirstDayOfWeek.Sunday) = 5 Then
                    result.Add(sti)
                ElseIf sti.FridayTask And Weekday(Today, FirstDayOfWeek.Sunday) = 6 Then
                    result.Add(sti)
                ElseIf sti.SaturdayTask And Weekday(Today, FirstDayOfWeek.Sunday) = 7 Then
                    result.Add(sti)
                ElseIf sti.SundayTask And Weekday(Today, FirstDayOfWeek.Sunday) = 1 Then
                    result.Add(sti)
                End If
            Next

            ' ArrayList.Sort uses each element's IComparable implementation, so the order comes
            ' from AssignedTask, and the call throws if the elements can't be compared.
            result.Sort()
            Return result
        End Function

        Public Overridable Function Save() As Boolean Implements BELRAVELInterfaces.IAssignedTaskList.Save

        End Function

        Public Overridable Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As BELRAVEL.eDetailLevel) Implements BELRAVELInterfaces.IAssignedTaskList.WriteTo
            bw.Write(all.Count)
            For Each item As AssignedTask In all
                item.WriteTo(bw, DetailLevel)
            Next

        End Sub

        Public Overridable Sub ReadFrom(ByVal br As System.IO.BinaryReader) Implements BELRAVELInterfaces.IAssignedTaskList.ReadFrom
            ' Reads the Int32 count written by WriteTo; new tasks are appended to the existing
            ' contents, and Parent is not set here.
            Dim count As Integer = br.ReadInt32()

            For i As Integer = 0 To count - 1
                Dim new_Task As New AssignedTask
                new_Task.ReadFrom(br)
                all.Add(new_Task)
            Next

        End Sub

#End Region

#End Region

#Region " Property access methods "

#End Region

    End Class
End Namespace
