''' <summary>
''' Declares one mailbox: incoming and outgoing server settings, sending counters and limits,
''' message loading and clearing, and binary WriteTo/ReadFrom. Messages are loaded through
''' LoadMessages or GetNewMessages, then read through the Messages overloads, with IsIncomingLoaded,
''' IsOutgoingLoaded and IsTrashLoaded exposed beside them. MessagesLoaded carries the search type,
''' folder, a refresh flag and the count of new messages, and ForceMessageLoadedEvent takes the same
''' first three values.
''' </summary>
Public Interface IMailbox
    Inherits ISingleBaseValidator
    Inherits IComparable

    Property ID() As Integer
    ''' <summary>
    ''' OldID sits beside ID here and on the folder, rule and condition types, and IMailFolderList
    ''' looks folders up by it.
    ''' </summary>
    Property OldID() As Integer
    Property Name() As String
    Property OutgoingServer() As String
    Property IncomingServer() As String
    Property Username() As String
    Property Password() As String
    Property SMTPUsername() As String
    Property SMTPPassword() As String
    ''' <summary>
    ''' Both ports are Strings, so a numeric port must be converted by whoever opens the connection.
    ''' </summary>
    Property Port() As String
    Property OutgoingPort() As String
    Property Subject() As String
    Property ReplyLink() As String
    Property Parent() As IMailboxList
    Property TrackerURL() As String
    Property AvailableToClient() As Boolean
    Property EmailAddress() As String
    Property PrimaryOutgoing() As Boolean
    Property TicketSupport() As Boolean
    Property TicketDefaultServiceBoardID() As Integer
    Property TicketServiceBoardIDIn() As Integer
    Property EmailsAllowedCount() As Integer
    ''' <summary>
    ''' EmailsSentCount is settable, RefreshEmailSentCount updates it, and IsMassMailAllowed is
    ''' read-only beside it.
    ''' </summary>
    Property EmailsSentCount() As Integer
    ReadOnly Property IsMassMailAllowed() As Boolean
    Property Threads() As IMessageThreadList
    ReadOnly Property MassMailJobs() As IMassMailJobList
    Function Clone() As IMailbox
    Property OutgoingEmailAddress() As String
    Property EmailFooter() As String
    Property Folders() As IMailFolderList
    Property ActionRules() As IMailActionRuleList
    ReadOnly Property UserCount() As Integer
    Property BELRAVELProvider() As Boolean
    Property FeedbackText() As String
    Property FeedbackSendDelay() As Integer
    Property DeletePOP3messages() As Boolean
    Property IsSecureConnection() As Boolean
    Property UnsubscribeText() As String
    Property DisplayName() As String
    Property IsUnsubscribeTextIncluded() As Boolean
    ReadOnly Property SendFeedbackRequest() As Boolean
    ReadOnly Property TrackUserRead() As Boolean
    ReadOnly Property EmailTags() As IEmailTemplateList

    ''' <summary>
    ''' Both overloads return an Integer; the second also takes a folder id.
    ''' </summary>
    Function LoadMessages(ByVal Type As eMailMessageSearchType) As Integer
    Function LoadMessages(ByVal Type As eMailMessageSearchType, ByVal folderID As Integer) As Integer
    ''' <summary>
    ''' VB picks the overload from the argument's type: an eMailMessageSearchType value, an
    ''' eMailMessageFilterType value, an IMailFolder or a String search text each reach a different
    ''' form, so the two enums must not be mixed up.
    ''' </summary>
    ReadOnly Property Messages(ByVal Type As eMailMessageSearchType) As IMessage()
    ReadOnly Property Messages(ByVal Type As eMailMessageFilterType) As IMessage()
    ReadOnly Property Messages(ByVal Folder As IMailFolder) As IMessage()
    ReadOnly Property Messages(ByVal SearchText As String) As IMessage()
    ReadOnly Property IsIncomingLoaded() As Boolean
    ReadOnly Property IsOutgoingLoaded() As Boolean
    ReadOnly Property IsTrashLoaded() As Boolean
    Sub ResetMessages()
    Function RetrievePOP3Messages() As Integer
    Function TestPOP3Connection(ByVal sendTestMessage As Boolean) As String
    Function ClearTrash() As Boolean
    Function ClearJunk() As Boolean
    Function ClearSent() As Boolean
    ''' <summary>
    ''' The Pop3Refresh flag sits beside RetrievePOP3Messages, which takes no argument; both return
    ''' an Integer.
    ''' </summary>
    Function GetNewMessages(ByVal Pop3Refresh As Boolean) As Integer
    Sub RefreshEmailSentCount()
    ReadOnly Property RecentlyUsedEmailAddresses() As String()
    ReadOnly Property CapacityBytes() As Integer
    ''' <summary>
    ''' The three size values differ in type (Integer, Decimal, Single), so any arithmetic between
    ''' them needs explicit conversion under Option Strict.
    ''' </summary>
    ReadOnly Property UsedBytes() As Decimal
    ReadOnly Property UsedPercent() As Single
    ReadOnly Property ForbiddenFileExtensions() As String()
    ReadOnly Property MaximumAttachmentSize() As Integer
    Property AuthFail() As Byte
    Property isActive() As Boolean
    Property SyncDate() As DateTime
    ''' <summary>
    ''' Takes the same first three values as MessagesLoaded but no TotalNewMessages count.
    ''' </summary>
    Sub ForceMessageLoadedEvent(ByVal Type As eMailMessageSearchType, ByVal Folder As IMailFolder, ByVal MessageRefresh As Boolean)

    Event MessagesLoaded(ByVal Type As eMailMessageSearchType, ByVal Folder As IMailFolder, ByVal MessageRefresh As Boolean, ByVal TotalNewMessages As Integer)
    ''' <summary>
    ''' These two events carry no arguments; IsMessagesDownloading is read beside them.
    ''' </summary>
    Event MessageDownloadStarted()
    Event MessageDownloadFinished()

    ReadOnly Property IsMessagesDownloading() As Boolean
    Function UpdateMessageState(ByVal messages As ArrayList) As Boolean
    Sub WriteTo(ByVal bw As IO.BinaryWriter, ByVal DetailLevel As eDetailLevel)
    ''' <summary>
    ''' Unlike IMailboxList.ReadFrom, this takes the owning list as a parameter.
    ''' </summary>
    Sub ReadFrom(ByVal br As IO.BinaryReader, ByVal parent As IMailboxList)
    ''' <summary>
    ''' TestDone, TestError and TestWarning are settable, and TestPOP3Connection returns a String of
    ''' its own.
    ''' </summary>
    Property TestDone() As Boolean
    Property TestError() As String
    Property TestWarning() As String
    Property SendBatchDelay() As Integer
    Property SendBatchNumber() As Integer
    Property CleanMailboxDays() As Integer
    Property LastCleanDt() As DateTime
    Property SendDelay() As Integer
    Property SpamLevel() As Decimal
    Property ProjectStatusOutgoing() As Boolean
End Interface
