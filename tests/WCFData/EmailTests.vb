Imports System.IO
Imports WCFData
Imports WCFData.Email

Public Class EmailTests
    <Fact>
    Public Sub MailboxViewsPickMessagesBySearchTypeFilterTextAndFolder()
        Dim folder As New MailFolder With {.ID = 7}
        Dim junk = Msg(eMailMessageType.Incoming, "junk"), old = Msg(eMailMessageType.Incoming, "old")
        Dim sent = Msg(eMailMessageType.Outgoing, "sent"), draft = Msg(eMailMessageType.Outgoing, "draft")
        Dim filed = Msg(eMailMessageType.Incoming, "filed")
        junk.IsMarkedJunk = True : draft.IsDraft = True : filed.Folder = folder
        ' Fake returns a non-null user whose members all return defaults; having a DeleteBy at all
        ' is what moves this message to Trash.
        old.DeleteBy = Fake(Of ISimpleUser)()
        ' The send date is filled only from the server stream, so it is set through reflection; it
        ' is what splits History from Outbox.
        SetField(sent, "_sendDate", #1/1/2020#)
        Dim b = Box(Msg(eMailMessageType.Incoming, "Invoice"), junk, old, sent, Msg(eMailMessageType.Outgoing, "queued"), draft, filed)

        ' The Inbox leaves out junk, deleted and filed incoming messages, along with all outgoing
        ' ones.
        Assert.Equal("Invoice", Subjects(b.Messages(eMailMessageSearchType.Inbox)))
        Assert.Equal("junk", Subjects(b.Messages(eMailMessageSearchType.JunkMail)))
        ' Sent holds every outgoing message that isn't a draft, whether or not it has a send date;
        ' Outbox and History then split these by send date.
        Assert.Equal("sent,queued", Subjects(b.Messages(eMailMessageSearchType.Sent)))
        Assert.Equal("queued", Subjects(b.Messages(eMailMessageSearchType.Outbox)))
        Assert.Equal("sent", Subjects(b.Messages(eMailMessageSearchType.History)))
        Assert.Equal("draft", Subjects(b.Messages(eMailMessageSearchType.Drafts)))
        Assert.Equal("old", Subjects(b.Messages(eMailMessageSearchType.Trash)))
        ' The text filter is case-insensitive: the upper-case search still finds the "Invoice"
        ' subject.
        Assert.Equal("Invoice", Subjects(b.Messages("INVOICE")))
        ' A new MailFolder instance with the same ID matches, so folders are compared by ID, not
        ' by reference.
        Assert.Equal("filed", Subjects(b.Messages(New MailFolder With {.ID = 7})))
        Assert.Empty(b.Messages(eMailMessageFilterType.Supplier))
        ' Box's single thread is found by ID -1, the temporary ID a new thread gets.
        CType(b.Threads.Item(-1), MessageThread).Supplier = Fake(Of ISupplier)()
        ' Once the thread has a supplier, the supplier filter returns all seven messages,
        ' including junk, trash and drafts, so this filter works per thread and ignores message
        ' state.
        Assert.Equal(7, b.Messages(eMailMessageFilterType.Supplier).Length)
    End Sub

    Private Class SavingThread
        Inherits MessageThread
        ''' <summary>
        ''' Counts Save calls so the test can see which threads ResetMessages saved.
        ''' </summary>
        Public Saved As Integer
        Public Overrides Function Save() As Boolean
            Saved += 1
            Return True
        End Function
    End Class

    <Fact>
    Public Sub ResetMessagesSavesDirtyThreadsThenDropsThem()
        Dim b As New Mailbox, dirty As New SavingThread, clean As New SavingThread
        dirty.Messages = New MessageList : clean.Messages = New MessageList
        dirty.Messages.GetList.Add(Msg(eMailMessageType.Incoming, "edited"))
        b.Threads.GetList.AddRange({dirty, clean})
        b.ResetMessages()
        ' Only the thread holding the new message is saved; the empty one is not. Afterwards the
        ' thread list is emptied.
        Assert.Equal({1, 0}, {dirty.Saved, clean.Saved})
        Assert.Equal(0L, b.Threads.Count)
    End Sub

    <Fact>
    Public Sub UsedPercentIsRoundedShareOfCapacity()
        Dim b As New Mailbox
        ' A mailbox with zero capacity reports 0 instead of dividing by zero.
        Assert.Equal(0.0F, b.UsedPercent)
        SetField(b, "_capacity", 3) : SetField(b, "_used", 1D)
        ' Used 1 of capacity 3 is 33.33 percent, rounded to one decimal place as 33.3.
        Assert.Equal(33.3F, b.UsedPercent)
    End Sub

    <Fact>
    Public Sub NewAttachmentRefusesForbiddenExtensionsAndOversizedTotals()
        Dim m = Msg(eMailMessageType.Outgoing, "files"), b = Box(m), f = Path.GetTempFileName()
        ' The extension list and size limit are server-filled fields, set through reflection so
        ' that the checks have something to enforce.
        SetField(b, "_forbiddenFileExtentions", {"exe"}) : SetField(b, "_maxAttachmentSize", 10)
        File.WriteAllBytes(f, New Byte(5) {})
        Dim a = m.NewAttachment(f)
        ' The file's six bytes are loaded into Content, and the new attachment gets the temporary
        ' ID -1.
        Assert.Equal({6, -1}, {a.Content.Length, CInt(a.ID)})
        m.Attachments.Add(a)
        ' A second six-byte file would bring the total to 12, over the limit of 10, so it is
        ' refused.
        Assert.Contains("maximum size", Assert.Throws(Of BELRAVELException)(Function() m.NewAttachment(f)).Message)
        ' "setup.exe" does not exist on disk, so the extension check must run before any file
        ' read. The message quotes the extension with the same case it was given, and the match
        ' ignores case.
        Assert.Contains("[exe]", Assert.Throws(Of BELRAVELException)(Function() m.NewAttachment("setup.exe")).Message)
        Assert.Contains("[EXE]", Assert.Throws(Of BELRAVELException)(Function() m.NewAttachment("SETUP.EXE")).Message)
        File.Delete(f)
    End Sub

    <Fact>
    Public Sub ComposedMessageTextsRepliesAndNewestFirstOrder()
        Dim orig = Msg(eMailMessageType.Incoming, "Hi", #3/1/2020 9:05:00 AM#)
        Dim reply = Msg(eMailMessageType.ReplyTo, "Re: Hi", #3/2/2020#), fwd = Msg(eMailMessageType.OutgoingForwarded, "Fw: Hi", #3/3/2020#)
        orig.ID = 5 : orig.SenderEmail = "a@x.com" : orig.SendTo = "b@y.com"
        ' Both later messages point back to the original's ID 5 through the server-only source ID
        ' field.
        SetField(reply, "_SourceMessageID", 5) : SetField(fwd, "_SourceMessageID", 5)
        Dim list = Box(orig, reply, fwd).Threads.Item(-1).Messages.GetList

        ' RepliedMessage and ForwardedMessage search the same list for the message whose source ID
        ' equals this message's ID. Nothing points back at the reply, so its own lookup gives
        ' Nothing.
        Assert.Same(reply, orig.RepliedMessage)
        Assert.Same(fwd, orig.ForwardedMessage)
        Assert.Null(reply.RepliedMessage)
        ' The plain Email type is shown as "Outgoing".
        Assert.Equal({"Incoming", "Outgoing - Reply", "Outgoing - Forwarded", "Outgoing"},
                     {orig.TypeText, reply.TypeText, fwd.TypeText, Msg(eMailMessageType.Email, "").TypeText})
        ' HeaderText joins sender, long date plus short time, recipient and subject with "<br>"
        ' breaks under the "Original Message" rule.
        Assert.Equal("-----Original Message-----<br>From: a@x.com<br>Sent: " & orig.CreateDate.ToLongDateString & " " &
                     orig.CreateDate.ToShortTimeString & "<br>To: b@y.com<br>Subject: Hi", orig.HeaderText)
        list.Sort()
        ' Sorting uses CreateDate newest first: the forward (day 3), then the reply (day 2), then
        ' the original (day 1).
        Assert.Equal("Fw: Hi,Re: Hi,Hi", Subjects(list))
    End Sub

    <Fact>
    Public Sub NewMessageFromTemplateTakesSubjectAndBodyBeforeTheLayout()
        Dim t As New EmailTemplate With {.Subject = "Welcome", .RawMessage = "<p>Hi</p>******HERE STARTS LAYOUT******<p>layout</p>"}
        ' The subject comes from the template, and the body is RawMessage cut at the layout
        ' marker; everything from the marker on is dropped.
        Dim m = New TestMessageList().NewMessage(eMailMessageType.Email, t)
        Assert.Equal({"Welcome", "<p>Hi</p>"}, {m.Subject, m.Body})
    End Sub

    <Fact>
    Public Sub FullThreadListsMessagesNewestFirstWithFeedback()
        Dim first = Msg(eMailMessageType.Incoming, "", #1/1/2020#), second = Msg(eMailMessageType.ReplyTo, "", #1/2/2020#)
        ' Each message's parsed text is what FullThread prints; the HTML entity here should come
        ' out decoded.
        first.CreateTagParser().TextOut = "question &amp; more"
        second.CreateTagParser().TextOut = "answer"
        SetField(second, "_feedback", New ArrayList From {New Feedback With {.Answer = "Great"}})
        Dim html = Box(first, second).Threads.Item(-1).FullThread()
        Assert.StartsWith("<table width=""100%"">", html)
        ' The reply's text appears before the question's, so the thread is printed newest first,
        ' and "&amp;" is printed as "&".
        Assert.True(html.IndexOf("answer") < html.IndexOf("question & more"))
        Assert.Contains("<td>Outgoing - Reply</td>", html)
        ' Each message row carries its TypeText cell, and each feedback answer gets its own cell.
        Assert.Contains("<td>Great</td>", html)
    End Sub

    Private Shared Function AddRule(list As MailActionRuleList, link As eEmailMarketingLogicalLinkType,
                                    ParamArray conds() As (what As eEmailObjectType, op As eEmailMarketingCondition, value As String)) As MailActionRule
        ' The rule is added to the list before its conditions are created, so NewCondition runs on
        ' a rule that already belongs to the list.
        Dim r = CType(list.NewActionRule(), MailActionRule)
        r.LogicalOperator = link
        list.GetList.Add(r)
        For Each c In conds
            ' Each tuple becomes one condition, and the rule's LogicalOperator combines them.
            Dim x = r.Conditions.NewCondition()
            x.ObjectType = c.what : x.ConditionalOperator = c.op : x.ConditionalValue = c.value
            r.Conditions.GetList.Add(x)
        Next
        Return r
    End Function

    <Fact>
    Public Sub MatchingRulesMergeTheirActions()
        Dim rules As New MailActionRuleList
        ' AND rule: both the subject and the sender domain must match.
        AddRule(rules, eEmailMarketingLogicalLinkType.And, (eEmailObjectType.Subject, eEmailMarketingCondition.Contains, "invoice"),
                (eEmailObjectType.EmailAddress, eEmailMarketingCondition.EndsWith, "@shop.com")).DeleteAction = True
        ' OR rule: one matching condition is enough, and here the body's "urgent" matches.
        Dim fwd = AddRule(rules, eEmailMarketingLogicalLinkType.Or, (eEmailObjectType.Subject, eEmailMarketingCondition.StartsWith, "zz"),
                (eEmailObjectType.Body, eEmailMarketingCondition.Contains, "urgent"))
        fwd.ForwardAction = True : fwd.ForwardEmailList = "boss@x.com"
        ' AND rule that fails because the body is not empty, so its save-to-folder action must
        ' stay off in the merged result.
        AddRule(rules, eEmailMarketingLogicalLinkType.And, (eEmailObjectType.Subject, eEmailMarketingCondition.Contains, "invoice"),
                (eEmailObjectType.Body, eEmailMarketingCondition.IsEmpty, "")).SaveToFolderAction = True

        Dim hit = rules.GetActionRuleForEmail("Sales@Shop.com", "Your INVOICE", "urgent: pay")
        ' The rules match case-insensitively against a mixed-case address and an upper-case
        ' subject. The actions of every matching rule are merged into one result.
        Assert.Equal({True, True, False}, {hit.DeleteAction, hit.ForwardAction, hit.SaveToFolderAction})
        Assert.Equal("boss@x.com", hit.ForwardEmailList)
        ' With no match, a rule object is still returned, with its actions off, so the caller can
        ' read ForwardAction without a null check.
        Assert.False(rules.GetActionRuleForEmail("a@b.com", "hello", "").ForwardAction)
    End Sub

    <Fact>
    Public Sub ConditionTextNamesPartOperatorAndValue()
        Dim c As New MailRuleCondition With {.ObjectType = eEmailObjectType.Address, .ConditionalOperator = eEmailMarketingCondition.Is, .ConditionalValue = " a@b.com "}
        ' The value is trimmed before it is put in brackets.
        Assert.Equal("Address Is [a@b.com]", c.ToString)
        c.ConditionalOperator = eEmailMarketingCondition.IsNot : c.ConditionalValue = "x" & vbCrLf & "y"
        ' A value with a line break is shown as "<multiple values>" instead of its text.
        Assert.Equal("Address Is Not <multiple values>", c.ToString)
    End Sub

    <Fact>
    Public Sub TagLookupTakesTheFirstTemplateDefiningTheTag()
        Dim a As New EmailTemplate, b As New EmailTemplate, list As New EmailTemplateList
        a.Tags.Add("~name~", New EmailTag With {.Tag = "~name~", .Name = "first"})
        b.Tags.Add("~name~", New EmailTag With {.Tag = "~name~", .Name = "second"})
        b.Tags.Add("~date~", New EmailTag With {.Tag = "~date~", .Name = "a date"})
        list.GetList.AddRange({a, b})
        ' Templates are searched in list order, and the first one that defines the tag wins.
        Assert.Equal("first", list.GetTag("~name~").Name)
        Assert.Equal("a date", list.GetTag("~date~").Name)
        ' A tag that no template defines gives Nothing.
        Assert.Null(list.GetTag("~none~"))
        ' The date tag was added second but is listed first, so AvailableTags does not keep
        ' insertion order.
        Assert.Equal({"a date", "second"}, b.AvailableTags.Cast(Of IEmailTag).Select(Function(t) t.Name))
    End Sub

    <Fact>
    Public Sub TagParserHoldsTextsAndSummarisesErrors()
        Dim p As New EmailTagParser With {.TextIn = "Hi ~name~", .TextOut = "Hi Bob"}
        ' With no errors, AllErrors returns an empty string.
        Assert.Equal("", p.AllErrors("; "))
        For Each e In {("~a~", "unknown"), ("~b~", "empty")}
            Dim t As New EmailTag With {.Tag = e.Item1}
            SetField(t, "_lastParseError", e.Item2)
            p.Errors.Add(t)
        Next
        ' Each error is rendered as the tag, a colon and its last parse error, joined with the
        ' given separator.
        Assert.Equal("~a~: unknown; ~b~: empty", p.AllErrors("; "))
        Assert.Equal("Hi Bob", p.TextOut)
    End Sub

    <Fact>
    Public Sub GroupsAndQuestionsAreCreatedValidatedAndFound()
        Dim groups As New EmailGroupList, g = groups.NewGroup()
        groups.GetList.Add(g)
        ' New groups get falling temporary IDs: -1, then -2 for the next one.
        Assert.Equal({-1, -2}, {g.ID, groups.NewGroup().ID})
        g.Name = " "
        ' A name of only whitespace fails validation, as an empty one would.
        Assert.False(g.Validate())
        Assert.Equal("Group name is required", CType(g.Errors(0), ValidationError).ShortDesciption)
        g.Name = "VIP"
        Assert.True(g.Validate())
        Assert.Same(g, groups.Item(-1))
        groups.Delete(g)
        ' Delete keeps the object and marks its Status as Deleted.
        Assert.Equal(eStatus.Deleted, g.Status)

        Dim qs As New FeedbackQuestionList, q = qs.NewQuestion()
        qs.GetList.Add(q)
        q.Name = "Fast enough?"
        ' A new question defaults to the SingleVertical display.
        Assert.Equal(eOptionDisplay.SingleVertical, q.Type)
        Assert.Same(q, qs.Item("Fast enough?"))
        Assert.True(q.Validate())
        q.Name = ""
        Assert.False(q.Validate())
    End Sub

    <Fact>
    Public Sub MassMailJobsAreCreatedFoundAndStreamed()
        Dim box As New Mailbox, jobs = box.MassMailJobs, j = jobs.NewJob()
        jobs.GetList.Add(j)
        j.Description = "Spring sale"
        ' The job list reaches back to the mailbox that owns it.
        Assert.Same(box, jobs.Mailbox)
        ' Jobs can be found both by description and by their temporary ID -1.
        Assert.Same(j, jobs.Item("Spring sale"))
        Assert.Same(j, jobs.Item(-1))
        ' Adding a new job makes the list dirty.
        Assert.True(jobs.IsDirty)
        Dim copy As New MassMailJobList
        copy.ReadFrom(Stream(Sub(w) jobs.WriteTo(w, eDetailLevel.Full)), box)
        ' The "o" format includes the ticks and the date kind, so this checks that CreateDate
        ' comes back exact.
        Assert.Equal({"Spring sale", j.CreateDate.ToString("o")}, {copy.Item(-1).Description, copy.Item(-1).CreateDate.ToString("o")})
    End Sub

    <Fact>
    Public Sub ValidateChecksEveryAddressList()
        Dim m As New Message With {.SendTo = "a@x.com, b@y.com", .SendCC = "not an address", .SenderEmail = "me@x.com"}
        Assert.False(m.Validate())
        ' Two comma-separated To addresses are accepted, and the invalid CC produces exactly one
        ' error.
        Assert.Equal({"CC Address is invalid"}, m.Errors.Cast(Of ValidationError).Select(Function(e) e.ShortDesciption))
        m.SendCC = "" : m.SendBCC = "c@z.com"
        ' An empty CC is accepted, and BCC is checked too.
        Assert.True(m.Validate())
        m.SendTo = ""
        Assert.False(m.Validate())
        ' Unlike CC, an empty To list is an error.
        Assert.Equal("To Address is invalid", CType(m.Errors(0), ValidationError).ShortDesciption)
    End Sub

    <Fact>
    Public Sub MailboxRoundTripKeepsSettingsFoldersRulesAndTemplates()
        ' Folders and ActionRules are given their Parent so that their New methods and rule
        ' lookups can reach the mailbox.
        Dim b As New Mailbox With {.Name = "Sales", .Folders = New MailFolderList, .ActionRules = New MailActionRuleList}
        b.Folders.Parent = b : b.ActionRules.Parent = b
        Dim f = b.Folders.NewFolder(), t As New EmailTemplate With {.Name = "Welcome"}
        f.Name = "Orders" : b.Folders.GetList.Add(f)
        f.Actions.GetList.Add(f.Actions.NewAction()) : f.Actions.Item(-1).EmailAddress = "o@x.com"
        ' The account is given only by ID, and the FolderAction round trip below checks that this
        ' ID survives.
        f.Actions.Item(-1).Account = New ClientDomain.Business.Accounts.Account With {.ID = 12}
        Dim r = AddRule(CType(b.ActionRules, MailActionRuleList), eEmailMarketingLogicalLinkType.Or,
                        (eEmailObjectType.Subject, eEmailMarketingCondition.StartsWith, "order"))
        r.Name = "file orders" : r.SaveToFolderAction = True : r.Folder = f
        t.Tags.Add("~n~", New EmailTag With {.Tag = "~n~"}) : b.EmailTags.GetList.Add(t)
        SetField(b, "_forbiddenFileExtentions", {"exe", "bat"})

        ' The copy needs its own empty folder and rule lists before reading, because ReadFrom
        ' fills the lists it finds.
        Dim copy As New Mailbox With {.Folders = New MailFolderList, .ActionRules = New MailActionRuleList}
        copy.ReadFrom(Stream(Sub(w) b.WriteTo(w, eDetailLevel.Full)), Nothing)
        Assert.Equal({"Sales", "o@x.com", "Orders", "Subject Starts With [order]"},
                     {copy.Name, copy.Folders.Item("Orders").Actions.Item(-1).EmailAddress,
                      copy.ActionRules.Item("file orders").Folder.Name, copy.ActionRules.Item(-1).Conditions.Item(-1).ToString})
        Assert.NotNull(CType(copy.EmailTags.GetList(0), EmailTemplate).GetTag("~n~"))
        Assert.Equal({"exe", "bat"}, copy.ForbiddenFileExtensions)
        ' A mailbox that has just been read still reports IsDirty.
        Assert.True(copy.IsDirty)
        ' The Account instance is supplied up front, and ReadFrom fills in its ID.
        Dim again As New FolderAction With {.Account = New ClientDomain.Business.Accounts.Account}
        again.ReadFrom(Stream(Sub(w) copy.Folders.Item("Orders").Actions.Item(-1).WriteTo(w, eDetailLevel.Full)), Nothing)
        Assert.Equal(12, again.Account.ID)
    End Sub

    <Fact>
    Public Sub ThreadRoundTripKeepsMessagesWithAttachmentsFeedbackAndParser()
        Dim m = Msg(eMailMessageType.ReplyTo, "Re: order", #5/1/2020 10:00:00 AM#)
        m.ID = 9 : m.Body = "Thanks"
        ' The stream overload builds the attachment from a name and the stream's bytes.
        m.Attachments.Add(m.NewAttachment("note.txt", New MemoryStream(New Byte() {1, 2, 3})))
        SetField(m, "_feedback", New ArrayList From {New Feedback With {.Question = New FeedbackQuestion With {.Name = "Happy?"}, .Answer = "Yes"}})
        m.CreateTagParser().TextOut = "Thanks Bob"
        ' The copy is a TestThreadList so that the threads it reads get message lists able to
        ' create messages.
        Dim b = Box(m), copy As New TestThreadList

        ' The mailbox is passed as the owner of the thread list being read.
        copy.ReadFrom(Stream(Sub(w) b.Threads.WriteTo(w, eDetailLevel.Full)), b)
        Dim r = CType(copy.Item(-1).Messages.Item(9), Message)
        Assert.Equal({"Re: order", "Thanks", "Outgoing - Reply", "note.txt", "Yes", "Happy?", "Thanks Bob"},
                     {r.Subject, r.Body, r.TypeText, CType(r.Attachments(0), MessageAttachment).Name, r.Feedbacks(0).Answer,
                      r.Feedbacks(0).Question.Name, r.ParseResult.TextOut})
        Assert.Equal(New Byte() {1, 2, 3}, CType(r.Attachments(0), MessageAttachment).Content)
        Assert.Equal(m.CreateDate, r.CreateDate)
        ' Reading at Full detail leaves the message fully loaded.
        Assert.Equal(eState.Full, r.LoadState)
    End Sub

    <Fact>
    Public Sub ListsRoundTripTheirItems()
        Dim groups As New EmailGroupList, g = groups.NewGroup(), qs As New FeedbackQuestionList, p As New EmailTagParser With {.TextIn = "in"}
        g.Name = "VIP" : groups.GetList.Add(g)
        qs.GetList.Add(qs.NewQuestion()) : qs.Item(-1).Name = "Fast?"
        p.Errors.Add(New EmailTag With {.Tag = "~x~"})
        Dim g2 As New EmailGroupList, q2 As New FeedbackQuestionList, pFull As New EmailTagParser, pMin As New EmailTagParser
        g2.ReadFrom(Stream(Sub(w) groups.WriteTo(w, eDetailLevel.Full)))
        ' DirtyOnly still writes the new question, because an unsaved item counts as dirty.
        q2.ReadFrom(Stream(Sub(w) qs.WriteTo(w, eDetailLevel.DirtyOnly)))
        pFull.ReadFrom(Stream(Sub(w) p.WriteTo(w, eDetailLevel.Full)))
        pMin.ReadFrom(Stream(Sub(w) p.WriteTo(w, eDetailLevel.Minimal)))
        ' The error tag has no parse error, so the Full copy renders it with an empty text after
        ' the colon.
        Assert.Equal({"VIP", "Fast?", "in", "~x~: "}, {g2.Item(-1).Name, q2.Item(-1).Name, pMin.TextIn, pFull.AllErrors(",")})
        ' Minimal detail keeps TextIn but drops the parser's error list.
        Assert.Empty(pMin.Errors)
    End Sub

    <Fact>
    Public Sub ValidateWithoutHtmlRejectsMarkup()
        ' Runs through Articles/TextConverter and the SautinSoft stand-in.
        Dim m As New Message With {.SendTo = "a@x.com", .SenderEmail = "me@x.com", .Body = "plain text"}
        Assert.True(m.Validate(0))
        m.Body = "<b>bold</b> text"
        Assert.False(m.Validate(0))
        ' Markup is rejected only when the argument is 0, and allowed when it is 1.
        Assert.True(m.Validate(1))
    End Sub
End Class
