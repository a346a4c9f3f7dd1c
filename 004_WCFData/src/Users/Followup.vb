Namespace Users
    ''' <summary>
    ''' One follow-up of an order, user, ticket or project, held by a FollowupList.
    ''' </summary>
    <Serializable()> _
    Public Class Followup
        Inherits SingleBaseValidator
        Implements BELRAVEL.BELRAVELInterfaces.IFollowup

        Public Property ID As Integer Implements BELRAVEL.BELRAVELInterfaces.IFollowup.ID
        ''' <summary>
        ''' Order, Creator, AssignedTo and Folder are not streamed. ReadFrom sets Order and Parent
        ''' from its arguments and leaves the others untouched.
        ''' </summary>
        Public Property Order As BELRAVEL.BELRAVELInterfaces.IOrder Implements BELRAVEL.BELRAVELInterfaces.IFollowup.Order
        Public Property Creator As BELRAVEL.BELRAVELInterfaces.ISimpleUser Implements BELRAVEL.BELRAVELInterfaces.IFollowup.Creator
        Public Property AssignedTo As BELRAVEL.BELRAVELInterfaces.ISimpleUser Implements BELRAVEL.BELRAVELInterfaces.IFollowup.AssignedTo
        Public Property Folder As BELRAVEL.BELRAVELInterfaces.IFollowupFolder Implements BELRAVEL.BELRAVELInterfaces.IFollowup.Folder
        Public Property TicketID As Integer Implements BELRAVEL.BELRAVELInterfaces.IFollowup.TicketID
        Public Property ProjectID As Integer Implements BELRAVEL.BELRAVELInterfaces.IFollowup.ProjectID
        Public Property ProjectName As String Implements BELRAVEL.BELRAVELInterfaces.IFollowup.ProjectName
        Public Property Reason As String Implements BELRAVEL.BELRAVELInterfaces.IFollowup.Reason
        Public Property CreateDt As Date Implements BELRAVEL.BELRAVELInterfaces.IFollowup.CreateDt
        Public Property CompleteByDt As Date Implements BELRAVEL.BELRAVELInterfaces.IFollowup.CompleteByDt
        Public Property CompletedDt As Date Implements BELRAVEL.BELRAVELInterfaces.IFollowup.CompletedDt
        Public Property Critical As Boolean Implements BELRAVEL.BELRAVELInterfaces.IFollowup.Critical
        Public ReadOnly Property IsCompleted As BELRAVEL.eFollowupType Implements BELRAVEL.BELRAVELInterfaces.IFollowup.IsCompleted
        Public Property Parent As BELRAVEL.BELRAVELInterfaces.IFollowupList Implements BELRAVEL.BELRAVELInterfaces.IFollowup.Parent
        Public ReadOnly Property LastNoteCreated As Date Implements BELRAVEL.BELRAVELInterfaces.IFollowup.LastNoteCreated
        Public ReadOnly Property LastNoteCreatedBy As BELRAVEL.BELRAVELInterfaces.ISimpleUser Implements BELRAVEL.BELRAVELInterfaces.IFollowup.LastNoteCreatedBy
        Public ReadOnly Property LastNoteViewed As Date Implements BELRAVEL.BELRAVELInterfaces.IFollowup.LastNoteViewed
        Public ReadOnly Property LastNoteViewedBy As BELRAVEL.BELRAVELInterfaces.ISimpleUser Implements BELRAVEL.BELRAVELInterfaces.IFollowup.LastNoteViewedBy

        ''' <summary>
        ''' The key is the ID as text. CInt in the setter throws InvalidCastException for a
        ''' non-numeric key.
        ''' </summary>
        Public Overrides Property UniqueKey() As String
            Get
                Return ID.ToString
            End Get
            Set(ByVal value As String)
                ID = CInt(value)
            End Set
        End Property

        Public Overrides Function Validate() As Boolean
            Throw New NotSupportedException
        End Function

        Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
            Throw New NotSupportedException
        End Function

        ''' <summary>
        ''' Layout: ID, ticket ID, project ID, project name, reason, the three dates, critical flag, status byte.
        ''' </summary>
        Public Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As BELRAVEL.eDetailLevel) Implements BELRAVEL.BELRAVELInterfaces.IFollowup.WriteTo
            ' With empty project name and reason, a followup takes 40 bytes: 12 for the three IDs,
            ' 2 for the empty strings, 24 for the dates, 1 for Critical and 1 for Status.
            bw.Write(ID)
            bw.Write(TicketID)
            bw.Write(ProjectID)
            ' Nothing becomes "" because BinaryWriter cannot write a null string, so it reads back
            ' as "".
            bw.Write(If(ProjectName, ""))
            bw.Write(If(Reason, ""))
            ' ToBinary keeps each date's Kind. A date left at its default is written as 0 and read
            ' back as Date.MinValue.
            bw.Write(CreateDt.ToBinary)
            bw.Write(CompleteByDt.ToBinary)
            bw.Write(CompletedDt.ToBinary)
            bw.Write(Critical)
            bw.Write(CByte(Status))
        End Sub

        ''' <summary>
        ''' order and parent come from the caller, not the stream. The remaining fields follow
        ''' WriteTo's order with no markers, so the two methods must change together.
        ''' </summary>
        Public Sub ReadFrom(ByVal br As System.IO.BinaryReader, ByVal order As BELRAVEL.BELRAVELInterfaces.IOrder, ByVal parent As BELRAVEL.BELRAVELInterfaces.IFollowupList) Implements BELRAVEL.BELRAVELInterfaces.IFollowup.ReadFrom
            Me.Order = order
            Me.Parent = parent
            ID = br.ReadInt32
            TicketID = br.ReadInt32
            ProjectID = br.ReadInt32
            ProjectName = br.ReadString
            Reason = br.ReadString
            CreateDt = Date.FromBinary(br.ReadInt64)
            CompleteByDt = Date.FromBinary(br.ReadInt64)
            CompletedDt = Date.FromBinary(br.ReadInt64)
            Critical = br.ReadBoolean
            ' This reads the single byte that WriteTo produced with CByte.
            Status = br.ReadByte
        End Sub
    End Class
End Namespace
