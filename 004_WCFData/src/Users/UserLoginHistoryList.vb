' Keeps a user's login-history entries in an ArrayList and streams them as an Int32 count followed
' by each entry. Both indexers treat their argument as a position in the list, not as a field of
' the entries. Failed lookups yield Nothing. Delete, Load and Save do nothing in this class and
' return Nothing, which the Boolean return type turns into False. IsDirty reports True when any
' entry is not Synchronized.
Namespace Users

	<Serializable()> _
	Public Class UserLoginHistoryList
		Implements BELRAVEL.BELRAVELInterfaces.IUserLoginHistoryList

		''' <summary>
		''' Created with the field, so the list is never Nothing, even without a constructor.
		''' </summary>
		Protected _LoginHistoryList As ArrayList = New ArrayList
		Protected _Parent As BELRAVEL.BELRAVELInterfaces.IUser

		Public Function Count() As Int64 Implements BELRAVEL.BELRAVELInterfaces.IUserLoginHistoryList.Count
			Return _LoginHistoryList.Count
		End Function

		Public Function Delete(ByVal LoginAccess As BELRAVEL.BELRAVELInterfaces.IUserLoginHistory) As Boolean Implements BELRAVEL.BELRAVELInterfaces.IUserLoginHistoryList.Delete
			' Nothing converts to False: no entry is removed or marked.
			Return Nothing
		End Function

		Public Function GetList() As System.Collections.ArrayList Implements BELRAVEL.BELRAVELInterfaces.IUserLoginHistoryList.GetList
			Return _LoginHistoryList
		End Function

		Default Public ReadOnly Property Item(ByVal id As Long) As BELRAVEL.BELRAVELInterfaces.IUserLoginHistory Implements BELRAVEL.BELRAVELInterfaces.IUserLoginHistoryList.Item
			Get
				Try
					' The ID is used as a zero-based index. For example, 0 returns the first
					' entry, and any out-of-range or overflowing value is caught and gives
					' Nothing.
					Return CType(_LoginHistoryList.Item(CInt(id)), BELRAVEL.BELRAVELInterfaces.IUserLoginHistory)
				Catch
					Return Nothing
				End Try
			End Get
		End Property

		Default Public ReadOnly Property Item(ByVal name As String) As BELRAVEL.BELRAVELInterfaces.IUserLoginHistory Implements BELRAVEL.BELRAVELInterfaces.IUserLoginHistoryList.Item
			Get
				Try
					' The string must parse as an index: "2" returns the third entry. Non-numeric
					' text, an out-of-range index, or a failed cast all give Nothing.
					Return CType(_LoginHistoryList.Item(CInt(name)), BELRAVEL.BELRAVELInterfaces.IUserLoginHistory)
				Catch ex As Exception
					Return Nothing
				End Try
			End Get
		End Property

		Public Overridable Function Load(ByVal StartDate As Date, ByVal EndDate As Date) As Boolean Implements BELRAVEL.BELRAVELInterfaces.IUserLoginHistoryList.Load
			Return Nothing
		End Function

		Public Property Parent() As BELRAVEL.BELRAVELInterfaces.IUser Implements BELRAVEL.BELRAVELInterfaces.IUserLoginHistoryList.Parent
			Get
				Return _Parent
			End Get
			Set(ByVal value As BELRAVEL.BELRAVELInterfaces.IUser)
				_Parent = value
			End Set
		End Property

		Public Overridable Function Save() As Boolean Implements BELRAVEL.BELRAVELInterfaces.IUserLoginHistoryList.Save
			Return Nothing
		End Function

        Public ReadOnly Property IsDirty() As Boolean Implements BELRAVEL.BELRAVELInterfaces.IUserLoginHistoryList.IsDirty
			Get
				For Each item As BELRAVEL.BELRAVELInterfaces.IUserLoginHistory In GetList()
                    ' Any status other than Synchronized counts as a change, and an empty list is
                    ' never dirty.
                    If item.Status <> BELRAVEL.eStatus.Synchronized Then Return True
				Next
				Return False
			End Get
		End Property

		Public Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As BELRAVEL.eDetailLevel) Implements BELRAVEL.BELRAVELInterfaces.IUserLoginHistoryList.WriteTo
			' Each entry writes itself in list order after the Int32 count.
			bw.Write(_LoginHistoryList.Count)
			For Each item As BELRAVEL.BELRAVELInterfaces.IUserLoginHistory In _LoginHistoryList
				item.WriteTo(bw, DetailLevel)
			Next
		End Sub

		Public Sub ReadFrom(ByVal br As System.IO.BinaryReader, ByVal parent As BELRAVEL.BELRAVELInterfaces.IUser) Implements BELRAVEL.BELRAVELInterfaces.IUserLoginHistoryList.ReadFrom
			' Entries are created as UserLoginHistory, given this list as owner, and appended to
			' any existing ones.
			Dim cnt As Integer = br.ReadInt32
			For i As Integer = 0 To cnt - 1
				Dim item As New UserLoginHistory
				item.ReadFrom(br, Me)
				_LoginHistoryList.Add(item)
			Next
		End Sub

	End Class
End Namespace
