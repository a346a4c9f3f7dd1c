Imports System.IO
Imports System.Windows.Forms

''' <summary>Jobs of WCFData.Users: tasks, logins, announcements, menus and their binary round trips.</summary>
Public Class CoreUsersTests
    ''' <summary>
    ''' Runs the writer against a fresh MemoryStream, then rewinds to position 0 so the returned
    ''' reader starts at the first byte written; without the rewind every read would start at the
    ''' end of the stream.
    ''' </summary>
    Private Shared Function Reader(ByVal write As Action(Of BinaryWriter)) As BinaryReader
        Dim ms As New MemoryStream
        write(New BinaryWriter(ms))
        ms.Position = 0
        Return New BinaryReader(ms)
    End Function

    <Fact>
    Public Sub TaskListsSurviveWriteAndRead()
        ' A fixed timestamp, so the equality check after reading proves the binary format keeps
        ' the full date and time.
        Dim created As Date = #3/4/2020 10:00:00 AM#
        Dim tasks As New WCFData.Users.PersonalTaskList
        ' ID 5 is the key that the back(5) lookups use after the round trip; the creator and
        ' ticket are set so that their fields are checked too.
        Dim t As New WCFData.Users.PersonalTask With {.ID = 5, .Title = "Call", .Message = "m", .CreateDate = created, .TicketID = 7, .Creator = New WCFData.Users.SimpleUser(9, "ann")}
        t.Folder = New WCFData.FollowupFolder With {.ID = 3, .Name = "Sales"}
        tasks.GetList.Add(t)
        Dim back As New WCFData.Users.PersonalTaskList
        ' Full detail is written so that the folder, creator and ticket go into the stream; the
        ' reading list rebuilds tasks that can be looked up by ID.
        back.ReadFrom(Reader(Sub(bw) tasks.WriteTo(bw, eDetailLevel.Full)))
        Assert.Equal("Call", back(5).Title)
        Assert.Equal("Sales", back(5).Folder.Name)
        Assert.Equal(created, back(5).CreateDate)
        Assert.Equal(7, back(5).TicketID)
        Assert.Equal("ann", back(5).Creator.Username)

        Dim fl As New WCFData.Users.FollowupList
        fl.GetList.Add(New WCFData.Users.Followup With {.ID = 2, .Reason = "Call back"})
        Dim fback As New WCFData.Users.FollowupList
        fback.ReadFrom(Reader(Sub(bw) fl.WriteTo(bw, eDetailLevel.Full)))
        ' FollowupList also has an indexer by reason text, which returns the followup that was
        ' read with ID 2.
        Assert.Equal(2, fback("Call back").ID)
    End Sub

    <Fact>
    Public Sub PersonalTaskDueLabelsAndOrder()
        ' 3000 minutes is 50 hours, which is two days and two hours, yet the label reads "2 days",
        ' so at this distance only whole days are shown.
        Dim t As New WCFData.Users.PersonalTask With {.ReminderDate = Now.AddMinutes(3000)}
        Assert.Equal("2 days", t.DueInLabel)
        ' 150 minutes in the past is two and a half hours, shown as "2 hours overdue" in whole
        ' hours; a reminder that has already passed also makes IsReminderNeeded true.
        t.ReminderDate = Now.AddMinutes(-150)
        Assert.Equal("2 hours overdue", t.DueInLabel)
        Assert.True(t.IsReminderNeeded)
        Dim done As New WCFData.Users.PersonalTask With {.Message = "a", .Important = True, .CompleteDate = Today}
        Dim plain As New WCFData.Users.PersonalTask With {.Message = "b"}
        Dim urgent As New WCFData.Users.PersonalTask With {.Message = "z", .Important = True}
        Dim l As New ArrayList From {done, plain, urgent}
        l.Sort()
        ' The expected order puts the open important task first even though its message "z" sorts
        ' last, and the completed task last even though it is important and its message "a" sorts
        ' first. Completion outranks importance, and importance outranks the message text.
        Assert.Equal(New Object() {urgent, plain, done}, l.ToArray)
    End Sub

    <Fact>
    Public Sub TodayListHoldsTasksOfTodaysWeekday()
        Dim tasks As New WCFData.Users.AssignedTaskList
        Dim late As New WCFData.Users.AssignedTask With {.ID = 1, .StartDate = #1/2/2020#}
        Dim early As New WCFData.Users.AssignedTask With {.ID = 2, .StartDate = #1/1/2020#}
        Dim other As New WCFData.Users.AssignedTask With {.ID = 3}
        ' CallByName builds the weekday flag property name from today's DayOfWeek, such as
        ' "MondayTask", so the test works on any day it runs.
        CallByName(late, Today.DayOfWeek.ToString & "Task", CallType.Let, True)
        CallByName(early, Today.DayOfWeek.ToString & "Task", CallType.Let, True)
        ' This task is flagged only for tomorrow's weekday, so the today list must leave it out.
        CallByName(other, Today.AddDays(1).DayOfWeek.ToString & "Task", CallType.Let, True)
        tasks.GetList.AddRange({late, other, early})
        ' The tasks were added out of order, but the expected result lists the earlier StartDate
        ' first, so GetTodayList sorts by start date.
        Assert.Equal(New Object() {early, late}, tasks.GetTodayList.ToArray)
    End Sub

    <Fact>
    Public Sub LoginWindowsAndSessionDuration()
        Dim a As New WCFData.Users.UserLoginAccess
        a.SetStartTime(Day.Monday, #9:00:00 AM#)
        ' Monday gets both a start and an end time; Friday gets only a start.
        a.SetEndTime(Day.Monday, #5:30:00 PM#)
        a.SetStartTime(Day.Friday, #9:00:00 AM#)
        Assert.Equal(#9:00:00 AM#.ToShortTimeString, a.GetStartTime(Day.Monday))
        ' With no end time set, GetEndTime returns Nothing rather than an empty string.
        Assert.Null(a.GetEndTime(Day.Friday))
        ' Only Monday counts, because a day that has just a start time is not counted as a working
        ' day.
        Assert.Equal(1, a.WorkingDaysAllowed)
        Assert.Equal("Sunday", a.GetDayName(Day.Sunday))
        Dim h As New WCFData.Users.UserLoginHistory With {.LoginDate = #1/1/2020 9:00:00 AM#, .LogoffDate = #1/1/2020 11:45:40 AM#}
        ' The session lasts 2:45:40, and the extra 40 seconds lift the minutes from 45 to 46 in
        ' the "2hr 46mn" form.
        Assert.Equal("2hr 46mn", h.Duration)
    End Sub

    <Fact>
    Public Sub AnnouncementsShowTitledHtmlNewestFirst()
        Dim older As New WCFData.Users.Announcement With {.Title = "T", .Message = "M", .CreateDt = #1/1/2020#}
        Dim newer As New WCFData.Users.Announcement With {.Message = "Only", .CreateDt = #1/2/2020#}
        ' A title is wrapped in an h3 element and followed by the message; without a title the
        ' message stands alone.
        Assert.Equal("<h3>T</h3>M", older.HTMLText)
        Assert.Equal("Only", newer.HTMLText)
        Dim l As New ArrayList From {older, newer}
        l.Sort()
        ' Sorting puts the later CreateDt first, so announcements order newest first.
        Assert.Same(newer, l(0))
    End Sub

    ''' <summary>One menu record in the order UserMenu.ReadFrom reads it; children Nothing means a leaf (detail level 1).</summary>
    Private Shared Sub WriteMenu(ByVal bw As BinaryWriter, ByVal id As String, ByVal children As String(), ByVal shortcuts As String())
        Dim lvl As Byte = If(children Is Nothing, 1, 0)
        ' Every field width must match UserMenu.ReadFrom exactly: a byte, a byte, an Int32, the id
        ' string, a string, a byte, the name and another string. One wrong width shifts every read
        ' after it. The test asserts on the "Menu " prefix it writes here.
        bw.Write(lvl) : bw.Write(CByte(0)) : bw.Write(0) : bw.Write(id) : bw.Write("") : bw.Write(CByte(0)) : bw.Write("Menu " & id) : bw.Write("")
        If lvl = 0 Then
            ' An Int32 count prefix comes first, then each child is written recursively as a leaf
            ' record.
            bw.Write(children.Length)
            For Each c In children : WriteMenu(bw, c, Nothing, Nothing) : Next
        End If
        ' Five fields sit between the children and the shortcuts and are written for leaves and
        ' nodes alike.
        bw.Write("") : bw.Write("") : bw.Write(False) : bw.Write("") : bw.Write("")
        If lvl = 0 Then
            ' Shortcuts use the same layout: a count prefix, then leaf records.
            bw.Write(shortcuts.Length)
            For Each s In shortcuts : WriteMenu(bw, s, Nothing, Nothing) : Next
        End If
        ' The record ends with an Int64, two Booleans, an Int32 and the status. The status is cast
        ' to Byte so that it takes the single byte the reader expects.
        bw.Write(0L) : bw.Write(False) : bw.Write(False) : bw.Write(0) : bw.Write(CByte(eStatus.Unchanged))
    End Sub

    <Fact>
    Public Sub MenuReadKeepsChildrenShortcutsAndParent()
        Dim root As New WCFData.Users.UserMenu
        ' A root with id 1 that has one child, id 2, and one shortcut, id 9; no parent or extra
        ' context is passed.
        root.ReadFrom(Reader(Sub(bw) WriteMenu(bw, "1", {"2"}, {"9"})), Nothing, Nothing)
        Assert.Equal("Menu 2", CType(root.ChildMenus(0), IUserMenu).Name)
        ' ReadFrom sets each child's Parent to the menu doing the reading.
        Assert.Same(root, CType(root.ChildMenus(0), IUserMenu).Parent)
        Assert.Equal("Menu 9", CType(root.Shortcuts(0), IUserMenu).Name)
    End Sub

    <Fact>
    Public Sub MenuTreeLookups()
        Dim top As New WCFData.Users.UserMenu With {.ID = "1", .Name = "Sales"}
        Dim child As New WCFData.Users.UserMenu With {.ID = "20", .Name = "Orders"}
        Dim deep As New WCFData.Users.UserMenu With {.ID = "300", .Name = "Invoice"}
        Dim shortcut As New WCFData.Users.UserMenu With {.ID = "5", .Name = "Quick"}
        top.ChildMenus.Add(child) : child.ChildMenus.Add(deep) : child.Shortcuts.Add(shortcut)
        Dim l As New WCFData.Users.UserMenuList
        l.GetList.Add(top)
        ' The Integer indexer finds the child nested under the top menu, so ID lookup searches the
        ' whole tree.
        Assert.Same(child, l(20))
        Assert.Same(top, l("Sales"))
        ' The String indexer matches names only among top-level menus, so the nested "Orders" menu
        ' is not found; FindItem below is the deep name search.
        Assert.Null(l("Orders"))
        Assert.Same(deep, l.FindItem("Invoice"))
        ' A shortcut is found by its owner's ID and its own ID joined with a hyphen, while a plain
        ' nested menu is found by its own ID alone.
        Assert.Same(shortcut, l.FindItemByID("20-5"))
        Assert.Same(deep, l.FindItemByID("300"))
    End Sub

    <Fact>
    Public Sub ModuleVersionIsReadFromTheApplicationFolder()
        ' My.Application.Info.DirectoryPath (MyType Windows) is WCFData.dll's folder here; any failure would give "".
        Dim m As New WCFData.Users.UserMenu With {.Path = "WCFData.dll"}
        ' LocalVersion is expected to be the file version of the assembly at Path, which is the
        ' one that declares SingleBase.
        Assert.Equal(GetType(WCFData.SingleBase).Assembly.GetName.Version.ToString, m.LocalVersion)
    End Sub
End Class
