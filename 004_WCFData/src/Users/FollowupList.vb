' Keeps a list of follow-up items together with the order, user, ticket or project it belongs to,
' and writes them to and reads them from a binary stream. Load, Save and NewFollowup return False
' or Nothing in this class and are Overridable, so any working behaviour comes from subclasses.
' The parameterless Load only picks an overload based on which parent property is set. WriteTo and
' ReadFrom must stay in step: each handles an Int32 count, then that many items, then the loaded
' flag. Deleting marks an item's status rather than removing it, so deleted items are still
' counted and serialized.
Imports BELRAVEL

Namespace Users

	<Serializable()> _
	Public Class FollowupList
        Implements BELRAVELInterfaces.IFollowupList

		''' <summary>
		''' Every member loop casts entries to Followup, so an entry of any other type added through
		''' GetList makes IsDirty, Item, GetNewID and WriteTo throw InvalidCastException.
		''' </summary>
		Protected all As ArrayList
        Private _parentOrder As BELRAVELInterfaces.IOrder
        Private _parentUser As BELRAVELInterfaces.IUser
        Private _parentTicket As BELRAVELInterfaces.ITicket
        Private _parentProject As BELRAVELInterfaces.IProject
		''' <summary>
		''' In this class the flag is only cleared by the constructor and restored from the stream
		''' by ReadFrom.
		''' </summary>
		Protected _loaded As Boolean

        Public Sub New()
            _loaded = False
            all = New ArrayList

        End Sub
		' Implements BELRAVELInterfaces.IFollowupList.Count
		Public Function Count() As Int64 Implements BELRAVELInterfaces.IFollowupList.Count
			Return all.Count
		End Function

		' Implements BELRAVELInterfaces.IFollowupList.Delete
		Public Function Delete(ByVal Followup As BELRAVELInterfaces.IFollowup) As Boolean Implements BELRAVELInterfaces.IFollowupList.Delete
			' The item stays in the list with status Deleted, so Count and WriteTo still include
			' it. The cast throws InvalidCastException if the follow-up does not derive from
			' SingleBase, and the result is True whenever the cast succeeds.
			CType(Followup, SingleBase).Status = eStatus.Deleted
			Return True
		End Function

		' Implements BELRAVELInterfaces.IFollowupList.GetList
        Function GetList() As System.Collections.ArrayList Implements BELRAVELInterfaces.IFollowupList.GetList
			' The live ArrayList is returned rather than a copy, so callers that add or remove
			' entries change this list.
			Return all
		End Function

        Public Shadows ReadOnly Property IsDirty() As Boolean Implements BELRAVELInterfaces.IFollowupList.IsDirty
            Get
                ' Stops at the first dirty item. An empty list is never dirty.
                For Each fw As Followup In GetList()
                    If fw.IsDirty Then Return True
                Next
                Return False
            End Get
        End Property

		' Implements BELRAVELInterfaces.IFollowupList.Item (Defaults By ID)
		Public Default Overloads ReadOnly Property Item(ByVal id As Int64) As BELRAVELInterfaces.IFollowup Implements BELRAVELInterfaces.IFollowupList.Item
			Get
				' Linear scan that returns the first match. If no ID matches, the result is
				' Nothing.
				Dim work As Followup
				For Each work In all
					If work.ID = id Then Return work
				Next
				Return Nothing
			End Get
		End Property

		' Implements BELRAVELInterfaces.IFollowupList.Item (Get by name)
		Public Default Overloads ReadOnly Property Item(ByVal name As String) As BELRAVELInterfaces.IFollowup Implements BELRAVELInterfaces.IFollowupList.Item
			Get
				For Each work As Followup In all
					' Looks up by the Reason text, not a name field, and returns the first match
					' or Nothing.
					If work.Reason = name Then Return work
				Next
				Return Nothing
			End Get
		End Property

        'Overridable cause it cannnot be implemented for EVERYTHING!
        Public Overridable Function Load() As Boolean Implements BELRAVELInterfaces.IFollowupList.Load
            ' Precedence is order, then user, then ticket, and ParentProject is never consulted.
            ' With both an order and a user set, only the order overload runs, with type
            ' Documents.
            If Not ParentOrder Is Nothing Then Return Load(ParentOrder, eFollowupType.Documents)
            ' User case: no folder, type WaitResponse, and a range from midnight two calendar
            ' months back up to the current moment.
            If Not Me.ParentUser Is Nothing Then Return Load(ParentUser, Nothing, eFollowupType.WaitResponse, Today.AddMonths(-2), Now)
            If Not ParentTicket Is Nothing Then
                Return Load(ParentTicket, eFollowupType.WaitResponse)
            End If
            ' In a Boolean function Nothing converts to False, so with no parent set the result is
            ' False.
            Return Nothing 'Not implemented for these Objects by default.            
        End Function

		' Implements BELRAVELInterfaces.IFollowupList.Load
        Public Overridable Function Load(ByVal Ord As BELRAVELInterfaces.IOrder, ByVal Type As eFollowupType) As Boolean Implements BELRAVELInterfaces.IFollowupList.Load
            ' This overload and the three after it load nothing and report False until a subclass
            ' overrides them.
            Return False
        End Function

		' Implements BELRAVELInterfaces.IFollowupList.Load
        Overridable Function Load(ByVal Ticket As BELRAVELInterfaces.ITicket, ByVal Type As eFollowupType) As Boolean Implements BELRAVELInterfaces.IFollowupList.Load
            Return False
        End Function

		' Implements BELRAVELInterfaces.IFollowupList.Load
        Overridable Function Load(ByVal Project As BELRAVELInterfaces.IProject, ByVal Type As eFollowupType) As Boolean Implements BELRAVELInterfaces.IFollowupList.Load
            Return False
        End Function

		' Implements BELRAVELInterfaces.IFollowupList.Load
        Overridable Function Load(ByVal User As BELRAVELInterfaces.IUser, ByVal Folder As BELRAVELInterfaces.IFollowupFolder, ByVal Type As eFollowupType, ByVal DateFrom As Date, ByVal DateTo As Date) As Boolean Implements BELRAVELInterfaces.IFollowupList.Load
            Return False
        End Function

		' Implements BELRAVELInterfaces.IFollowupList.NewFollowup
        Overridable Function NewFollowup() As BELRAVELInterfaces.IFollowup Implements BELRAVELInterfaces.IFollowupList.NewFollowup
            Return Nothing
        End Function

		' Determines a new, unique (negative) ID: one below the smallest ID in the list.
		Protected Function GetNewID() As Integer
			' Because min starts at 0, positive IDs never lower it. IDs 5, -2 and -7 give -8, IDs
			' 3 and 8 give -1, and an empty list also gives -1.
			Dim min As Integer = 0
			For Each work As Followup In GetList()
				If work.ID < min Then min = work.ID
			Next
			min -= 1
			Return min
		End Function

        ' Implements BELRAVELInterfaces.IFollowupList.ParentOrder
        Public Property ParentOrder() As BELRAVELInterfaces.IOrder Implements BELRAVELInterfaces.IFollowupList.ParentOrder
            Get
                Return _parentOrder
            End Get
            Set(ByVal Value As BELRAVELInterfaces.IOrder)
                _parentOrder = Value
            End Set
        End Property

		' Implements BELRAVELInterfaces.IFollowupList.ParentUser
        Public Property ParentUser() As BELRAVELInterfaces.IUser Implements BELRAVELInterfaces.IFollowupList.ParentUser
            Get
                Return _parentUser
            End Get
            Set(ByVal Value As BELRAVELInterfaces.IUser)
                _parentUser = Value
            End Set
        End Property

		' Implements BELRAVELInterfaces.IFollowupList.Save
        Overridable Function Save() As Boolean Implements BELRAVELInterfaces.IFollowupList.Save
            Return False
        End Function

        Public ReadOnly Property IsLoaded() As Boolean Implements BELRAVELInterfaces.IFollowupList.IsLoaded
            Get
                Return _loaded
            End Get
        End Property


        Public Property ParentTicket() As BELRAVELInterfaces.ITicket Implements BELRAVELInterfaces.IFollowupList.ParentTicket
            Get
                Return _parentTicket
            End Get
            Set(ByVal Value As BELRAVELInterfaces.ITicket)
                _parentTicket = Value
            End Set
        End Property

        Public Overridable Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As eDetailLevel) Implements BELRAVELInterfaces.IFollowupList.WriteTo
            ' ArrayList.Count is an Integer, so the count goes out as an Int32, which matches the
            ' ReadInt32 in ReadFrom.
            bw.Write(all.Count)
			For Each item As Followup In all
				item.WriteTo(bw, DetailLevel)
			Next
            bw.Write(_loaded)
        End Sub

        Public Overridable Sub ReadFrom(ByVal br As System.IO.BinaryReader) Implements BELRAVELInterfaces.IFollowupList.ReadFrom
            ' Items are appended to any entries already in the list; nothing is cleared first. A
            ' count of zero or less adds no items.
            Dim cnt As Integer = br.ReadInt32
            For i As Integer = 0 To cnt - 1
                Dim item As New Followup
                ' Each follow-up receives this list as its owner and is appended.
                item.ReadFrom(br, Nothing, Me)
                all.Add(item)

            Next
            ' The loaded flag comes after the last item, so reading it earlier would misalign the
            ' stream.
            _loaded = br.ReadBoolean

        End Sub

        ''' <summary>
        ''' The project is stored and exposed, but the parameterless Load does not use it.
        ''' </summary>
        Public Property ParentProject() As BELRAVELInterfaces.IProject Implements BELRAVELInterfaces.IFollowupList.ParentProject
            Get
                Return _parentProject
            End Get
            Set(ByVal Value As BELRAVELInterfaces.IProject)
                 _parentProject = Value
            End Set
        End Property
    End Class

End Namespace
