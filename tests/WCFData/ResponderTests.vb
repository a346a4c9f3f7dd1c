Imports WCFData.Responder

Public Class ResponderTests
    ''' <summary>
    ''' Builds a table whose first two columns are integers: "cid" ties each row to the campaign
    ''' through the relations in FromRows, and "k" pairs account rows with their stats rows. The
    ''' remaining comma-separated names become Object columns, so any value type can be stored in
    ''' them.
    ''' </summary>
    Private Shared Function Tbl(ds As DataSet, name As String, cols As String) As DataTable
        Dim t = ds.Tables.Add(name)
        t.Columns.Add("cid", GetType(Integer)) : t.Columns.Add("k", GetType(Integer))
        For Each c In cols.Split(","c) : t.Columns.Add(c, GetType(Object)) : Next
        Return t
    End Function

    ''' <summary>
    ''' Every row gets cid 1, so it is a child of the single campaign row. kv alternates column name
    ''' and value, so an odd-length kv throws on kv(i + 1).
    ''' </summary>
    Private Shared Function Row(t As DataTable, k As Integer, ParamArray kv() As Object) As DataRow
        Dim r = t.NewRow : r("cid") = 1 : r("k") = k
        For i = 0 To kv.Length - 1 Step 2 : r(CStr(kv(i))) = kv(i + 1) : Next
        t.Rows.Add(r) : Return r
    End Function

    ' Campaign row with two templates, a skip event, one account and its stats rows.
    Private Shared Function FromRows() As ResponderCampaign
        Dim ds As New DataSet
        Dim c = Tbl(ds, "c", "id,name,mailboxID,pauseDate,redirectDomain,openTracking,linkTracking,emailTracking,engagementTracking,skipOnResponse,skipRealCustomers,includeUnsubscribe,unsubscribeUrl,unsubscribeAnchorText,smsFrom,callFrom,skipOnNewCharge,notAddPreviouslyAdded,unsubscribeHtml,archiveDate,ContactCount,UnsubscribeCount")
        Dim t = Tbl(ds, "t", "id,subject,body,displayOrder,delayDays,sendOn,sendAt,mailboxID,sendEmail,sendSMS,makeCall,SMSAt,CallAt,serviceBoardID,SMS,manUrl,machineUrl,conditionMsgID,sendIfViewed,sendIfClicked,deadlineDays,deadlineTime,manualSend,dtCmdSend,dtLastSent")
        Dim e = Tbl(ds, "e", "id,condition,conditionMessage,action,actionMessage,actionResponder")
        Dim a = Tbl(ds, "a", "accountID,contactID,startDate,endDate,email,unsubscribeDate,fname,lname")
        Dim s = Tbl(ds, "s", "templateID,sentDate,smsDate,callDate,openedDate,clickCount,engagement,isSkipped,clientIP")
        ' Table "x" stays empty, so the AccountStats relation has no child rows.
        Tbl(ds, "x", "n")
        ' Each entry is "relationName|childTable", and every relation hangs off the campaign's cid
        ' column.
        For Each rel In {"EmailTemplates|t", "Events|e", "Accounts|a", "AccountStats|x", "EmailStats|s"}
            ds.Relations.Add(rel.Split("|"c)(0), c.Columns("cid"), ds.Tables(rel.Split("|"c)(1)).Columns("cid"))
        Next
        ds.Relations.Add("emailstats", a.Columns("k"), s.Columns("k")) ' the account's own stats
        ' The unsubscribe HTML is stored entity-encoded, and the first test expects it to come
        ' back decoded as "<a>".
        Dim cr = Row(c, 0, "id", 5, "name", "Spring", "unsubscribeHtml", "&lt;a&gt;", "ContactCount", 9)
        ' Template 10 has displayOrder 2 and template 11 has displayOrder 1, so the campaign lists
        ' 11 before 10. Templates(1) is therefore "First", with ID 10.
        Row(t, 0, "id", 10, "subject", "First", "displayOrder", 2, "sendOn", 127)
        Row(t, 0, "id", 11, "subject", "Second", "displayOrder", 1, "sendOn", 127, "manualSend", True)
        ' The stored action value 1 is read back as eResponderEventAction.SkipMessage, as the
        ' first test checks.
        Row(e, 0, "id", 3, "action", 1, "actionMessage", 11)
        Row(a, 1, "accountID", 7, "contactID", 8, "email", "x@y.com", "fname", "Al")
        ' The template 10 stats row is the only one with an openedDate, and it holds 3 clicks and
        ' engagement 60.
        Row(s, 1, "templateID", 10, "sentDate", #1/2/2024#, "openedDate", #1/3/2024#, "clickCount", 3, "engagement", 60)
        Row(s, 1, "templateID", 11, "sentDate", #1/4/2024#, "clickCount", 1, "engagement", 5)
        Return New ResponderCampaign(cr)
    End Function

    <Fact>
    Public Sub CampaignIsBuiltFromRowsWithItsStats()
        Dim c = FromRows()
        Assert.Equal({"Spring", "<a>", "9"}, {c.Name, c.UnsubscribeHtml, CStr(c.ContactCount)})
        Assert.Equal({11, 10}, c.Templates.Select(Function(x) x.ID))
        Assert.Equal(10, c.ScheduleTemplates.Single.ID)
        Assert.Equal(11, c.ManualTemplates.Single.ID)
        Assert.Equal(eResponderEventAction.SkipMessage, c.Events.Single.Action)
        Dim a = c.Accounts.Single
        Dim t = c.Templates(1)
        Assert.Equal({"x@y.com", "Al", "3"}, {a.SendTo, a.FName, CStr(a.EmailClicks(t))})
        Assert.Equal(#1/2/2024#, a.EmailSent(t))
        ' Activity holds one entry per stats row, which gives 2 here.
        Assert.Equal(2, c.Activity.Count)
        Assert.Equal(1, c.EmailOpened(t))
        ' Loading from rows leaves the campaign unmodified.
        Assert.False(c.IsDirty)
    End Sub

    <Fact>
    Public Sub CampaignStatsCountOnlyTheGivenTemplate()
        Dim c = FromRows()
        Dim t = c.Templates(1)
        ' Only the template 10 row is counted. The template 11 row, with 1 click and engagement 5,
        ' is left out.
        Assert.Equal({1, 3}, {c.EmailSent(t), c.EmailClicks(t)})
        Assert.Equal(60.0, c.EmailEngagement(t))
    End Sub

    <Fact>
    Public Sub AccountSchedulesTemplatesByOrderDelayAndWeekdays()
        Dim c As New ResponderCampaign
        Dim t1 = c.AddNewTemplate("Hi", "Body", 0, TimeSpan.Zero, 127, False)
        Dim t2 = c.AddNewTemplate("Next", "Body", 2, New TimeSpan(10, 0, 0), eDayFlags.Mon, False)
        Dim a = c.AddNewAccount(1, 2, Now)
        ' New templates get negative IDs -1 and -2 and take their displayOrder from the order they
        ' were added.
        Assert.Equal({-1, -2, 0, 1}, {t1.ID, t2.ID, t1.displayOrder, t2.displayOrder})
        Assert.True(a.isTimeToSend(t1))
        ' t2 is not yet due while the earlier template t1 is unsent.
        Assert.False(a.isTimeToSend(t2))
        Assert.Equal(Now.Date, a.EmailScheduled(t1))
        ' EmailStats(0) belongs to t1, so setting its sent date marks t1 as sent.
        CType(a, ResponderAccount).EmailStats(0).sentDate = #1/5/2024# ' a Friday
        Assert.False(a.isTimeToSend(t1))
        ' A Friday send plus 2 days falls on Sunday, so the send moves to the next allowed day,
        ' Monday, at the 10:00 SendAt.
        Assert.Equal(#1/8/2024 10:00:00 AM#, a.EmailScheduled(t2)) ' Sunday moved to Monday
        t2.SendOn = 127 : t2.SendAt = TimeSpan.Zero
        ' SendOn 127 with a midnight SendAt makes the past due date count for email, call and SMS
        ' alike.
        Assert.Equal({True, True, True}, {a.isTimeToSend(t2), a.isTimeToCall(t2), a.isTimeToSMS(t2)})
        CType(a, ResponderAccount).EmailStats(0).sentDate = Now.Date.AddDays(-2).AddHours(12) ' due today, two days after a noon send
        ' This passes even before noon, so the due time is built from the sent day plus the delay
        ' at SendAt, not from the send's time of day.
        Assert.Equal({True, True, True}, {a.isTimeToSend(t2), a.isTimeToCall(t2), a.isTimeToSMS(t2)})
    End Sub

    <Fact>
    Public Sub WordCountCountsWords()
        Dim t As New ResponderEmailTemplate With {.Subject = "Hello world", .Body = "one, two three."}
        ' "Hello world" gives 2 words and "one, two three." gives 3, so punctuation adds no words.
        Assert.Equal(5, t.GetWordCount)
    End Sub

    <Fact>
    Public Sub CampaignRoundTripKeepsTemplatesAccountsEventsAndLogs()
        Dim c = FromRows()
        Dim a = c.Accounts.Single
        ' Changing the dates checks that the edited values, not the loaded ones, are written.
        a.startDate = #2/1/2024# : a.endDate = #3/1/2024#
        Dim ms As New IO.MemoryStream
        c.WriteTo(New IO.BinaryWriter(ms), eDetailLevel.Full)
        ms.Position = 0
        Dim n As New ResponderCampaign
        n.ReadFrom(New IO.BinaryReader(ms))
        Assert.Equal({"Spring", "2", "1"}, {n.Name, CStr(n.Templates.Count), CStr(n.Events.Count)})
        Assert.Equal("First", n.Templates(1).Subject)
        Dim b = n.Accounts.Single
        Assert.Equal({#2/1/2024#, #3/1/2024#, #1/2/2024#}, {b.startDate, b.endDate, b.EmailSent(n.Templates(1))})
        Dim log = b.NewEmailLog
        log.ID = 4 : log.action = eResponderAction.EmailOpened : log.Value = "v"
        ms = New IO.MemoryStream
        log.WriteTo(New IO.BinaryWriter(ms), eDetailLevel.Full)
        ms.Position = 0
        Dim l2 As New ResponderEmailLog
        ' The log is read back with the account b as its owner.
        l2.ReadFrom(New IO.BinaryReader(ms), b)
        Assert.Equal({"4", "EmailOpened", "v"}, {CStr(l2.ID), l2.action.ToString, l2.Value})
    End Sub

    <Fact>
    Public Sub AccountWritesItsStartDateFirst()
        Dim a = New ResponderCampaign().AddNewAccount(1, 2, #2/1/2024#)
        Dim ms As New IO.MemoryStream
        a.WriteTo(New IO.BinaryWriter(ms), eDetailLevel.Full)
        ' The start date is stored as an Int64 from Date.ToBinary that begins at byte 9 of the
        ' stream.
        ms.Position = 9
        Assert.Equal(#2/1/2024#, Date.FromBinary(New IO.BinaryReader(ms).ReadInt64))
    End Sub
End Class
