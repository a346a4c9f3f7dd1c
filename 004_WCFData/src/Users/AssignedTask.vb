Namespace Users
    ''' <summary>
    ''' A recurring task flagged for the weekdays it falls on, held by an AssignedTaskList.
    ''' Tasks sort by StartDate.
    ''' </summary>
    <Serializable()> _
    Public Class AssignedTask
        Inherits SingleBase
        Implements BELRAVEL.BELRAVELInterfaces.IAssignedTask, IComparable

        Public Property Parent As BELRAVEL.BELRAVELInterfaces.IAssignedTaskList Implements BELRAVEL.BELRAVELInterfaces.IAssignedTask.Parent
        Public Property StartDate As Date Implements BELRAVEL.BELRAVELInterfaces.IAssignedTask.StartDate
        Public Property CompleteDate As Date Implements BELRAVEL.BELRAVELInterfaces.IAssignedTask.CompleteDate
        Public Property Users As BELRAVEL.BELRAVELInterfaces.IUserList Implements BELRAVEL.BELRAVELInterfaces.IAssignedTask.Users
        Public Property ID As Integer Implements BELRAVEL.BELRAVELInterfaces.IAssignedTask.ID
        Public Property Description As String Implements BELRAVEL.BELRAVELInterfaces.IAssignedTask.Description
        Public Property Duration As Integer Implements BELRAVEL.BELRAVELInterfaces.IAssignedTask.Duration
        ''' <summary>
        ''' There is one flag for each weekday. WriteTo and ReadFrom both handle them Monday first,
        ''' then the seven finish dates in the same order.
        ''' </summary>
        Public Property MondayTask As Boolean Implements BELRAVEL.BELRAVELInterfaces.IAssignedTask.MondayTask
        Public Property TuesdayTask As Boolean Implements BELRAVEL.BELRAVELInterfaces.IAssignedTask.TuesdayTask
        Public Property WednesdayTask As Boolean Implements BELRAVEL.BELRAVELInterfaces.IAssignedTask.WednesdayTask
        Public Property ThursdayTask As Boolean Implements BELRAVEL.BELRAVELInterfaces.IAssignedTask.ThursdayTask
        Public Property FridayTask As Boolean Implements BELRAVEL.BELRAVELInterfaces.IAssignedTask.FridayTask
        Public Property SaturdayTask As Boolean Implements BELRAVEL.BELRAVELInterfaces.IAssignedTask.SaturdayTask
        Public Property SundayTask As Boolean Implements BELRAVEL.BELRAVELInterfaces.IAssignedTask.SundayTask
        Public Property MondayFinish As Date Implements BELRAVEL.BELRAVELInterfaces.IAssignedTask.MondayFinish
        Public Property TuesdayFinish As Date Implements BELRAVEL.BELRAVELInterfaces.IAssignedTask.TuesdayFinish
        Public Property WednesdayFinish As Date Implements BELRAVEL.BELRAVELInterfaces.IAssignedTask.WednesdayFinish
        ''' <summary>
        ''' The name must match IAssignedTask.ThursdayFinsih, which this property implements.
        ''' </summary>
        Public Property ThursdayFinsih As Date Implements BELRAVEL.BELRAVELInterfaces.IAssignedTask.ThursdayFinsih
        Public Property FridayFinish As Date Implements BELRAVEL.BELRAVELInterfaces.IAssignedTask.FridayFinish
        Public Property SaturdayFinish As Date Implements BELRAVEL.BELRAVELInterfaces.IAssignedTask.SaturdayFinish
        Public Property SundayFinish As Date Implements BELRAVEL.BELRAVELInterfaces.IAssignedTask.SundayFinish
        Public Property DoneToday As Date Implements BELRAVEL.BELRAVELInterfaces.IAssignedTask.DoneToday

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

        ''' <summary>
        ''' Tasks are ordered by StartDate alone. Two tasks starting at the same moment compare as
        ''' 0, and a sort may leave them in either order. A non-AssignedTask argument throws
        ''' InvalidCastException, and Nothing throws NullReferenceException.
        ''' </summary>
        Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
            Return Date.Compare(StartDate, CType(obj, AssignedTask).StartDate)
        End Function

        ''' <summary>
        ''' Layout: ID, description, duration, start and complete dates, the seven weekday flags
        ''' Monday first, the seven finish dates Monday first, DoneToday, status byte.
        ''' </summary>
        Public Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As BELRAVEL.eDetailLevel) Implements BELRAVEL.BELRAVELInterfaces.IAssignedTask.WriteTo
            ' With an empty description, a task takes 97 bytes: 4 for ID, 1 for the empty string,
            ' 4 for duration, 16 for the two dates, 7 for the flags, 64 for eight dates and 1 for
            ' status.
            bw.Write(ID)
            ' Nothing is written as "" because BinaryWriter cannot write a null string.
            bw.Write(If(Description, ""))
            bw.Write(Duration)
            ' Each date goes out as the 8-byte ToBinary value, which keeps its Kind for
            ' FromBinary.
            For Each d As Date In {StartDate, CompleteDate}
                bw.Write(d.ToBinary)
            Next
            ' Each flag takes one byte, matching the seven ReadBoolean calls in ReadFrom.
            For Each b As Boolean In {MondayTask, TuesdayTask, WednesdayTask, ThursdayTask, FridayTask, SaturdayTask, SundayTask}
                bw.Write(b)
            Next
            ' These are the seven finish dates and then DoneToday, 64 bytes in all.
            For Each d As Date In {MondayFinish, TuesdayFinish, WednesdayFinish, ThursdayFinsih, FridayFinish, SaturdayFinish, SundayFinish, DoneToday}
                bw.Write(d.ToBinary)
            Next
            bw.Write(CByte(Status))
        End Sub

        ''' <summary>
        ''' Values are read in WriteTo's exact order. This ReadFrom takes no parent, so Parent and
        ''' Users are left as they were.
        ''' </summary>
        Public Sub ReadFrom(ByVal br As System.IO.BinaryReader) Implements BELRAVEL.BELRAVELInterfaces.IAssignedTask.ReadFrom
            ID = br.ReadInt32
            Description = br.ReadString
            Duration = br.ReadInt32
            StartDate = Date.FromBinary(br.ReadInt64)
            CompleteDate = Date.FromBinary(br.ReadInt64)
            MondayTask = br.ReadBoolean
            TuesdayTask = br.ReadBoolean
            WednesdayTask = br.ReadBoolean
            ThursdayTask = br.ReadBoolean
            FridayTask = br.ReadBoolean
            SaturdayTask = br.ReadBoolean
            SundayTask = br.ReadBoolean
            MondayFinish = Date.FromBinary(br.ReadInt64)
            TuesdayFinish = Date.FromBinary(br.ReadInt64)
            WednesdayFinish = Date.FromBinary(br.ReadInt64)
            ThursdayFinsih = Date.FromBinary(br.ReadInt64)
            FridayFinish = Date.FromBinary(br.ReadInt64)
            SaturdayFinish = Date.FromBinary(br.ReadInt64)
            SundayFinish = Date.FromBinary(br.ReadInt64)
            DoneToday = Date.FromBinary(br.ReadInt64)
            Status = br.ReadByte
        End Sub
    End Class
End Namespace
