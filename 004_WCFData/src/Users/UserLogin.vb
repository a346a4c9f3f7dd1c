' Defines serializable entities for a user's personal tasks, access levels, weekly login windows
' and login history. Each one persists itself through a paired ReadFrom/WriteTo over a
' BinaryReader/BinaryWriter, and the two must keep exactly the same field order. Most property
' setters on tasks and login windows set Status to Dirty. ReadFrom instead assigns backing fields
' directly and then takes Status from the stream where one is stored, so loading does not by
' itself mark an object changed. A date at or before a fixed cutoff, or the default Date, means
' "not set", and derived values such as IsCompleted, DueIn, WorkingDaysAllowed and Duration depend
' on that convention.
Option Explicit On
Imports BELRAVEL
Imports BELRAVEL.BELRAVELClasses
Imports BELRAVEL.BELRAVELInterfaces
Imports System.Web.HttpContext
Imports System.Windows.Forms

Namespace Users

    ''' <summary>
    ''' A personal to-do item with optional reminder, folder, creator and ticket/order links. It
    ''' validates itself through the base validator and defines its own sort order in CompareTo.
    ''' </summary>
    <Serializable()> _
    Public Class PersonalTask
        Inherits SingleBaseValidator
        Implements IPersonalTask

        ''' <summary>
        ''' Has no property. ReadFrom loads it and WriteTo writes it back unchanged, so its slot in
        ''' the stream survives a round trip.
        ''' </summary>
        Private _oldID As Integer

        ''' <summary>
        ''' The key is the numeric ID as text, so a task whose ID is 7 has key "7".
        ''' </summary>
        Public Overrides Property UniqueKey() As String
            Get
                Return ID.ToString
            End Get
            Set(ByVal Value As String)
                ' CInt throws on text that is not numeric, so only keys produced by the getter
                ' round-trip.
                ID = CInt(Value)
            End Set
        End Property

        Public Overridable Function Clone() As BELRAVEL.BELRAVELInterfaces.IPersonalTask Implements BELRAVEL.BELRAVELInterfaces.IPersonalTask.Clone
            Return Nothing
        End Function

        ''' <summary>
        ''' Returns the title, or the start of the message if there is no title
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides Function ToString() As String
            ' A title that is Nothing or only spaces falls through to the message.
            If Trim(Me.Title) <> "" Then Return Me.Title
            ' A message of 250 characters is cut to its first 100.
            Return Microsoft.VisualBasic.Left(Me.Message, 100)
        End Function

        ''' <summary>
        ''' Sort order: open tasks come before completed ones, then important before unimportant,
        ''' then message text. For example, an open unimportant task sorts before a completed
        ''' important one, because completion is checked first.
        ''' </summary>
        Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
            Dim task As IPersonalTask = obj
            ' Completion is tested the same way as in IsCompleted: a completion date past the
            ' cutoff means done, and done tasks go after open ones.
            If Me.CompleteDate > #1/1/1900# And task.CompleteDate <= #1/1/1900# Then Return 1
            If Me.CompleteDate <= #1/1/1900# And task.CompleteDate > #1/1/1900# Then Return -1
            ' Importance only decides the order when both tasks are on the same side of the
            ' completion test.
            If Me.Important = True And task.Important = False Then Return -1
            If Me.Important = False And task.Important = True Then Return 1
            ' The final tie-break is String.Compare, which is culture-sensitive and case-sensitive
            ' by default.
            Return String.Compare(Me.Message, task.Message)
        End Function

        ''' <summary>
        ''' Like most setters here, this one marks the task Dirty so the change is seen as needing a
        ''' save.
        ''' </summary>
        Public Property CompleteDate() As Date Implements BELRAVEL.BELRAVELInterfaces.IPersonalTask.CompleteDate
            Get
                Return _completeDate
            End Get
            Set(ByVal Value As Date)
                _completeDate = Value
                Status = eStatus.Dirty
            End Set
        End Property
        Private _completeDate As Date

        Public Property CreateDate() As Date Implements BELRAVEL.BELRAVELInterfaces.IPersonalTask.CreateDate
            Get
                Return _createDate
            End Get
            Set(ByVal Value As Date)
                _createDate = Value
                Status = eStatus.Dirty
            End Set
        End Property
        Private _createDate As Date

        Public Property Creator() As BELRAVEL.BELRAVELInterfaces.ISimpleUser Implements BELRAVEL.BELRAVELInterfaces.IPersonalTask.Creator
            Get
                Return _Creator
            End Get
            Set(ByVal Value As BELRAVEL.BELRAVELInterfaces.ISimpleUser)
                _Creator = Value
                Status = eStatus.Dirty
            End Set
        End Property
        Private _Creator As BELRAVEL.BELRAVELInterfaces.ISimpleUser

        Public Property Folder() As BELRAVEL.BELRAVELInterfaces.IFollowupFolder Implements BELRAVEL.BELRAVELInterfaces.IPersonalTask.Folder
            Get
                Return _folder
            End Get
            Set(ByVal Value As BELRAVEL.BELRAVELInterfaces.IFollowupFolder)
                _folder = Value
                Status = eStatus.Dirty
            End Set
        End Property
        Private _folder As BELRAVEL.BELRAVELInterfaces.IFollowupFolder

        '#15a: PersonalTasks were not saved = add ID and Parent to PersonalTask - for further linking between tasks
        Public Property ID() As Integer Implements BELRAVEL.BELRAVELInterfaces.IPersonalTask.ID
            Get
                Return _taskID
            End Get
            Set(ByVal Value As Integer)
                _taskID = Value
            End Set
        End Property
        Private _taskID As Integer

        ''' <summary>
        ''' Minutes from now until the reminder: positive when it is still ahead, negative once it
        ''' has passed, and 0 when no reminder is set.
        ''' </summary>
        Public ReadOnly Property DueIn() As Integer Implements BELRAVEL.BELRAVELInterfaces.IPersonalTask.DueIn
            Get
                If Me.ReminderDate > #1/1/1900# Then
                    ' DateDiff with DateInterval.Minute counts minute boundaries crossed, so a
                    ' reminder 90 seconds away can report 1 or 2.
                    Return DateDiff(DateInterval.Minute, Now, Me.ReminderDate)
                End If
                ' This 0 is also what a reminder falling in the current minute gives, so 0 alone
                ' does not mean "no reminder".
                Return 0
            End Get
        End Property

        ''' <summary>
        ''' Turns DueIn into a rough human label using the largest unit that fits, with the count
        ''' truncated by integer division. It is empty when no reminder is set.
        ''' </summary>
        Public ReadOnly Property DueInLabel() As String Implements BELRAVEL.BELRAVELInterfaces.IPersonalTask.DueInLabel
            Get
                If Me.ReminderDate > #1/1/1900# Then
                    ' The sign is dropped here so the unit thresholds work for both future and
                    ' overdue reminders; overdue status is added back below.
                    Dim Minutes As Integer = Math.Abs(Me.DueIn)
                    Dim Result As String
                    ' Thresholds are 60 minutes, 1440 (a day) and 10080 (a week). 43830 is about
                    ' one average month of 30.44 days.
                    If Minutes < 60 Then
                        Result = Minutes & " minutes"
                    ElseIf Minutes < 1440 Then
                        Result = (Minutes \ 60) & " hours"
                    ElseIf Minutes < 10080 Then
                        ' For example, DueIn = -3000 gives Minutes 3000, which is at least 1440
                        ' and under 10080, so the result is 3000 \ 1440 = 2 days; with the suffix
                        ' it becomes "2 days overdue".
                        Result = (Minutes \ 1440) & " days"
                    ElseIf Minutes < 43830 Then
                        Result = (Minutes \ 10080) & " weeks"
                    Else
                        ' Minutes of 100000 give 100000 \ 43830 = 2, so "2 months".
                        Result = (Minutes \ 43830) & " months"
                    End If
                    ' A DueIn of exactly 0 gets no suffix, so the label reads "0 minutes".
                    If Me.DueIn < 0 Then Result = Result & " overdue"
                    Return Result
                End If
                Return ""
            End Get
        End Property

        Public Property StartDate() As Date Implements BELRAVEL.BELRAVELInterfaces.IPersonalTask.StartDate
            Get
                Return _startDate
            End Get
            Set(ByVal value As Date)
                _startDate = value
                Status = eStatus.Dirty
            End Set
        End Property
        Private _startDate As Date

        Public Property Important() As Boolean Implements BELRAVEL.BELRAVELInterfaces.IPersonalTask.Important
            Get
                Return _important
            End Get
            Set(ByVal Value As Boolean)
                _important = Value
                Status = eStatus.Dirty
            End Set
        End Property
        Private _important As Boolean

        Public ReadOnly Property IsCompleted() As Boolean Implements BELRAVEL.BELRAVELInterfaces.IPersonalTask.IsCompleted
            Get
                ' Completion is inferred purely from the date. Setting CompleteDate past the
                ' cutoff completes the task, and setting it back clears completion.
                Return _completeDate > #1/1/1900#
            End Get
        End Property

        ''' <summary>
        ''' True only for a task whose completion date is before the cutoff checked here, whose
        ''' reminder is set, and whose reminder passed more than 30 seconds ago.
        ''' </summary>
        Public ReadOnly Property IsReminderNeeded() As Boolean Implements BELRAVEL.BELRAVELInterfaces.IPersonalTask.IsReminderNeeded
            Get
                If CompleteDate < #1/1/2010# Then
                    If ReminderDate > #1/1/2000# Then
                        ' The 30-second margin holds off the reminder briefly. A reminder for
                        ' 10:00:00 is not yet needed at 10:00:20 but is at 10:00:31.
                        If Now.AddSeconds(-30) > ReminderDate Then
                            Return True
                        End If
                    End If
                End If
                Return False
            End Get
        End Property

        Public Property Message() As String Implements BELRAVEL.BELRAVELInterfaces.IPersonalTask.Message
            Get
                Return _message
            End Get
            Set(ByVal Value As String)
                _message = Value
                Status = eStatus.Dirty
            End Set
        End Property
        Private _message As String

        ''' <summary>
        ''' The owning list. Its setter does not mark the task Dirty, because re-parenting is not
        ''' treated as a data change.
        ''' </summary>
        Public Property Parent() As BELRAVEL.BELRAVELInterfaces.IPersonalTaskList Implements BELRAVEL.BELRAVELInterfaces.IPersonalTask.Parent
            Get
                Return _parent
            End Get
            Set(ByVal Value As BELRAVEL.BELRAVELInterfaces.IPersonalTaskList)
                _parent = Value
            End Set
        End Property
        Private _parent As BELRAVEL.BELRAVELInterfaces.IPersonalTaskList

        Public Property ReminderDate() As Date Implements BELRAVEL.BELRAVELInterfaces.IPersonalTask.ReminderDate
            Get
                Return _remindDate
            End Get
            Set(ByVal Value As Date)
                _remindDate = Value
                Status = eStatus.Dirty
            End Set
        End Property
        Private _remindDate As Date

        Public Property Title() As String Implements BELRAVEL.BELRAVELInterfaces.IPersonalTask.Title
            Get
                Return _title
            End Get
            Set(ByVal Value As String)
                _title = Value
                Status = eStatus.Dirty
            End Set
        End Property
        Private _title As String

        'Link With Existing Ticket
        Public Property TicketID() As Integer Implements BELRAVEL.BELRAVELInterfaces.IPersonalTask.TicketID
            Get
                Return _ticketID
            End Get
            Set(ByVal Value As Integer)
                _ticketID = Value
                Status = eStatus.Dirty
            End Set
        End Property
        Private _ticketID As Integer

        Public Property TicketTaskID() As Integer Implements BELRAVEL.BELRAVELInterfaces.IPersonalTask.TicketTaskID
            Get
                Return _ticketTaskID
            End Get
            Set(ByVal Value As Integer)
                _ticketTaskID = Value
                Status = eStatus.Dirty
            End Set
        End Property
        Private _ticketTaskID As Integer

        Public Property Order() As BELRAVEL.BELRAVELInterfaces.IOrder Implements BELRAVEL.BELRAVELInterfaces.IPersonalTask.Order
            Get
                Return _order
            End Get
            Set(ByVal value As BELRAVEL.BELRAVELInterfaces.IOrder)
                _order = value
                Status = eStatus.Dirty
            End Set
        End Property
        Private _order As BELRAVEL.BELRAVELInterfaces.IOrder

        ''' <summary>
        ''' Validates the object and returns true if valid. Errors and Warnings are stored in the collections
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides Function Validate() As Boolean
            ' Clears results from any earlier run so errors and warnings reflect only this call.
            ResetErrors()

            ' In VB, Nothing compares equal to "", so a title that was never set is also reported
            ' as missing. A title of spaces passes this check.
            If (Me.Title = "") Then Errors.Add(New ValidationError("Title is required"))

            ' This only adds a warning, not an error, so it does not by itself fail validation. A
            ' reminder that was never set holds the default Date, which is also before today, so
            ' it draws this warning too.
            If Me.ReminderDate < Today Then
                Warnings.Add(New ValidationError("Reminder date is set to the past date and will not trigger"))
            End If

            ' Records that validation has run. IsValid itself comes from the base class.
            _IsValidated = True
            Return IsValid
        End Function

        ''' <summary>
        ''' Must read fields in exactly the order WriteTo writes them. Fields are assigned directly
        ''' rather than through setters, so loading does not mark the task Dirty; the saved Status
        ''' byte is restored at the end.
        ''' </summary>
        Public Overridable Shadows Sub ReadFrom(ByVal br As System.IO.BinaryReader, ByVal parent As IPersonalTaskList) Implements IPersonalTask.ReadFrom
            Me._taskID = br.ReadInt32
            Me._oldID = br.ReadInt32

            ' The local ID reuses one variable for two unrelated stream values: first the creator
            ' ID here, later a ticket slot.
            Dim ID As Integer = br.ReadInt32
            Dim CreatorName As String = br.ReadString()
            ' The creator ID and name are always read to keep the stream position. Creator is
            ' cleared when the ID is not positive, and made from them otherwise.
            If ID <= 0 Then Me._Creator = Nothing Else Me._Creator = New SimpleUser(ID, CreatorName)

            ' An existing folder instance is reused. A fresh one is made only when there is none,
            ' so the folder record can be read into it.
            If Me._folder Is Nothing Then Me._folder = New WCFData.FollowupFolder
            ' The folder record is always present, even for a task with no folder, so it must be
            ' read to stay aligned with later fields.
            Me._folder.ReadFrom(br, Nothing, Nothing)
            ' An ID of 0 marks the empty record WriteTo emits for a task without a folder, so it
            ' is turned back into Nothing.
            If Me._folder.ID = 0 Then Me._folder = Nothing

            Me._title = br.ReadString
            _message = br.ReadString
            ' Dates are stored as Int64 from ToBinary, and FromBinary restores both the value and
            ' its DateTimeKind.
            Me._createDate = Date.FromBinary(br.ReadInt64)
            Me._completeDate = Date.FromBinary(br.ReadInt64)
            Me._remindDate = Date.FromBinary(br.ReadInt64)
            Me._startDate = Date.FromBinary(br.ReadInt64)

            ' The creation date occupies two slots. This second read replaces the value from the
            ' first slot with the same-position value, which WriteTo also fills from the creation
            ' date.
            Me._createDate = Date.FromBinary(br.ReadInt64)
            ID = br.ReadInt32 'this is Ticket ID in the new file version
            If ID > 0 Then 'this is needed only during the conversion of the old version of files
            End If
            ' Ticket ID and ticket task ID follow the extra ticket slot, matching the two
            ' consecutive writes of _ticketID in WriteTo.
            Me._ticketID = br.ReadInt32
            Me._ticketTaskID = br.ReadInt32
            ' Status is restored last, after any other assignments, so the task keeps the state it
            ' had when it was written.
            Me.Status = br.ReadByte
        End Sub

        ''' <summary>
        ''' Writes what ReadFrom reads, in the same order. A task with no folder writes an empty
        ''' folder record (ID 0), and the creation date fills both of its slots.
        ''' </summary>
        Public Overridable Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As eDetailLevel) Implements IPersonalTask.WriteTo
            ' The ID pair comes first, matching the first two Int32 reads in ReadFrom.
            bw.Write(_taskID)
            bw.Write(_oldID)
            ' Writing 0 for a missing creator makes ReadFrom's "ID not positive" test set Creator
            ' back to Nothing. A creator whose own ID is not positive would also read back as
            ' Nothing.
            bw.Write(If(_Creator Is Nothing, 0, _Creator.ID))
            ' BinaryWriter.Write(String) throws on Nothing, so absent names become "" here and in
            ' the title and message writes below.
            bw.Write(If(_Creator Is Nothing, "", If(_Creator.Username, "")))
            Dim fld As IFollowupFolder = If(_folder, New WCFData.FollowupFolder)
            fld.WriteTo(bw, DetailLevel)
            bw.Write(If(_title, ""))
            bw.Write(If(_message, ""))
            bw.Write(_createDate.ToBinary)
            bw.Write(_completeDate.ToBinary)
            bw.Write(_remindDate.ToBinary)
            bw.Write(_startDate.ToBinary)
            bw.Write(_createDate.ToBinary)
            bw.Write(_ticketID)
            bw.Write(_ticketID)
            bw.Write(_ticketTaskID)
            ' Status is narrowed to a single byte, matching the ReadByte in ReadFrom.
            bw.Write(CByte(Status))
        End Sub

    End Class

    ''' <summary>
    ''' A named access level whose rank is Level. Sorting and comparison use only Level, not ID or
    ''' Name.
    ''' </summary>
    <Serializable()> _
    Public Class UserAccessLevel
        Inherits SingleBase
        Implements IUserAccessLevel

        Public Overrides Function ToString() As String
            Return Name
        End Function

        Public Property ID() As Integer Implements BELRAVEL.BELRAVELInterfaces.IUserAccessLevel.ID
            Get
                Return _id
            End Get
            Set(ByVal Value As Integer)
                _id = Value
            End Set
        End Property
        Private _id As Integer

        Public Property Name() As String Implements BELRAVEL.BELRAVELInterfaces.IUserAccessLevel.Name
            Get
                Return _name
            End Get
            Set(ByVal Value As String)
                _name = Value
            End Set
        End Property
        Private _name As String

        ''' <summary>
        ''' Orders by Level ascending. Two levels with equal Level compare as 0 even if their names
        ''' differ.
        ''' </summary>
        Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
            ' A Nothing argument makes this level sort before it.
            If obj Is Nothing Then Return -1
            Dim other As IUserAccessLevel = obj
            If Me.Level < other.Level Then Return -1
            If Me.Level > other.Level Then Return 1
            Return 0
        End Function

        Public Property Level() As BELRAVEL.eUserAccessLevel Implements BELRAVEL.BELRAVELInterfaces.IUserAccessLevel.Level
            Get
                Return _level
            End Get
            Set(ByVal Value As BELRAVEL.eUserAccessLevel)
                _level = Value
            End Set
        End Property
        Private _level As BELRAVEL.eUserAccessLevel

        Public Overrides Property UniqueKey() As String
            Get
                Return ID.ToString
            End Get
            Set(ByVal Value As String)
                ID = CInt(Value)
            End Set
        End Property

        ''' <summary>
        ''' Reads ID, name, level and status in that order. Level and Status are each a single byte
        ''' in the stream.
        ''' </summary>
        Public Sub ReadFrom(ByVal br As System.IO.BinaryReader) Implements IUserAccessLevel.ReadFrom
            Me._id = br.ReadInt32
            Me._name = br.ReadString
            Me._level = br.ReadByte
            Me.Status = br.ReadByte
        End Sub

        ''' <summary>
        ''' Writing is not supported for this type. Any call throws, so access levels can only be
        ''' loaded.
        ''' </summary>
        Public Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As eDetailLevel) Implements IUserAccessLevel.WriteTo
            Throw New NotSupportedException
        End Sub

    End Class


    ''' <summary>
    ''' Holds one allowed login window per weekday as a start and end time, with the default Date
    ''' meaning no window that day. Times are kept as full dates, but only their time of day is
    ''' meaningful.
    ''' </summary>
    <Serializable()> _
    Public Class UserLoginAccess
        Inherits SingleBase
        Implements IUserLoginAccess

        Public Property FridayEndTime() As Date Implements BELRAVEL.BELRAVELInterfaces.IUserLoginAccess.FridayEndTime
            Get
                Return _FriEnd
            End Get
            Set(ByVal Value As Date)
                _FriEnd = Value
                Me.Status = eStatus.Dirty
            End Set
        End Property
        Private _FriEnd As Date

        Public Property FridayStartTime() As Date Implements BELRAVEL.BELRAVELInterfaces.IUserLoginAccess.FridayStartTime
            Get
                Return FriStart
            End Get
            Set(ByVal Value As Date)
                FriStart = Value
                Me.Status = eStatus.Dirty
            End Set
        End Property
        Private FriStart As Date

        Public Property MondayEndTime() As Date Implements BELRAVEL.BELRAVELInterfaces.IUserLoginAccess.MondayEndTime
            Get
                Return MonEnd
            End Get
            Set(ByVal Value As Date)
                MonEnd = Value
                Me.Status = eStatus.Dirty
            End Set
        End Property
        ''' <summary>
        ''' "= Nothing" on a Date is the default value, the same value the other day fields get
        ''' implicitly.
        ''' </summary>
        Private MonEnd As Date = Nothing

        Public Property MondayStartTime() As Date Implements BELRAVEL.BELRAVELInterfaces.IUserLoginAccess.MondayStartTime
            Get
                Return MonStart
            End Get
            Set(ByVal Value As Date)
                MonStart = Value
                Me.Status = eStatus.Dirty
            End Set
        End Property
        Private MonStart As Date = Nothing

        Public Property SaturdayEndTime() As Date Implements BELRAVEL.BELRAVELInterfaces.IUserLoginAccess.SaturdayEndTime
            Get
                Return SatEnd
            End Get
            Set(ByVal Value As Date)
                SatEnd = Value
                Me.Status = eStatus.Dirty
            End Set
        End Property
        Private SatEnd As Date = Nothing

        Public Property SaturdayStartTime() As Date Implements BELRAVEL.BELRAVELInterfaces.IUserLoginAccess.SaturdayStartTime
            Get
                Return SatStart
            End Get
            Set(ByVal Value As Date)
                SatStart = Value
                Me.Status = eStatus.Dirty
            End Set
        End Property
        Private SatStart As Date = Nothing

        Public Property SundayEndTime() As Date Implements BELRAVEL.BELRAVELInterfaces.IUserLoginAccess.SundayEndTime
            Get
                Return SunEnd
            End Get
            Set(ByVal Value As Date)
                SunEnd = Value
                Me.Status = eStatus.Dirty
            End Set
        End Property
        Private SunEnd As Date

        Public Property SundayStartTime() As Date Implements BELRAVEL.BELRAVELInterfaces.IUserLoginAccess.SundayStartTime
            Get
                Return SunStart
            End Get
            Set(ByVal Value As Date)
                SunStart = Value
                Me.Status = eStatus.Dirty
            End Set
        End Property
        Private SunStart As Date

        Public Property ThursdayEndTime() As Date Implements BELRAVEL.BELRAVELInterfaces.IUserLoginAccess.ThursdayEndTime
            Get
                Return ThuEnd
            End Get
            Set(ByVal Value As Date)
                ThuEnd = Value
                Me.Status = eStatus.Dirty
            End Set
        End Property
        Private ThuEnd As Date

        Public Property ThursdayStartTime() As Date Implements BELRAVEL.BELRAVELInterfaces.IUserLoginAccess.ThursdayStartTime
            Get
                Return ThuStart
            End Get
            Set(ByVal Value As Date)
                ThuStart = Value
                Me.Status = eStatus.Dirty
            End Set
        End Property
        Private ThuStart As Date

        Public Property TuesdayEndTime() As Date Implements BELRAVEL.BELRAVELInterfaces.IUserLoginAccess.TuesdayEndTime
            Get
                Return TueEnd
            End Get
            Set(ByVal Value As Date)
                TueEnd = Value
                Me.Status = eStatus.Dirty
            End Set
        End Property
        Private TueEnd As Date

        Public Property TuesdayStartTime() As Date Implements BELRAVEL.BELRAVELInterfaces.IUserLoginAccess.TuesdayStartTime
            Get
                Return TueStart
            End Get
            Set(ByVal Value As Date)
                TueStart = Value
                Me.Status = eStatus.Dirty
            End Set
        End Property
        Private TueStart As Date

        Public Property WednesdayEndTime() As Date Implements BELRAVEL.BELRAVELInterfaces.IUserLoginAccess.WednesdayEndTime
            Get
                Return WedEnd
            End Get
            Set(ByVal Value As Date)
                WedEnd = Value
                Me.Status = eStatus.Dirty
            End Set
        End Property
        Private WedEnd As Date

        Public Property WednesdayStartTime() As Date Implements BELRAVEL.BELRAVELInterfaces.IUserLoginAccess.WednesdayStartTime
            Get
                Return WedStart
            End Get
            Set(ByVal Value As Date)
                WedStart = Value
                Me.Status = eStatus.Dirty
            End Set
        End Property
        Private WedStart As Date

        ''' <summary>
        ''' The key is always empty and assignments to it are discarded, so every instance reports
        ''' the same key.
        ''' </summary>
        Public Overrides Property UniqueKey() As String
            Get
                Return ""
            End Get
            Set(ByVal Value As String)
            End Set
        End Property

        ''' <summary>
        ''' Returns the start time for a day in the current culture's short time format, or Nothing
        ''' when that day has no start time.
        ''' </summary>
        Public Function GetStartTime(ByVal Day As Day) As String Implements BELRAVEL.BELRAVELInterfaces.IUserLoginAccess.GetStartTime
            Dim v As Date
            Select Case Day
                Case Windows.Forms.Day.Sunday
                    v = SundayStartTime
                Case Windows.Forms.Day.Monday
                    v = MondayStartTime
                Case Windows.Forms.Day.Tuesday
                    v = TuesdayStartTime
                Case Windows.Forms.Day.Wednesday
                    v = WednesdayStartTime
                Case Windows.Forms.Day.Thursday
                    v = ThursdayStartTime
                Case Windows.Forms.Day.Friday
                    v = FridayStartTime
                Case Windows.Forms.Day.Saturday
                    v = SaturdayStartTime
            End Select
            ' A Day value outside Sunday to Saturday, such as Day.Default, matches no case and
            ' leaves v at its default, so it also returns Nothing.
            If v = Nothing Then Return Nothing
            Return v.ToShortTimeString
        End Function

        Public Function GetEndTime(ByVal Day As Day) As String Implements BELRAVEL.BELRAVELInterfaces.IUserLoginAccess.GetEndTime
            Dim v As Date
            Select Case Day
                Case Windows.Forms.Day.Sunday
                    v = SundayEndTime
                Case Windows.Forms.Day.Monday
                    v = MondayEndTime
                Case Windows.Forms.Day.Tuesday
                    v = TuesdayEndTime
                Case Windows.Forms.Day.Wednesday
                    v = WednesdayEndTime
                Case Windows.Forms.Day.Thursday
                    v = ThursdayEndTime
                Case Windows.Forms.Day.Friday
                    v = FridayEndTime
                Case Windows.Forms.Day.Saturday
                    v = SaturdayEndTime
            End Select
            If v = Nothing Then Return Nothing
            Return v.ToShortTimeString
        End Function

        ''' <summary>
        ''' Converts a Windows.Forms.Day (Monday = 0 … Sunday = 6) into the localized full weekday
        ''' name.
        ''' </summary>
        Public Function GetDayName(ByVal Day As Day) As String Implements BELRAVEL.BELRAVELInterfaces.IUserLoginAccess.GetDayName
            ' Adding 1 gives Monday 1 through Sunday 7, which line up with a week counted from
            ' Monday. Day.Default (7) would give 8, outside the 1–7 range WeekdayName accepts.
            Return WeekdayName(Day + 1, False, FirstDayOfWeek.Monday)
        End Function

        ''' <summary>
        ''' Stores only the time of day: the hours, minutes and seconds of Value are placed on
        ''' today's date, and milliseconds are dropped. Going through the properties marks the
        ''' object Dirty.
        ''' </summary>
        Public Sub SetEndTime(ByVal WeekDay As Day, ByVal Value As Date) Implements BELRAVEL.BELRAVELInterfaces.IUserLoginAccess.SetEndTime
            Dim v As Date
            ' Passing the default Date clears that day's end time. That in turn removes the day
            ' from WorkingDaysAllowed.
            If Value = Nothing Then
                v = Nothing
            Else
                ' For example, a Value of 8:30:15 on any date becomes today at 8:30:15.
                v = New Date(Year(Now), Month(Now), DateAndTime.Day(Now), Hour(Value), Minute(Value), Second(Value))
            End If
            Select Case WeekDay
                Case Windows.Forms.Day.Sunday
                    SundayEndTime = v
                Case Windows.Forms.Day.Monday
                    MondayEndTime = v
                Case Windows.Forms.Day.Tuesday
                    TuesdayEndTime = v
                Case Windows.Forms.Day.Wednesday
                    WednesdayEndTime = v
                Case Windows.Forms.Day.Thursday
                    ThursdayEndTime = v
                Case Windows.Forms.Day.Friday
                    FridayEndTime = v
                Case Windows.Forms.Day.Saturday
                    SaturdayEndTime = v
            End Select
        End Sub

        ''' <summary>
        ''' Same as SetEndTime but for the start of the window: a time of day is stamped onto
        ''' today's date, and the default Date clears it.
        ''' </summary>
        Public Sub SetStartTime(ByVal WeekDay As Day, ByVal Value As Date) Implements BELRAVEL.BELRAVELInterfaces.IUserLoginAccess.SetStartTime
            Dim v As Date
            If Value = Nothing Then
                v = Nothing
            Else
                v = New Date(Year(Now), Month(Now), DateAndTime.Day(Now), Hour(Value), Minute(Value), Second(Value))
            End If
            Select Case WeekDay
                Case Windows.Forms.Day.Sunday
                    SundayStartTime = v
                Case Windows.Forms.Day.Monday
                    MondayStartTime = v
                Case Windows.Forms.Day.Tuesday
                    TuesdayStartTime = v
                Case Windows.Forms.Day.Wednesday
                    WednesdayStartTime = v
                Case Windows.Forms.Day.Thursday
                    ThursdayStartTime = v
                Case Windows.Forms.Day.Friday
                    FridayStartTime = v
                Case Windows.Forms.Day.Saturday
                    SaturdayStartTime = v
            End Select
        End Sub

        ''' <summary>
        ''' Counts the weekdays, from 0 to 7, whose start and end times are both set. A day with
        ''' only one of the two does not count.
        ''' </summary>
        Public ReadOnly Property WorkingDaysAllowed() As Integer Implements BELRAVEL.BELRAVELInterfaces.IUserLoginAccess.WorkingDaysAllowed
            Get
                Dim Counter As Integer = 0
                If SunStart <> Nothing And SunEnd <> Nothing Then Counter += 1
                If MonStart <> Nothing And MonEnd <> Nothing Then Counter += 1
                If TueStart <> Nothing And TueEnd <> Nothing Then Counter += 1
                If WedStart <> Nothing And WedEnd <> Nothing Then Counter += 1
                If ThuStart <> Nothing And ThuEnd <> Nothing Then Counter += 1
                ' FridayEndTime returns _FriEnd, so this test matches the other days' field
                ' checks.
                If FriStart <> Nothing And FridayEndTime <> Nothing Then Counter += 1
                If SatStart <> Nothing And SatEnd <> Nothing Then Counter += 1
                Return Counter
            End Get
        End Property

        ''' <summary>
        ''' Writes 14 Int64 values, start then end, for each day from Sunday to Saturday. No Status
        ''' is written, and ReadFrom reads none.
        ''' </summary>
        Public Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As Global.BELRAVEL.eDetailLevel) Implements BELRAVEL.BELRAVELInterfaces.IUserLoginAccess.WriteTo
            bw.Write(SunStart.ToBinary)
            bw.Write(SunEnd.ToBinary)
            bw.Write(MonStart.ToBinary)
            bw.Write(MonEnd.ToBinary)
            bw.Write(TueStart.ToBinary)
            bw.Write(TueEnd.ToBinary)
            bw.Write(WedStart.ToBinary)
            bw.Write(WedEnd.ToBinary)
            bw.Write(ThuStart.ToBinary)
            bw.Write(ThuEnd.ToBinary)
            bw.Write(FriStart.ToBinary)
            bw.Write(_FriEnd.ToBinary)
            bw.Write(SatStart.ToBinary)
            bw.Write(SatEnd.ToBinary)
        End Sub

        ''' <summary>
        ''' Reads the 14 values in the same Sunday-to-Saturday order. Backing fields are assigned
        ''' directly, so loading does not mark the object Dirty.
        ''' </summary>
        Public Sub ReadFrom(ByVal br As System.IO.BinaryReader) Implements IUserLoginAccess.ReadFrom
            Me.SunStart = Date.FromBinary(br.ReadInt64)
            Me.SunEnd = Date.FromBinary(br.ReadInt64)
            Me.MonStart = Date.FromBinary(br.ReadInt64)
            Me.MonEnd = Date.FromBinary(br.ReadInt64)
            Me.TueStart = Date.FromBinary(br.ReadInt64)
            Me.TueEnd = Date.FromBinary(br.ReadInt64)
            Me.WedStart = Date.FromBinary(br.ReadInt64)
            Me.WedEnd = Date.FromBinary(br.ReadInt64)
            Me.ThuStart = Date.FromBinary(br.ReadInt64)
            Me.ThuEnd = Date.FromBinary(br.ReadInt64)
            Me.FriStart = Date.FromBinary(br.ReadInt64)
            Me._FriEnd = Date.FromBinary(br.ReadInt64)
            Me.SatStart = Date.FromBinary(br.ReadInt64)
            Me.SatEnd = Date.FromBinary(br.ReadInt64)
        End Sub
    End Class

    ''' <summary>
    ''' A single login session record, keyed by SessionID and ordered by login time.
    ''' </summary>
    <Serializable()> _
    Public Class UserLoginHistory
        Inherits SingleBase
        Implements IUserLoginHistory

        Public Property LoginDate() As Date Implements BELRAVEL.BELRAVELInterfaces.IUserLoginHistory.LoginDate
            Get
                Return _LoginDate
            End Get
            Set(ByVal Value As Date)
                _LoginDate = Value
            End Set
        End Property
        Private _LoginDate As Date

        Public Property LogoffDate() As Date Implements BELRAVEL.BELRAVELInterfaces.IUserLoginHistory.LogoffDate
            Get
                Return _LogoffDate
            End Get
            Set(ByVal Value As Date)
                _LogoffDate = Value
            End Set
        End Property
        Private _LogoffDate As Date

        Public Property SessionID() As String Implements BELRAVEL.BELRAVELInterfaces.IUserLoginHistory.SessionID
            Get
                Return _SessionID
            End Get
            Set(ByVal Value As String)
                _SessionID = Value
            End Set
        End Property
        Private _SessionID As String

        Public Property Parent() As BELRAVEL.BELRAVELInterfaces.IUserLoginHistoryList Implements BELRAVEL.BELRAVELInterfaces.IUserLoginHistory.Parent
            Get
                Return _Parent
            End Get
            Set(ByVal Value As BELRAVEL.BELRAVELInterfaces.IUserLoginHistoryList)
                _Parent = Value
            End Set
        End Property
        Private _Parent As BELRAVEL.BELRAVELInterfaces.IUserLoginHistoryList

        ''' <summary>
        ''' Uses the session identifier as the key, so two records with the same SessionID share a
        ''' key.
        ''' </summary>
        Public Overrides Property UniqueKey() As String
            Get
                Return SessionID
            End Get
            Set(ByVal value As String)
                SessionID = value
            End Set
        End Property

        ''' <summary>
        ''' Sorts chronologically by LoginDate; the argument must be a UserLoginHistory.
        ''' </summary>
        Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
            Dim h As UserLoginHistory = obj
            Return Date.Compare(LoginDate, h.LoginDate)
        End Function

        Public ReadOnly Property Duration() As String Implements BELRAVEL.BELRAVELInterfaces.IUserLoginHistory.Duration
            Get
                ' Either date still unset means the session is not complete, so no duration is
                ' shown.
                If LoginDate <= #1/1/1900# Or LogoffDate <= #1/1/1900# Then Return ""
                ' Fix truncates the hours toward zero.
                Dim h As Integer = Fix(LogoffDate.Subtract(LoginDate).TotalHours)
                ' The remaining minutes are a Double converted implicitly to Integer, which
                ' rounds. For example, 9:00 to 11:45:40 gives TotalHours 2.76 and h = 2, then
                ' 165.67 − 120 = 45.67, which rounds to 46, so "2hr 46mn".
                Dim m As Integer = LogoffDate.Subtract(LoginDate).TotalMinutes - h * 60
                Return h & "hr " & m & "mn"
            End Get
        End Property

        Public Property LocalIPAddress() As String Implements BELRAVEL.BELRAVELInterfaces.IUserLoginHistory.LocalIPAddress
            Get
                Return _localIP
            End Get
            Set(ByVal Value As String)
                _localIP = Value
            End Set
        End Property
        Private _localIP As String

        Public Property PublicIPAddress() As String Implements BELRAVEL.BELRAVELInterfaces.IUserLoginHistory.PublicIPAddress
            Get
                Return _publicIP
            End Get
            Set(ByVal Value As String)
                _publicIP = Value
            End Set
        End Property
        Private _publicIP As String

        ''' <summary>
        ''' The parent comes from the caller rather than the stream. The remaining fields are read
        ''' in WriteTo's order and assigned directly, so setters are bypassed.
        ''' </summary>
        Public Sub ReadFrom(ByVal br As System.IO.BinaryReader, ByVal parent As IUserLoginHistoryList) Implements BELRAVEL.BELRAVELInterfaces.IUserLoginHistory.ReadFrom
            Me._Parent = parent
            Me._LoginDate = Date.FromBinary(br.ReadInt64)
            Me._LogoffDate = Date.FromBinary(br.ReadInt64)
            Me._localIP = br.ReadString
            Me._publicIP = br.ReadString
            Me._SessionID = br.ReadString
            ' Status is the last byte of the record, matching the final write in WriteTo.
            Me.Status = br.ReadByte
        End Sub

        ''' <summary>
        ''' Writes what ReadFrom reads, in the same order.
        ''' </summary>
        Public Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As eDetailLevel) Implements IUserLoginHistory.WriteTo
            bw.Write(_LoginDate.ToBinary)
            bw.Write(_LogoffDate.ToBinary)
            bw.Write(If(_localIP, ""))
            bw.Write(If(_publicIP, ""))
            bw.Write(If(_SessionID, ""))
            bw.Write(CByte(Status))
        End Sub

    End Class

End Namespace
