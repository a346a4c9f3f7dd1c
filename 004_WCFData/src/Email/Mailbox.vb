' Models one mail account: its connection and sending settings plus a cache of message threads.
' Setters that change a stored field set the base status to Dirty. The thread list is created on
' first use, and the Messages overloads filter it under a lock into arrays by folder kind, search
' text, linked record or folder. Download, clearing and connection-test members are overridable
' and return neutral values here; the protected Fire methods let derived classes raise the events.
' WriteTo and ReadFrom stream the fields in one fixed order, led by a detail-level byte, so the
' two must always change together.
Imports BELRAVEL.BELRAVELInterfaces
Imports BELRAVEL

Namespace Email
    ''' <summary>
    ''' Represents a messaging account with an email provider.  For example, if you 
    ''' login to Gmail and view your inbox here's what happens:
    ''' Treat your gmail username/pw as a Mailbox object.
    ''' </summary>
    '''<created>29-Jan-2006</created>
    <Serializable()> _
    Public Class Mailbox
        Inherits WCFData.SingleBaseValidator
        Implements IMailbox

        ' -- For thread-safe
        Private Shared messageRetrieveLock As Object = New Object

        ' -- Non-Persistent data
        Private _incomingLoaded As Boolean = False
        ''' <summary>
        ''' These load flags are not part of WriteTo or ReadFrom, so they start False on every
        ''' deserialized copy; ResetMessages clears them together with the thread cache.
        ''' </summary>
        Private _outgoingLoaded As Boolean = False
        Private _trashLoaded As Boolean = False
        ''' <summary>
        ''' Used as the monitor for reading _isDownloading in IsMessagesDownloading.
        ''' </summary>
        Private lock As String = "abc"

        ' -- Events defined in interface
        Public Event MessagesLoaded(ByVal Type As eMailMessageSearchType, ByVal Folder As IMailFolder, ByVal MessageRefresh As Boolean, ByVal TotalNewMessages As Integer) Implements IMailbox.MessagesLoaded
        Public Event MessageDownloadFinished() Implements IMailbox.MessageDownloadFinished
        Public Event MessageDownloadStarted() Implements IMailbox.MessageDownloadStarted

        ' -- Constructors
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Returns the account name, which is an empty string by default rather than Nothing.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return Name
        End Function

        ''' <summary>
        ''' Maps the key onto ID through its text form. The setter goes through the ID property, so
        ''' it marks the object Dirty only when the number changes. CInt throws on text that is not
        ''' numeric, and rounds fractional text to the nearest even integer: "42" gives 42, and
        ''' "2.5" gives 2.
        ''' </summary>
        Public Overrides Property UniqueKey() As String
            Get
                Return ID.ToString
            End Get
            Set(ByVal Value As String)
                ID = CInt(Value)
            End Set
        End Property

        Private _sendBatchDelay As Integer
        ''' <summary>
        ''' Unlike the compare-first setters further down, this setter marks the object Dirty even
        ''' when the new value equals the current one.
        ''' </summary>
        Public Property SendBatchDelay() As Integer Implements IMailbox.SendBatchDelay
            Get
                Return _sendBatchDelay
            End Get
            Set(ByVal Value As Integer)
                _sendBatchDelay = Value
                MyBase.Status = eStatus.Dirty
            End Set
        End Property

        Private _sendBatchNumber As Integer
        Public Property SendBatchNumber() As Integer Implements IMailbox.SendBatchNumber
            Get
                Return _sendBatchNumber
            End Get
            Set(ByVal Value As Integer)
                _sendBatchNumber = Value
                MyBase.Status = eStatus.Dirty
            End Set
        End Property

        Private _cleanMailboxDays As Integer
        Public Property CleanMailboxDays() As Integer Implements IMailbox.CleanMailboxDays
            Get
                Return _cleanMailboxDays
            End Get
            Set(ByVal Value As Integer)
                _cleanMailboxDays = Value
                MyBase.Status = eStatus.Dirty
            End Set
        End Property

        Private _lastCleanDt As Date
        ''' <summary>
        ''' This setter does not touch Status, and WriteTo does not write this field, so the value
        ''' does not survive a WriteTo/ReadFrom round trip.
        ''' </summary>
        Public Property LastCleanDt() As Date Implements IMailbox.LastCleanDt
            Get
                Return _lastCleanDt
            End Get
            Set(ByVal Value As Date)
                _lastCleanDt = Value
            End Set
        End Property

        Private _sendDelay As Integer
        ''' <summary>
        ''' Assigning here leaves Status unchanged, even though WriteTo does write the field; a
        ''' change made only through this property is not reported by IsDirty.
        ''' </summary>
        Public Property SendDelay() As Integer Implements IMailbox.SendDelay
            Get
                Return _sendDelay
            End Get
            Set(ByVal Value As Integer)
                _sendDelay = Value
            End Set
        End Property

        Private _id As Integer
        Public Property ID() As Integer Implements IMailbox.ID
            Get
                Return _id
            End Get
            Set(ByVal Value As Integer)
                ' Marks Dirty only on a real change. Setting ID to its current value, for example
                ' 7 to 7, leaves Status as it was.
                If Value <> _id Then
                    MyBase.Status = eStatus.Dirty
                End If
                _id = Value
            End Set
        End Property

        ''' <summary>
        ''' The account counts as changed if its own status is Dirty or if either child list reports
        ''' changes. A list that is Nothing counts as unchanged. So an untouched mailbox with
        ''' Folders Nothing and a dirty ActionRules list still returns True. ResetMessages uses this
        ''' to decide whether to save through Parent.
        ''' </summary>
        Public Overrides ReadOnly Property IsDirty() As Boolean
            Get
                If MyBase.IsDirty Then
                    Return True
                End If
                If Not Folders Is Nothing AndAlso Folders.IsDirty Then
                    Return True
                End If
                If Not ActionRules Is Nothing AndAlso ActionRules.IsDirty Then
                    Return True
                End If

                Return False
            End Get
        End Property

        Private _Name As String = ""
        Property Name() As String Implements IMailbox.Name
            Get
                Return _Name
            End Get
            Set(ByVal value As String)
                ' Visual Basic string comparison treats Nothing and "" as equal. Assigning Nothing
                ' while the name is "" therefore neither marks Dirty nor replaces the stored empty
                ' string.
                If _Name <> value Then
                    MyBase.Status = eStatus.Dirty
                    _Name = value
                End If
            End Set
        End Property

        Private _Password As String = ""
        Public Property Password() As String Implements IMailbox.Password
            Get
                Return _Password
            End Get
            Set(ByVal value As String)
                If _Password <> value Then
                    MyBase.Status = eStatus.Dirty
                    _Password = value
                End If
            End Set
        End Property

        Private _Port As String = ""
        Public Property Port() As String Implements IMailbox.Port
            Get
                Return _Port
            End Get
            Set(ByVal value As String)
                If _Port <> value Then
                    MyBase.Status = eStatus.Dirty
                    _Port = value
                End If
            End Set
        End Property

        Private _IncomingServer As String = ""
        Public Property IncomingServer() As String Implements IMailbox.IncomingServer
            Get
                Return _IncomingServer
            End Get
            Set(ByVal value As String)
                If _IncomingServer <> value Then
                    MyBase.Status = eStatus.Dirty
                    _IncomingServer = value
                End If
            End Set
        End Property

        Private _OutgoingServer As String = ""
        Public Property OutgoingServer() As String Implements IMailbox.OutgoingServer
            Get
                Return _OutgoingServer
            End Get
            Set(ByVal value As String)
                If _OutgoingServer <> value Then
                    MyBase.Status = eStatus.Dirty
                    _OutgoingServer = value
                End If
            End Set
        End Property

        Private _Username As String = ""
        Public Property Username() As String Implements IMailbox.Username
            Get
                Return _Username
            End Get
            Set(ByVal value As String)
                If _Username <> value Then
                    MyBase.Status = eStatus.Dirty
                    _Username = value
                End If
            End Set
        End Property

        Private _parent As IMailboxList
        ''' <summary>
        ''' ReadFrom sets this from its argument. ResetMessages calls Save on it, so it must be set
        ''' before a dirty mailbox is reset.
        ''' </summary>
        Property Parent() As IMailboxList Implements IMailbox.Parent
            Get
                Return _parent
            End Get
            Set(ByVal value As IMailboxList)
                _parent = value
            End Set
        End Property


        ''' <summary>
        ''' Orders mailboxes by Name with String.Compare, which is culture-aware and case-sensitive;
        ''' a Nothing name sorts before any other name. CType throws if obj is not a Mailbox. If obj
        ''' is Nothing, other is Nothing and reading other.Name throws.
        ''' </summary>
        Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
            Dim other As Mailbox = CType(obj, Mailbox)
            Return String.Compare(Name, other.Name)
        End Function

        Private _threads As IMessageThreadList
        Public Overridable Property Threads() As IMessageThreadList Implements IMailbox.Threads
            Get
                ' Created on first read with Parent pointing back here. After ResetMessages sets
                ' the field to Nothing, the next read builds a fresh empty list instead of
                ' returning Nothing.
                If _threads Is Nothing Then
                    _threads = New MessageThreadList
                    _threads.Parent = Me
                End If
                Return _threads
            End Get
            Set(ByVal Value As IMessageThreadList)
                _threads = Value
            End Set
        End Property

        Private _replyLink As String = ""
        Property ReplyLink() As String Implements IMailbox.ReplyLink
            Get
                Return _replyLink
            End Get
            Set(ByVal value As String)
                If _replyLink <> value Then
                    MyBase.Status = eStatus.Dirty
                    _replyLink = value
                End If
            End Set
        End Property

        Private _subject As String = ""
        Public Property Subject() As String Implements IMailbox.Subject
            Get
                Return _subject
            End Get
            Set(ByVal value As String)
                If _subject <> value Then
                    MyBase.Status = eStatus.Dirty
                    _subject = value
                End If
            End Set
        End Property

        Private _trackerURL As String = ""
        Public Property TrackerURL() As String Implements IMailbox.TrackerURL
            Get
                Return _trackerURL
            End Get
            Set(ByVal value As String)
                If _trackerURL <> value Then
                    MyBase.Status = eStatus.Dirty
                    _trackerURL = value
                End If
            End Set
        End Property

        Private _availableToClient As Boolean
        ' -- Not seen or used on the client site
        Public Property AvailableToClient() As Boolean Implements IMailbox.AvailableToClient
            Get
                Return _availableToClient
            End Get
            Set(ByVal value As Boolean)
                If _availableToClient <> value Then
                    MyBase.Status = eStatus.Dirty
                    _availableToClient = value
                End If
            End Set
        End Property

        Private _massMailJobs As MassMailJobList
        ' -- Not seen or used on the client site
        Public Overridable ReadOnly Property MassMailJobs() As IMassMailJobList Implements IMailbox.MassMailJobs
            Get
                ' Created on first read and linked back to this mailbox. The field has no setter
                ' and is not serialized, so each deserialized copy starts without jobs.
                If _massMailJobs Is Nothing Then
                    _massMailJobs = New MassMailJobList
                    _massMailJobs.Mailbox = Me
                End If
                Return _massMailJobs
            End Get
        End Property

        Private _email As String = ""
        ' -- Not seen or used on the client site
        Public Property EmailAddress() As String Implements IMailbox.EmailAddress
            Get
                Return _email
            End Get
            Set(ByVal value As String)
                If _email <> value Then
                    MyBase.Status = eStatus.Dirty
                    _email = value
                End If
            End Set
        End Property


        Private _primaryOutgoing As Boolean
        Public Property PrimaryOutgoing() As Boolean Implements IMailbox.PrimaryOutgoing
            Get
                Return _primaryOutgoing
            End Get
            Set(ByVal Value As Boolean)
                If _primaryOutgoing <> Value Then
                    MyBase.Status = eStatus.Dirty
                    _primaryOutgoing = Value
                End If
            End Set
        End Property

        ''' <summary>
        ''' MemberwiseClone is shallow: the copy shares the thread, folder, action-rule and template
        ''' lists with the original. It also copies the event backing fields, so handlers attached
        ''' to the original also run for events raised by the clone.
        ''' </summary>
        Public Function Clone() As IMailbox Implements IMailbox.Clone
            Return MemberwiseClone()
        End Function

        Private _emailFooter As String = ""
        Property EmailFooter() As String Implements IMailbox.EmailFooter
            Get
                Return _emailFooter
            End Get
            Set(ByVal value As String)
                If _emailFooter <> value Then
                    MyBase.Status = eStatus.Dirty
                    _emailFooter = value
                End If
            End Set
        End Property

        Private _outgoingEmailAddress As String = ""
        Property OutgoingEmailAddress() As String Implements IMailbox.OutgoingEmailAddress
            Get
                Return _outgoingEmailAddress
            End Get
            Set(ByVal value As String)
                If _outgoingEmailAddress <> value Then
                    MyBase.Status = eStatus.Dirty
                    _outgoingEmailAddress = value
                End If
            End Set
        End Property

        Private _folders As IMailFolderList
        Public Property Folders() As IMailFolderList Implements IMailbox.Folders
            Get
                Return _folders
            End Get
            Set(ByVal Value As IMailFolderList)
                _folders = Value
            End Set
        End Property

        Private _actionRules As IMailActionRuleList
        Public Property ActionRules() As IMailActionRuleList Implements IMailbox.ActionRules
            Get
                Return _actionRules
            End Get
            Set(ByVal Value As IMailActionRuleList)
                _actionRules = Value
            End Set
        End Property

        Private _userCount As Integer
        Public ReadOnly Property UserCount() As Integer Implements IMailbox.UserCount
            Get
                Return _userCount
            End Get
        End Property

        Private _belravelProvider As Boolean
        Property BELRAVELProvider() As Boolean Implements IMailbox.BELRAVELProvider
            Get
                Return _belravelProvider
            End Get
            Set(ByVal value As Boolean)
                If _belravelProvider <> value Then
                    MyBase.Status = eStatus.Dirty
                    _belravelProvider = value
                End If
            End Set
        End Property

        Private _feedbackDelay As Integer
        Public Property FeedbackSendDelay() As Integer Implements IMailbox.FeedbackSendDelay
            Get
                Return _feedbackDelay
            End Get
            Set(ByVal value As Integer)
                If _feedbackDelay <> value Then
                    _feedbackDelay = value
                    MyBase.Status = eStatus.Dirty
                End If
            End Set
        End Property

        Private _feedbackText As String = ""
        Public Property FeedbackText() As String Implements IMailbox.FeedbackText
            Get
                Return _feedbackText
            End Get
            Set(ByVal value As String)
                If _feedbackText <> value Then
                    MyBase.Status = eStatus.Dirty
                    _feedbackText = value
                End If
            End Set
        End Property

        ' -- not used anywhere
        Public ReadOnly Property SendFeedbackRequest() As Boolean Implements IMailbox.SendFeedbackRequest
            Get
                ' True only for a positive delay; zero or a negative value means no request.
                Return _feedbackDelay > 0
            End Get
        End Property

        ' -- not used anywhere
        Public ReadOnly Property TrackUserRead() As Boolean Implements IMailbox.TrackUserRead
            Get
                ' Because Visual Basic compares Nothing equal to "", an unset tracker URL also
                ' yields False.
                Return TrackerURL <> ""
            End Get
        End Property

        Public Overrides Function Validate() As Boolean
            Return False
        End Function

        ' -- Overrideable
        Private _EmailTags As EmailTemplateList
        Public Overridable ReadOnly Property EmailTags() As IEmailTemplateList Implements IMailbox.EmailTags
            Get
                ' The first read creates the template list and calls Load on it. ReadFrom instead
                ' creates the list without Load and fills it from the stream. WriteTo writes a
                ' single zero Int32 in its place when the list was never created.
                If _EmailTags Is Nothing Then
                    _EmailTags = New EmailTemplateList
                    _EmailTags.Load()
                End If
                Return _EmailTags
            End Get
        End Property

        ' -- Overrides Downloads Emails in Sub-Classes
        Public Overridable Overloads Function LoadMessages(ByVal Type As eMailMessageSearchType) As Integer Implements IMailbox.LoadMessages
            ' Base version downloads nothing and reports zero messages; account types that can
            ' load messages override it.
            Return 0
        End Function

        Public ReadOnly Property IsIncomingLoaded() As Boolean Implements IMailbox.IsIncomingLoaded
            Get
                Return _incomingLoaded
            End Get
        End Property

        Public ReadOnly Property IsOutgoingLoaded() As Boolean Implements IMailbox.IsOutgoingLoaded
            Get
                Return _outgoingLoaded
            End Get
        End Property

        ''' <summary>
        ''' Flushes pending changes before dropping the cache, so edits are not lost. It saves dirty
        ''' threads first, then the mailbox through its parent list, then clears the thread list and
        ''' load flags. It tests the _threads field rather than the Threads property so that a reset
        ''' with no cache does not build an empty list just to walk it.
        ''' </summary>
        Public Sub ResetMessages() Implements IMailbox.ResetMessages
            ' -- Are there any messages that need to be flushed?
            If Not _threads Is Nothing Then
                ' Same object the Messages getters lock, so a flush cannot run in the middle of
                ' another thread's filter pass over the same list.
                SyncLock _threads
                    For Each thd As MessageThread In _threads.GetList()
                        If thd.IsDirty Then
                            thd.Save()
                        End If
                    Next
                End SyncLock
            End If
            ' IsDirty also covers the Folders and ActionRules lists, so a change in either one
            ' saves the whole mailbox through Parent, which must then not be Nothing.
            If IsDirty Then
                Parent.Save()
            End If
            ' Only the reference is dropped here; the thread objects were saved above, and the
            ' next Threads read starts an empty cache.
            _threads = Nothing
            _incomingLoaded = False
            _outgoingLoaded = False
            _trashLoaded = False
        End Sub

        ''' <summary>
        ''' Returns every message of each thread linked to the requested kind of record, with no
        ''' deleted or junk check. For example, a thread with a Ticket and three messages adds all
        ''' three for Ticket and none for Rma. A filter value other than these three yields an empty
        ''' array.
        ''' </summary>
        Public ReadOnly Property Messages(ByVal Type As eMailMessageFilterType) As IMessage() Implements IMailbox.Messages
            Get
                Dim msg As MessageThread
                Dim msgs As New ArrayList

                ' Reading Threads here may first create the list, so the lock always has an object
                ' even on a mailbox that has never loaded messages.
                SyncLock Threads
                    For Each msg In Threads.GetList
                        If Type = eMailMessageFilterType.Rma AndAlso Not msg.Rma Is Nothing Then
                            msgs.AddRange(msg.Messages.GetList())
                        ElseIf Type = eMailMessageFilterType.Supplier AndAlso Not msg.Supplier Is Nothing Then
                            msgs.AddRange(msg.Messages.GetList())
                        ElseIf Type = eMailMessageFilterType.Ticket AndAlso Not msg.Ticket Is Nothing Then
                            msgs.AddRange(msg.Messages.GetList())
                        End If
                    Next
                End SyncLock

                ' ToArray with the element type returns a real IMessage array; when nothing
                ' matches it is empty, never Nothing.
                Return CType(msgs.ToArray(GetType(IMessage)), IMessage())
            End Get
        End Property
        ''' <summary>
        ''' Examines every message of every thread and keeps those matching the chosen folder kind.
        ''' Trash takes only messages whose DeleteBy is set; every other case requires DeleteBy to
        ''' be Nothing, so a deleted message appears in Trash only. An unmatched value returns an
        ''' empty array.
        ''' </summary>
        Public ReadOnly Property Messages(ByVal Type As eMailMessageSearchType) As IMessage() Implements IMailbox.Messages
            Get
                Dim msg As Message
                Dim msgs As New ArrayList
                Dim thd As MessageThread

                SyncLock Threads
                    For Each thd In Threads.GetList
                        For Each msg In thd.Messages.GetList
                            If Type = eMailMessageSearchType.JunkMail Then
                                ' And is not short-circuiting, so DeleteBy is read even for
                                ' messages that are not marked junk.
                                If msg.IsMarkedJunk And msg.DeleteBy Is Nothing Then
                                    msgs.Add(msg)
                                End If
                            ElseIf Type = eMailMessageSearchType.Inbox Then
                                ' Junk is kept out of the inbox. Only messages with no folder
                                ' pass, so a filed incoming message is listed only through the
                                ' folder overload.
                                If Not msg.IsMarkedJunk Then
                                    ' -- Outgoing messages shouldn't be in the Incoming folder
                                    If msg.Type = eMailMessageType.Incoming AndAlso msg.DeleteBy Is Nothing AndAlso msg.Folder Is Nothing Then
                                        msgs.Add(msg)
                                    End If
                                End If
                            ElseIf Type = eMailMessageSearchType.Sent Then
                                ' Any message that is not incoming and not a draft counts as sent,
                                ' whatever its send date or try count, so queued messages also
                                ' appear here.
                                If msg.Type <> eMailMessageType.Incoming AndAlso Not msg.IsDraft AndAlso msg.DeleteBy Is Nothing Then
                                    msgs.Add(msg)
                                End If
                            ElseIf Type = eMailMessageSearchType.Outbox Then
                                ' A send date before the fixed cutoff means the message has not
                                ' gone out yet, and fewer than five tries keeps it queued. A
                                ' message with SendTryCount 4 is listed; at 5 it drops out and may
                                ' show under OutboxErrors instead.
                                If msg.Type <> eMailMessageType.Incoming AndAlso msg.SendTryCount < 5 AndAlso msg.SendDate < #1/1/2000# AndAlso Not msg.IsDraft AndAlso msg.DeleteBy Is Nothing Then
                                    msgs.Add(msg)
                                End If
                            ElseIf Type = eMailMessageSearchType.History Then
                                ' Strict comparisons on both sides mean a message whose SendDate
                                ' equals the cutoff exactly is in neither Outbox nor History.
                                If msg.Type <> eMailMessageType.Incoming AndAlso msg.SendDate > #1/1/2000# AndAlso Not msg.IsDraft AndAlso msg.DeleteBy Is Nothing Then
                                    msgs.Add(msg)
                                End If
                            ElseIf Type = eMailMessageSearchType.OutboxErrors Then
                                ' Does not check the message type, and needs at least two tries. A
                                ' message with an error after one try is left out; the same error
                                ' after a second try includes it.
                                If Not String.IsNullOrEmpty(msg.LastError) AndAlso msg.SendTryCount > 1 AndAlso Not msg.IsDraft AndAlso msg.DeleteBy Is Nothing Then
                                    msgs.Add(msg)
                                End If
                            ElseIf Type = eMailMessageSearchType.Drafts Then
                                ' Incoming messages are never drafts here, even if IsDraft is set
                                ' on them.
                                If msg.Type <> eMailMessageType.Incoming AndAlso msg.IsDraft AndAlso msg.DeleteBy Is Nothing Then
                                    msgs.Add(msg)
                                End If
                            ElseIf Type = eMailMessageSearchType.Trash Then
                                ' Any message with DeleteBy set lands here, incoming or outgoing,
                                ' junk or draft.
                                If Not msg.DeleteBy Is Nothing Then
                                    msgs.Add(msg)
                                End If
                            End If
                        Next
                    Next
                End SyncLock

                Return CType(msgs.ToArray(GetType(IMessage)), IMessage())
            End Get
        End Property
        ' -- The WHERE method
        Public ReadOnly Property Messages(ByVal SearchText As String) As IMessage() Implements IMailbox.Messages
            Get
                Dim msg As Message
                Dim msgs As New ArrayList
                Dim thd As MessageThread

                ' Lowercasing once here and each field inside the loop makes the match
                ' case-insensitive under the current culture. Nothing throws at this call. An
                ' empty string matches every message, because IndexOf of "" returns 0.
                SearchText = SearchText.ToLower

                SyncLock Threads
                    For Each thd In Threads.GetList
                        For Each msg In thd.Messages.GetList
                            ' Matches if the text occurs anywhere in subject, body, To, CC or
                            ' sender address. Deleted and junk messages are not excluded, so
                            ' search results can include trash.
                            If msg.Subject.ToLower.IndexOf(SearchText) >= 0 OrElse _
                            msg.Body.ToLower.IndexOf(SearchText) >= 0 OrElse _
                            msg.SendTo.ToLower.IndexOf(SearchText) >= 0 OrElse _
                            msg.SendCC.ToLower.IndexOf(SearchText) >= 0 OrElse _
                            msg.SenderEmail.ToLower.IndexOf(SearchText) >= 0 Then
                                msgs.Add(msg)
                            End If
                        Next
                    Next
                End SyncLock

                Return CType(msgs.ToArray(GetType(IMessage)), IMessage())
            End Get
        End Property
        ' -- Structured views like "Rma", "Partner", etc...
        Public ReadOnly Property Messages(ByVal Folder As IMailFolder) As IMessage() Implements IMailbox.Messages
            Get
                Dim msg As Message
                Dim msgs As New ArrayList
                Dim thd As MessageThread

                SyncLock Threads
                    For Each thd In Threads.GetList
                        For Each msg In thd.Messages.GetList
                            ' Folders are matched by ID, not by reference, so a separately loaded
                            ' folder object with the same ID still matches. Deleted messages are
                            ' excluded, and a Folder argument of Nothing throws.
                            If Not msg.Folder Is Nothing AndAlso msg.Folder.ID = Folder.ID AndAlso msg.DeleteBy Is Nothing Then
                                msgs.Add(msg)
                            End If
                        Next
                    Next
                End SyncLock

                Return CType(msgs.ToArray(GetType(IMessage)), IMessage())
            End Get
        End Property

        Private _deletePOP3messages As Boolean
        Public Property DeletePOP3messages() As Boolean Implements IMailbox.DeletePOP3messages
            Get
                Return _deletePOP3messages
            End Get
            Set(ByVal Value As Boolean)
                If _deletePOP3messages <> Value Then
                    _deletePOP3messages = Value
                    MyBase.Status = eStatus.Dirty
                End If
            End Set
        End Property

        Public Overridable Function RetrievePOP3Messages() As Integer Implements IMailbox.RetrievePOP3Messages
            Return 0
        End Function

        Public ReadOnly Property IsTrashLoaded() As Boolean Implements IMailbox.IsTrashLoaded
            Get
                Return _trashLoaded
            End Get
        End Property

        ' -- Overrides Downloads Emails in Sub-Classes
        Public Overridable Function ClearTrash() As Boolean Implements IMailbox.ClearTrash
            Return False
        End Function

        ' -- Overrides Downloads Emails in Sub-Classes
        Public Overridable Function ClearJunk() As Boolean Implements IMailbox.ClearJunk
            Return False
        End Function

        ' -- Overrides Downloads Emails in Sub-Classes
        ' -- This attempts to get all new messages (if supported by the Provider)
        Public Overridable Function GetNewMessages(ByVal Pop3Refresh As Boolean) As Integer Implements IMailbox.GetNewMessages
            Return 0
        End Function

        Private _capacity As Integer
        Public ReadOnly Property CapacityBytes() As Integer Implements IMailbox.CapacityBytes
            Get
                Return _capacity
            End Get
        End Property

        Private _used As Decimal
        Public ReadOnly Property UsedBytes() As Decimal Implements IMailbox.UsedBytes
            Get
                Return _used
            End Get
        End Property

        ''' <summary>
        ''' Percentage of capacity used, rounded to one decimal with round-half-to-even. For
        ''' example, 1,234,567 used of 10,000,000 gives 12.34567, returned as 12.3. Zero capacity
        ''' returns 0 before any division. An overflow while computing also yields 0 instead of
        ''' propagating.
        ''' </summary>
        Public ReadOnly Property UsedPercent() As Single Implements IMailbox.UsedPercent
            Get
                Try
                    If CapacityBytes = 0 Then Return 0
                    Return CSng(Math.Round((UsedBytes * 100) / CapacityBytes, 1))
                Catch ex As OverflowException
                    Return 0
                End Try
            End Get
        End Property

        ''' <summary>
        ''' Base version returns Nothing rather than an empty array, so callers must test for
        ''' Nothing.
        ''' </summary>
        Public Overridable ReadOnly Property RecentlyUsedEmailAddresses() As String() Implements IMailbox.RecentlyUsedEmailAddresses
            Get
                Return Nothing
            End Get
        End Property

        ''' <summary>
        ''' Lets outside callers raise MessagesLoaded, always with zero as the new-message count.
        ''' </summary>
        Public Sub ForceMessageLoadedEvent(ByVal Type As eMailMessageSearchType, ByVal Folder As IMailFolder, ByVal MessageRefresh As Boolean) Implements IMailbox.ForceMessageLoadedEvent
            RaiseEvent MessagesLoaded(Type, Folder, MessageRefresh, 0)
        End Sub

        Private _emailsAllowed As Integer
        ''' <summary>
        ''' Neither this setter nor EmailsSentCount marks Dirty, although both values are
        ''' serialized.
        ''' </summary>
        Public Property EmailsAllowedCount() As Integer Implements IMailbox.EmailsAllowedCount
            Get
                Return _emailsAllowed
            End Get
            Set(ByVal Value As Integer)
                _emailsAllowed = Value
            End Set
        End Property

        Private _emailsSent As Integer
        Public Property EmailsSentCount() As Integer Implements IMailbox.EmailsSentCount
            Get
                Return _emailsSent
            End Get
            Set(ByVal Value As Integer)
                _emailsSent = Value
            End Set
        End Property

        Private _isMassMailAllowed As Boolean
        Public ReadOnly Property IsMassMailAllowed() As Boolean Implements IMailbox.IsMassMailAllowed
            Get
                Return _isMassMailAllowed
            End Get
        End Property

        ''' <summary>
        ''' Empty in the base class; an override is needed for the sent count to change.
        ''' </summary>
        Public Overridable Sub RefreshEmailSentCount() Implements IMailbox.RefreshEmailSentCount

        End Sub

        Private _forbiddenFileExtentions() As String
        ''' <summary>
        ''' Set only by ReadFrom, and only when the stream's detail level is not BareMinimum;
        ''' otherwise it keeps its previous value, which is Nothing on a new object.
        ''' </summary>
        Public ReadOnly Property ForbiddenFileExtensions() As String() Implements IMailbox.ForbiddenFileExtensions
            Get
                Return _forbiddenFileExtentions
            End Get
        End Property

        Private _maxAttachmentSize As Integer
        Public ReadOnly Property MaximumAttachmentSize() As Integer Implements IMailbox.MaximumAttachmentSize
            Get
                Return _maxAttachmentSize
            End Get
        End Property

        Private _issecure As Boolean
        Public Property IsSecureConnection() As Boolean Implements IMailbox.IsSecureConnection
            Get
                Return _issecure
            End Get
            Set(ByVal Value As Boolean)
                _issecure = Value
                MyBase.Status = eStatus.Dirty
            End Set
        End Property

        Public Overridable Function TestPOP3Connection(ByVal sendTestMessage As Boolean) As String Implements IMailbox.TestPOP3Connection
            Return Nothing
        End Function

        Private _UnsubscribeText As String = ""
        Property UnsubscribeText() As String Implements IMailbox.UnsubscribeText
            Get
                Return _UnsubscribeText
            End Get
            Set(ByVal value As String)
                If _UnsubscribeText <> value Then
                    _UnsubscribeText = value
                    MyBase.Status = eStatus.Dirty
                End If
            End Set
        End Property

        ''' <summary>
        ''' Reads as included whenever any unsubscribe text is present. Setting True replaces any
        ''' custom text with the standard notice, leaving its ~!...!~ placeholders and
        ''' UnsubscribeURL marker unfilled here. Setting False clears the text. Either way the
        ''' setter marks Dirty, even if nothing changed.
        ''' </summary>
        Public Property IsUnsubscribeTextIncluded() As Boolean Implements IMailbox.IsUnsubscribeTextIncluded
            Get
                Return _UnsubscribeText <> ""
            End Get
            Set(ByVal Value As Boolean)
                If Value Then
                    _UnsubscribeText = "This email may contain business related services. You have received this email because you have provided your email address to ~!companyName!~, most likely in the course of business activities, online registration provided by ~!companyName!~, and/or for purposes of receiving additional information about ~!companyName!~ and/or your email was publicly available online and/or a submission was made from ~!companyWebsite!~ to send you this email. To remove your email from any further communication with our company please <a href='UnsubscribeURL'>click here</a>. Our business address is ~!companyAddressHTML!~."
                Else
                    _UnsubscribeText = ""
                End If
                MyBase.Status = eStatus.Dirty
            End Set
        End Property

        Private _displayName As String = ""
        Property DisplayName() As String Implements IMailbox.DisplayName
            Get
                Return _displayName
            End Get
            Set(ByVal value As String)
                If _displayName <> value Then
                    MyBase.Status = eStatus.Dirty
                    _displayName = value
                End If
            End Set
        End Property

        Private _OutgoingPort As String = ""
        Public Property OutgoingPort() As String Implements IMailbox.OutgoingPort
            Get
                Return _OutgoingPort
            End Get
            Set(ByVal value As String)
                If _OutgoingPort <> value Then
                    MyBase.Status = eStatus.Dirty
                    _OutgoingPort = value
                End If
            End Set
        End Property

        Private _isDownloading As Boolean
        Public ReadOnly Property IsMessagesDownloading() As Boolean Implements IMailbox.IsMessagesDownloading
            Get
                ' Reads the flag under the instance lock so it is consistent with any writer that
                ' holds the same lock.
                SyncLock lock
                    Return _isDownloading
                End SyncLock
            End Get
        End Property

        Private _AuthFail As Byte
        Public Property AuthFail() As Byte Implements IMailbox.AuthFail
            Get
                Return _AuthFail
            End Get
            Set(ByVal value As Byte)
                If _AuthFail <> value Then
                    MyBase.Status = eStatus.Dirty
                    _AuthFail = value
                End If
            End Set
        End Property

        ''' <summary>
        ''' A count of 0 through 3 is active; 4 or more is inactive. Setting False stores 4, the
        ''' lowest inactive value. Setting True resets the count to 0, so marking a mailbox with
        ''' AuthFail 2 as active also clears its two recorded failures.
        ''' </summary>
        Public Property isActive() As Boolean Implements IMailbox.isActive
            Get
                If _AuthFail < 4 Then Return True
                Return False
            End Get
            Set(ByVal value As Boolean)
                If value Then
                    _AuthFail = 0
                Else
                    _AuthFail = 4
                End If
                MyBase.Status = eStatus.Dirty
            End Set
        End Property

        ''' <summary>
        ''' Writes the account in a fixed binary order that ReadFrom reads back step for step;
        ''' adding, removing or reordering a field here needs the same change there. Folders and
        ''' ActionRules must hold lists, because their WriteTo is called without a null check.
        ''' Sections that depend on the detail level are skipped for BareMinimum.
        ''' </summary>
        Public Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As BELRAVEL.eDetailLevel) Implements IMailbox.WriteTo

            ' The detail level goes first as a single byte, so the reader knows which optional
            ' sections follow before it reaches them.
            bw.Write(CByte(CInt(DetailLevel)))

            bw.Write(_id)
            bw.Write(_oldID)
            ' BinaryWriter.Write(String) throws on Nothing, so each unset string is written as ""
            ' and comes back from ReadFrom as "", never Nothing.
            If String.IsNullOrEmpty(_Name) Then bw.Write("") Else bw.Write(_Name)
            If String.IsNullOrEmpty(_IncomingServer) Then bw.Write("") Else bw.Write(_IncomingServer)
            If String.IsNullOrEmpty(_OutgoingServer) Then bw.Write("") Else bw.Write(_OutgoingServer)
            If String.IsNullOrEmpty(_Username) Then bw.Write("") Else bw.Write(_Username)
            If String.IsNullOrEmpty(_Password) Then bw.Write("") Else bw.Write(_Password)
            If String.IsNullOrEmpty(_Port) Then bw.Write("") Else bw.Write(_Port)
            If String.IsNullOrEmpty(_OutgoingPort) Then bw.Write("") Else bw.Write(_OutgoingPort)

            If String.IsNullOrEmpty(_subject) Then bw.Write("") Else bw.Write(_subject)
            If String.IsNullOrEmpty(_replyLink) Then bw.Write("") Else bw.Write(_replyLink)
            If String.IsNullOrEmpty(_trackerURL) Then bw.Write("") Else bw.Write(_trackerURL)
            If String.IsNullOrEmpty(_email) Then bw.Write("") Else bw.Write(_email)

            bw.Write(_availableToClient)
            bw.Write(_primaryOutgoing)

            bw.Write(_ticketSupport)
            bw.Write(_ticketSupportServiceBoardID)
            bw.Write(_ticketServiceBoardIDIn)

            If String.IsNullOrEmpty(_outgoingEmailAddress) Then bw.Write("") Else bw.Write(_outgoingEmailAddress)
            If String.IsNullOrEmpty(_emailFooter) Then bw.Write("") Else bw.Write(_emailFooter)

            _folders.WriteTo(bw, DetailLevel)
            _actionRules.WriteTo(bw, DetailLevel)

            bw.Write(_userCount)
            bw.Write(_belravelProvider)

            If String.IsNullOrEmpty(_feedbackText) Then bw.Write("") Else bw.Write(_feedbackText)
            bw.Write(_feedbackDelay)

            ' Templates are written only above BareMinimum; ReadFrom tests the same byte from the
            ' stream, so both sides agree on whether this block exists.
            If DetailLevel <> eDetailLevel.BareMinimum Then

                ' -- Templates
                If _EmailTags Is Nothing Then
                    bw.Write(CInt(0))
                Else
                    _EmailTags.WriteTo(bw, DetailLevel)
                End If

            End If

            bw.Write(_deletePOP3messages)
            bw.Write(_isMassMailAllowed)
            bw.Write(_emailsAllowed)
            bw.Write(_emailsSent)
            bw.Write(_issecure)
            If String.IsNullOrEmpty(_UnsubscribeText) Then bw.Write("") Else bw.Write(_UnsubscribeText)
            If String.IsNullOrEmpty(_displayName) Then bw.Write("") Else bw.Write(_displayName)

            bw.Write(_capacity)
            bw.Write(_used)

            ' Written as an Int32 count followed by the strings. An unset array is written as
            ' count 0, which ReadFrom turns into a zero-length array, so Nothing does not survive
            ' the round trip.
            If DetailLevel <> eDetailLevel.BareMinimum Then

                ' -- Forbidden File Extension
                If _forbiddenFileExtentions Is Nothing Then
                    bw.Write(CInt(0))
                Else
                    bw.Write(_forbiddenFileExtentions.Length)
                    For Each Str As String In _forbiddenFileExtentions
                        bw.Write(Str)
                    Next
                End If

            End If

            bw.Write(_maxAttachmentSize)
            bw.Write(_AuthFail)

            ' ToBinary keeps the DateTime Kind together with the ticks, and Date.FromBinary in
            ' ReadFrom restores both.
            bw.Write(_SyncDate.ToBinary)

            If String.IsNullOrEmpty(_SMTPUsername) Then bw.Write("") Else bw.Write(_SMTPUsername)
            If String.IsNullOrEmpty(_SMTPPassword) Then bw.Write("") Else bw.Write(_SMTPPassword)

            bw.Write(_sendDelay)
            bw.Write(_sendBatchDelay)
            bw.Write(_sendBatchNumber)
            bw.Write(_cleanMailboxDays)

            bw.Write(_spamLevel)
            bw.Write(_projectStatusOutgoing)

            ' Status is written last and restored last, so a dirty mailbox is still dirty after it
            ' is copied through a stream.
            bw.Write(CInt(Status))

        End Sub

        ''' <summary>
        ''' Reads the fields in exactly the order WriteTo writes them and assigns the backing fields
        ''' directly, so no setter marks Dirty during the load. Folders and ActionRules must already
        ''' hold list instances, because they are filled in place rather than created. Parent is
        ''' taken from the argument, not from the stream.
        ''' </summary>
        Public Sub ReadFrom(ByVal br As System.IO.BinaryReader, ByVal parent As IMailboxList) Implements IMailbox.ReadFrom

            ' The optional sections below follow this byte from the stream, not any setting on
            ' this object, which keeps reader and writer aligned.
            Dim DetailLevel As eDetailLevel = CType(br.ReadByte, eDetailLevel)

            _parent = parent

            _id = br.ReadInt32
            _oldID = br.ReadInt32
            _Name = br.ReadString
            _IncomingServer = br.ReadString
            _OutgoingServer = br.ReadString
            _Username = br.ReadString
            _Password = br.ReadString
            _Port = br.ReadString
            _OutgoingPort = br.ReadString

            _subject = br.ReadString
            _replyLink = br.ReadString
            _trackerURL = br.ReadString
            _email = br.ReadString

            _availableToClient = br.ReadBoolean
            _primaryOutgoing = br.ReadBoolean


            _ticketSupport = br.ReadBoolean
            _ticketSupportServiceBoardID = br.ReadInt32
            _ticketServiceBoardIDIn = br.ReadInt32

            _outgoingEmailAddress = br.ReadString
            _emailFooter = br.ReadString

            _folders.ReadFrom(br, Me)
            _actionRules.ReadFrom(br, Me)

            _userCount = br.ReadInt32
            _belravelProvider = br.ReadBoolean

            _feedbackText = br.ReadString
            _feedbackDelay = br.ReadInt32

            If DetailLevel <> eDetailLevel.BareMinimum Then

                ' -- Templates
                If _EmailTags Is Nothing Then _EmailTags = New EmailTemplateList
                _EmailTags.ReadFrom(br)

            End If

            _deletePOP3messages = br.ReadBoolean
            _isMassMailAllowed = br.ReadBoolean

            _emailsAllowed = br.ReadInt32
            _emailsSent = br.ReadInt32
            _issecure = br.ReadBoolean
            _UnsubscribeText = br.ReadString
            _displayName = br.ReadString

            _capacity = br.ReadInt32
            _used = br.ReadDecimal

            If DetailLevel <> eDetailLevel.BareMinimum Then

                Dim cnt As Integer = br.ReadInt32
                ' For a count of 0 this gives an array with upper bound -1, which is an empty
                ' array rather than Nothing.
                ReDim _forbiddenFileExtentions(cnt - 1)
                For i As Integer = 0 To cnt - 1
                    _forbiddenFileExtentions(i) = br.ReadString
                Next

            End If

            _maxAttachmentSize = br.ReadInt32

            _AuthFail = br.ReadByte

            _SyncDate = Date.FromBinary(br.ReadInt64)

            _SMTPUsername = br.ReadString
            _SMTPPassword = br.ReadString

            _sendDelay = br.ReadInt32
            _sendBatchDelay = br.ReadInt32
            _sendBatchNumber = br.ReadInt32
            _cleanMailboxDays = br.ReadInt32

            _spamLevel = br.ReadDecimal
            _projectStatusOutgoing = br.ReadBoolean

            ' Replaces any status the reads above might imply with the status the writer had, so a
            ' Clean mailbox stays Clean after loading.
            MyBase.Status = CType(br.ReadInt32, eStatus)

        End Sub

        ''' <summary>
        ''' Protected so that derived account types can raise events declared in this class, for
        ''' example around a download.
        ''' </summary>
        Protected Sub FireMessagesLoaded(ByVal Type As eMailMessageSearchType, ByVal Folder As IMailFolder, ByVal MessageRefresh As Boolean, ByVal TotalNewMessages As Integer)
            RaiseEvent MessagesLoaded(Type, Folder, MessageRefresh, TotalNewMessages)
        End Sub

        Protected Sub FireMessageDownloadStarted()
            RaiseEvent MessageDownloadStarted()
        End Sub

        Protected Sub FireMessageDownloadFinished()
            RaiseEvent MessageDownloadFinished()
        End Sub

        Private _oldID As Integer
        Public Property OldID() As Integer Implements IMailbox.OldID
            Get
                Return _oldID
            End Get
            Set(ByVal Value As Integer)
                _oldID = Value
            End Set
        End Property

        Private _SyncDate As DateTime
        ''' <summary>
        ''' This setter and the SpamLevel, SMTP and ProjectStatusOutgoing setters mark Dirty on
        ''' every assignment, even when the value is the same.
        ''' </summary>
        Public Property SyncDate() As DateTime Implements IMailbox.SyncDate
            Get
                Return _SyncDate
            End Get
            Set(ByVal Value As DateTime)
                _SyncDate = Value
                MyBase.Status = eStatus.Dirty
            End Set
        End Property

        Private _spamLevel As Decimal
        Public Property SpamLevel() As Decimal Implements IMailbox.SpamLevel
            Get
                Return _spamLevel
            End Get
            Set(ByVal value As Decimal)
                _spamLevel = value
                MyBase.Status = eStatus.Dirty
            End Set
        End Property

        ''' <summary>
        ''' Base version changes nothing and reports False.
        ''' </summary>
        Public Overridable Function UpdateMessageState(ByVal messages As ArrayList) As Boolean Implements IMailbox.UpdateMessageState
            Return False
        End Function

        Private _ticketSupport As Boolean
        Public Property TicketSupport() As Boolean Implements IMailbox.TicketSupport
            Get
                Return _ticketSupport
            End Get
            Set(ByVal Value As Boolean)
                If Value <> _ticketSupport Then
                    MyBase.Status = eStatus.Dirty
                    _ticketSupport = Value
                End If
            End Set
        End Property

        Private _ticketSupportServiceBoardID As Integer
        ''' <summary>
        ''' Backed by _ticketSupportServiceBoardID, which is the name WriteTo and ReadFrom use for
        ''' this value.
        ''' </summary>
        Public Property TicketDefaultServiceBoardID() As Integer Implements IMailbox.TicketDefaultServiceBoardID
            Get
                Return _ticketSupportServiceBoardID
            End Get
            Set(ByVal Value As Integer)
                If Value <> _ticketSupportServiceBoardID Then
                    MyBase.Status = eStatus.Dirty
                    _ticketSupportServiceBoardID = Value
                End If
            End Set
        End Property

        Private _ticketServiceBoardIDIn As Integer
        Public Property TicketServiceBoardIDIn() As Integer Implements IMailbox.TicketServiceBoardIDIn
            Get
                Return _ticketServiceBoardIDIn
            End Get
            Set(ByVal Value As Integer)
                If Value <> _ticketServiceBoardIDIn Then
                    MyBase.Status = eStatus.Dirty
                    _ticketServiceBoardIDIn = Value
                End If
            End Set
        End Property

        ' -- Removes every instance of the email from the cloud, and mailbox sync
        Public Overridable Function ClearSent() As Boolean Implements IMailbox.ClearSent
            ' Base version returns False and removes nothing.
            Return False
        End Function

        Private _testDone As Boolean
        ''' <summary>
        ''' This test result and the two test texts below are neither serialized nor dirty-tracked,
        ''' so they hold only for the lifetime of this instance.
        ''' </summary>
        Public Property TestDone() As Boolean Implements IMailbox.TestDone
            Get
                Return _testDone
            End Get
            Set(ByVal value As Boolean)
                _testDone = value
            End Set
        End Property

        Private _TestError As String
        Public Property TestError() As String Implements IMailbox.TestError
            Get
                Return _TestError
            End Get
            Set(ByVal value As String)
                _TestError = value
            End Set
        End Property

        Private _TestWarning As String
        Public Property TestWarning() As String Implements IMailbox.TestWarning
            Get
                Return _TestWarning
            End Get
            Set(ByVal value As String)
                _TestWarning = value
            End Set
        End Property


        ' -- Overrides Downloads Emails in Sub-Classes
        Public Overridable Overloads Function LoadMessages(ByVal Type As eMailMessageSearchType, ByVal folderID As Integer) As Integer Implements IMailbox.LoadMessages
            ' The folder overload also returns zero in the base class; derived types supply the
            ' real load.
            Return 0
        End Function

        Private _SMTPPassword As String = ""
        ''' <summary>
        ''' Stored and streamed as plain text next to SMTPUsername, which WriteTo writes right after
        ''' the sync date.
        ''' </summary>
        Public Property SMTPPassword() As String Implements IMailbox.SMTPPassword
            Get
                Return _SMTPPassword
            End Get
            Set(ByVal Value As String)
                _SMTPPassword = Value
                MyBase.Status = eStatus.Dirty
            End Set
        End Property

        Private _SMTPUsername As String = ""
        Public Property SMTPUsername() As String Implements IMailbox.SMTPUsername
            Get
                Return _SMTPUsername
            End Get
            Set(ByVal Value As String)
                _SMTPUsername = Value
                MyBase.Status = eStatus.Dirty
            End Set
        End Property

        Private _projectStatusOutgoing As Boolean
        ''' <summary>
        ''' The last setting in the stream; only Status follows it in WriteTo and ReadFrom.
        ''' </summary>
        Public Property ProjectStatusOutgoing() As Boolean Implements IMailbox.ProjectStatusOutgoing
            Get
                Return _projectStatusOutgoing
            End Get
            Set(ByVal value As Boolean)
                _projectStatusOutgoing = value
                MyBase.Status = eStatus.Dirty
            End Set
        End Property

    End Class

End Namespace
