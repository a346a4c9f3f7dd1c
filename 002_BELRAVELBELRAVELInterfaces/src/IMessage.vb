Imports BELRAVEL.CartEnums
Imports BELRAVEL.LegacyEnums

Public Interface IMessage
    Inherits IComparable, ISingleBaseValidator
    Property Parent() As IMessageList
    ReadOnly Property SourceMessageID As Integer
    ''' <summary>
    ''' LastReadDate, DeleteDate and the other Date members are value types. An unset date can
    ''' only be a sentinel such as Date.MinValue, never Nothing.
    ''' </summary>
    Property LastReadDate() As Date
    Property DeleteBy() As ISimpleUser
    Property DeleteDate() As Date
    ReadOnly Property FeedbackRequestSentDate() As Date
    Property SenderEmail() As String
    Property CreateDate As Date


ReadOnly Property Feedbacks() As IFeedback()

Property ID() As Integer
    Property oldID() As Integer
    Property Folder() As IMailFolder
    Property Subject() As String
    Property Body() As String
    Property IsMarkedJunk() As Boolean
    Property HighlightColor() As eMailMessageColor
    Property POP3MessageID() As String
    ReadOnly Property Type() As eMailMessageType
    ReadOnly Property TypeText() As String
    Property IsDraft() As Boolean
    Property SendTo() As String
    Property SendCC() As String
    Property SendBCC() As String
    Property FeedbackNeeded As Boolean

    ''' <summary>
    ''' User who sent message.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ReadOnly Property SendBy() As ISimpleUser

    ''' <summary>
    ''' Send or receive date.
    '''  </summary>
    '''  <value></value>
    '''  <returns></returns>
    '''  <remarks></remarks>
    ReadOnly Property SendDate() As Date

    ''' <summary>
    ''' If SendError exists, this can be used to indicate:
    '''     Semi-Permanent Errors
    '''         1. Server down (email can be attempted sent later)
    '''         2. Can't connect to internet
    '''         3. Email being blocked
    '''         4. Server temporary decides to block emails (3 msgs at a time)
    '''     Permannent Error (don't attempt retry)
    '''         1. Bad email username
    '''         2. Not enough space to save file
    ''' </summary>
    ReadOnly Property SendTryCount As Integer
    ''' <summary>
    ''' SendDelayUntil is writable while SendTryCount is read-only, so callers can postpone a
    ''' send but cannot reset its count through this interface.
    ''' </summary>
    Property SendDelayUntil As Date
    Property IsMassMail() As Boolean

    ReadOnly Property Thread() As IMessageThread
    ReadOnly Property Mailbox() As IMailbox

    ReadOnly Property LastError() As String

    ' Message Handling
    ' Use the math based data to determine the Junk Email value.
    ' If this exceeds a certain value, it is set as Junk
    ' The value is then not displayed.  However, it isn't deleted.
    ' The following information is used to test for Junk Mail.
    ' The isJunkEmail flag is set if a certain score is reached.
    Property SpamScore() As Decimal

    Function ParseTags() As Boolean
Function NewAttachment(ByVal Filename As String) As IMessageAttachment
Function NewAttachment(ByVal Name As String, ByVal Data As IO.Stream) As IMessageAttachment
ReadOnly Property ParseResult() As IEmailTagParser
Function CreateTagParser() As IEmailTagParser
    ReadOnly Property Attachments() As ArrayList

    ReadOnly Property PlainBody() As String
    ReadOnly Property ForwardedMessage() As IMessage
    ReadOnly Property RepliedMessage() As IMessage
    ReadOnly Property IsValidSendTo() As Boolean
    ReadOnly Property IsValidSendCC() As Boolean
    ReadOnly Property IsValidSendBcc() As Boolean

    ReadOnly Property HeaderText() As String

    ' For update testing
    Property Timestamp() As Byte()
Function GetBinaryMIME() As Byte()
''' <summary>
''' WriteTo and ReadFrom must stay in step field by field. A member added to one without the
''' other shifts every later read.
''' </summary>
Overloads Sub WriteTo(ByVal bw As IO.BinaryWriter, ByVal DetailLevel As eDetailLevel)
Overloads Sub ReadFrom(ByVal br As IO.BinaryReader, ByVal parent As IMessageList)
ReadOnly Property PreviewURL() As String
End Interface

Public Interface IMessageAttachment
Inherits ISingleBase

''' <summary>
''' The attachment ID is a String, unlike the Integer IDs of messages and threads.
''' </summary>
Property ID() As String
Property Name() As String
Property Content() As Byte()
Property DownloadPath() As String
Property Parent() As IMessage


Overloads Sub WriteTo(ByVal bw As IO.BinaryWriter, ByVal DetailLevel As eDetailLevel)
Overloads Sub ReadFrom(ByVal br As IO.BinaryReader, ByVal parent As IMessage)
End Interface

Public Interface IMessageList

    Function Count() As Long
    ''' <summary>
    ''' The key is Long while IMessage.ID is Integer. An Integer widens implicitly, so a message
    ''' ID can be passed as is.
    ''' </summary>
    Default ReadOnly Property Item(ByVal id As Long) As IMessage
    ' Remove Item from list
    Function Delete(ByVal Mes As IMessage, ByVal deleteBy As IUser) As Boolean
    ' Loads list based on minimum dates
    Function GetList() As ArrayList
    ' Indicates items can be saved
    ReadOnly Property IsDirty() As Boolean
    Property Parent() As IMessageThread

    ' Singleton for Tags
    ReadOnly Property EmailTags() As IEmailTemplateList

    Function NewMessage(ByVal Type As eMailMessageType) As IMessage
    Function NewMessage(ByVal Type As eMailMessageType, ByVal OriginalMessage As IMessage) As IMessage
Function NewMessage(ByVal Type As eMailMessageType, ByVal Template As IEmailTemplate) As IMessage
Overloads Sub WriteTo(ByVal bw As IO.BinaryWriter, ByVal DetailLevel As eDetailLevel)
Overloads Sub ReadFrom(ByVal br As IO.BinaryReader, ByVal parent As IMessageThread)
End Interface
