' Keeps a user's personal tasks in a list and streams them as an Int32 count followed by each
' task. Lookup goes by ID or by title, and GetList can return a filtered copy that leaves out one
' status. Delete only marks a status, so deleted tasks remain in the list and its stream until
' that status is filtered out. Load, Save, NewTask and TransferTasks return False or Nothing in
' this class and are Overridable for subclasses to supply.
Imports BELRAVEL

Namespace Users

	<Serializable()> _
	Public Class PersonalTaskList
		Implements BELRAVELInterfaces.IPersonalTaskList

		''' <summary>
		''' Holds PersonalTask objects. Loops cast each entry to PersonalTask, so other types would
		''' throw InvalidCastException.
		''' </summary>
		Protected all As ArrayList
		Protected _parent As BELRAVELInterfaces.IUser

		Public Sub New()
			all = New ArrayList
		End Sub

		' Implements BELRAVELInterfaces.IPersonalTaskList.Count
		Public Function Count() As Int64 Implements BELRAVELInterfaces.IPersonalTaskList.Count
			Return all.Count
		End Function

		' Implements BELRAVELInterfaces.IPersonalTaskList.Delete
		Public Function Delete(ByVal Task As BELRAVELInterfaces.IPersonalTask) As Boolean Implements BELRAVELInterfaces.IPersonalTaskList.Delete
			' The task stays in the list. GetList(eStatus.Deleted) is the shown way to leave such
			' tasks out.
			CType(Task, SingleBase).Status = eStatus.Deleted
			Return True
		End Function

		' Implements BELRAVELInterfaces.IPersonalTaskList.GetList
		Public Function GetList() As ArrayList Implements BELRAVELInterfaces.IPersonalTaskList.GetList
			' Returns the live list, so callers' changes affect this object directly.
			Return all
		End Function

        ''' <summary>
        ''' Builds a new ArrayList that shares the same task objects. For example, tasks with
        ''' statuses Deleted, Synchronized and Deleted, filtered with OmitStatus = Deleted, give a
        ''' one-element list.
        ''' </summary>
        Public Function GetList(ByVal OmitStatus As eStatus) As System.Collections.ArrayList Implements BELRAVELInterfaces.IPersonalTaskList.GetList
            Dim array As ArrayList = New ArrayList()

            For Each item As PersonalTask In all
                If item.Status = OmitStatus Then Continue For
                array.Add(item)
            Next

            Return array
        End Function

		' Implements BELRAVELInterfaces.IPersonalTaskList.IsDirty
		Public ReadOnly Property IsDirty() As Boolean Implements BELRAVELInterfaces.IPersonalTaskList.IsDirty
			Get
				' Walks the unfiltered list, so a dirty task already marked Deleted still makes
				' the list dirty.
				For Each Task As PersonalTask In GetList()
					If Task.IsDirty Then Return True
				Next
				Return False
			End Get
		End Property

		' Implements BELRAVELInterfaces.IPersonalTaskList.Item (Defaults By ID)
		Public Default ReadOnly Property Item(ByVal id As Int64) As BELRAVELInterfaces.IPersonalTask Implements BELRAVELInterfaces.IPersonalTaskList.Item
			Get
				Dim work As PersonalTask
				' Returns the first task with a matching ID, or Nothing.
				For Each work In all
					If work.ID = id Then Return work
				Next
				Return Nothing
			End Get
		End Property

		' Implements BELRAVELInterfaces.IPersonalTaskList.Item (Get by name)
		Public Default ReadOnly Property Item(ByVal name As String) As BELRAVELInterfaces.IPersonalTask Implements BELRAVELInterfaces.IPersonalTaskList.Item
			Get
				For Each work As PersonalTask In all
					' The string lookup compares against Title.
					If work.Title = name Then Return work
				Next
				Return Nothing
			End Get
		End Property

		' Implements BELRAVELInterfaces.IPersonalTaskList.Load (Loads all tasks)
		Public Overridable Function Load() As Boolean Implements BELRAVELInterfaces.IPersonalTaskList.Load
			' Because this delegates to Load(False), overriding Load(Boolean) in a subclass also
			' changes the parameterless call.
			Return Load(False)
		End Function

		' Implements BELRAVELInterfaces.IPersonalTaskList.Load (Loads all reminding tasks)
		Public Overridable Function Load(ByVal ReminderElapsingOnly As Boolean) As Boolean Implements BELRAVELInterfaces.IPersonalTaskList.Load
			' Returns False without loading anything in this class.
			Return False
		End Function

		' Implements BELRAVELInterfaces.IPersonalTaskList.Load (Loads for the specified folder, type, date range)
		Public Overridable Function Load(ByVal Folder As BELRAVELInterfaces.IFollowupFolder, ByVal Type As eFollowupType, ByVal DateFrom As Date, ByVal DateTo As Date) As Boolean Implements BELRAVELInterfaces.IPersonalTaskList.Load
			Return False
		End Function

		' Implements BELRAVELInterfaces.IPersonalTaskList.NewTask
		Public Overridable Function NewTask() As BELRAVELInterfaces.IPersonalTask Implements BELRAVELInterfaces.IPersonalTaskList.NewTask
			Return Nothing
		End Function

		' Determines a new, unique (negative) ID: one below the smallest ID in the list.
		Private Function GetNewID() As Integer
			' Since min starts at 0, positive IDs are ignored. IDs 3 and -4 give -5, IDs 3 and 8
			' give -1, and an empty list gives -1.
			Dim min As Integer = 0
			For Each work As PersonalTask In GetList()
				If work.ID < min Then min = work.ID
			Next
			min -= 1
			Return min
		End Function

		' Implements BELRAVELInterfaces.IPersonalTaskList.Parent
		Public Property Parent() As BELRAVELInterfaces.IUser Implements BELRAVELInterfaces.IPersonalTaskList.Parent
			Get
				Return _parent
			End Get
			Set(ByVal Value As BELRAVELInterfaces.IUser)
				_parent = Value
			End Set
		End Property

		' Implements BELRAVELInterfaces.IPersonalTaskList.Save
		Public Overridable Function Save() As Boolean Implements BELRAVELInterfaces.IPersonalTaskList.Save
			Return False
		End Function

		' Implements BELRAVELInterfaces.IPersonalTaskList.TransferTasks
		Public Overridable Function TransferTasks(ByVal Tasks() As BELRAVELInterfaces.IPersonalTask, ByVal NewUser As BELRAVELInterfaces.IUser) As Boolean Implements BELRAVELInterfaces.IPersonalTaskList.TransferTasks
			Return False
		End Function

		Public Overridable Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As eDetailLevel) Implements BELRAVELInterfaces.IPersonalTaskList.WriteTo
			' The layout is only a count and the tasks, with no trailing flag, which differs from
			' the follow-up list's stream.
			bw.Write(all.Count)
			For Each item As PersonalTask In all
				item.WriteTo(bw, DetailLevel)
			Next
		End Sub

		''' <summary>
		''' Each task is read with this list as its parent and appended. A count of zero or less
		''' reads nothing more.
		''' </summary>
		Public Overridable Sub ReadFrom(ByVal br As System.IO.BinaryReader) Implements BELRAVELInterfaces.IPersonalTaskList.ReadFrom
			Dim cnt As Integer = br.ReadInt32
			' Each new task is handed this list before being appended after any existing entries.
			For i As Integer = 0 To cnt - 1
				Dim item As New PersonalTask
				item.ReadFrom(br, Me)
				all.Add(item)
			Next
		End Sub

	End Class

End Namespace
