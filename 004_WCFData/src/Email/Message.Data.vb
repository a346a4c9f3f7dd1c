' Holds one email message's fields and attachment and feedback lists, and moves the message
' through a binary stream. Most setters also set Status to Modified; ID, Parent, FeedbackNeeded,
' oldID, Timestamp and SpamScore do not. IsDirty also reports dirty when any attachment or
' feedback is dirty. NewAttachment checks the mailbox's extension and size limits, which it
' reaches through the chain of Parent links. WriteTo and ReadFrom share one field order, and the
' leading detail-level byte decides which optional sections follow, so any change to one must be
' mirrored in the other.
#Region "Imports"

Imports System.Net.Mail
Imports System.Net.Mime.MediaTypeNames
Imports System.Net.Mime.ContentDisposition
Imports System.Net.Mime.ContentType
Imports System.IO
Imports SautinSoft.RtfToHtml
Imports SautinSoft.HtmlToRtf
Imports BELRAVEL
Imports WCFData.Util
Imports System.Xml.Serialization

#End Region

Namespace Email

Partial Public Class Message
    Inherits SingleBaseValidator
    Implements BELRAVEL.BELRAVELInterfaces.IMessage

#Region "Properties"

#Region " UniqueKey "

    ''' <summary>
    ''' The key is the ID as text, so the setter needs numeric text: "42" sets ID to 42, and
    ''' non-numeric text makes CInt throw. Neither this setter nor ID's changes Status.
    ''' </summary>
    Public Overrides Property UniqueKey() As String
        Get
            Return ID.ToString
        End Get
        Set(ByVal value As String)
            ID = CInt(value)
        End Set
    End Property

#End Region

#Region " CreateDate "

    '''<summary>
    '''CreateDate
    '''</summary>
    Private _dt As DateTime
    ''' <summary>
    ''' CreateDate is the sort key for CompareTo and the cut-off for ForwardedMessage and
    ''' RepliedMessage, which only match messages created later than this one.
    ''' </summary>
    Public Property CreateDate() As DateTime Implements BELRAVEL.BELRAVELInterfaces.IMessage.CreateDate
        Get
            Return _dt
        End Get
        Set(ByVal value As DateTime)
            _dt = value
            Status = eStatus.Modified
        End Set
    End Property

#End Region

#Region " DeleteBy "

    '''<summary>
    '''The user who deleted the message
    '''</summary>
    Private _deleteBy As BELRAVEL.BELRAVELInterfaces.ISimpleUser
    Public Property DeleteBy() As BELRAVEL.BELRAVELInterfaces.ISimpleUser Implements BELRAVEL.BELRAVELInterfaces.IMessage.DeleteBy
        Get
            Return _deleteBy
        End Get
        Set(ByVal value As BELRAVEL.BELRAVELInterfaces.ISimpleUser)
            _deleteBy = value
            Status = eStatus.Modified
        End Set
    End Property

#End Region

#Region " DeleteDate "

    '''<summary>
    '''The date and time the message was deleted
    '''</summary>
    Private _deleteDate As DateTime
    Public Property DeleteDate() As DateTime Implements BELRAVEL.BELRAVELInterfaces.IMessage.DeleteDate
        Get
            Return _deleteDate
        End Get
        Set(ByVal value As DateTime)
            _deleteDate = value
            Status = eStatus.Modified
        End Set
    End Property

#End Region

#Region " FeedbackRequestSentDate "

    ''' <summary>
    ''' There is no setter here; ReadFrom fills it from the stream, and WriteTo writes it out with
    ''' the other dates.
    ''' </summary>
    Private _feedbackRequestSent As DateTime
    Public ReadOnly Property FeedbackRequestSentDate() As DateTime Implements BELRAVEL.BELRAVELInterfaces.IMessage.FeedbackRequestSentDate
        Get
            Return _feedbackRequestSent
        End Get
    End Property

#End Region

#Region " ID "

    Private _messageID As Int32
    ''' <summary>
    ''' Unlike most setters in this class, assigning ID leaves Status unchanged.
    ''' </summary>
    Public Property ID() As Integer Implements BELRAVEL.BELRAVELInterfaces.IMessage.ID
        Get
            Return _messageID
        End Get
        Set(ByVal value As Integer)
            _messageID = value
        End Set
    End Property

#End Region

#Region " IsDirty "

    ''' <summary>
    ''' Short-circuits on the first dirty item: first the base flag, then each attachment, then each
    ''' feedback.
    ''' </summary>
    Overrides Public ReadOnly Property IsDirty() As Boolean
        Get
            If MyBase.IsDirty Then Return True

            ' Attachments is never Nothing because its getter creates the list on demand.
            ' Feedbacks stays Nothing until _feedback has been filled, for example by ReadFrom.
            If Not Attachments Is Nothing Then
                For Each aa As BELRAVEL.BELRAVELInterfaces.IMessageAttachment In Attachments
                    If aa.IsDirty Then Return True
                Next
            End If
            If Not Feedbacks Is Nothing Then
                For Each aa As BELRAVEL.BELRAVELInterfaces.IFeedback In Feedbacks
                    If aa.IsDirty Then Return True
                Next
            End If


            Return False
        End Get
    End Property

#End Region

#Region " LastReadDate "

    '''<summary>
    '''The last time the message was read
    '''</summary>
    Private _lastRead As DateTime
    Public Property LastReadDate() As DateTime Implements BELRAVEL.BELRAVELInterfaces.IMessage.LastReadDate
        Get
            Return _lastRead
        End Get
        Set(ByVal value As DateTime)
            _lastRead = value
            Status = eStatus.Modified
        End Set
    End Property

#End Region

#Region " Mailbox "

    ''' <summary>
    ''' Climbs four Parent levels from the owning message list, where Thread climbs two. If any link
    ''' is Nothing, the walk throws NullReferenceException. The file-based NewAttachment relies on
    ''' this for its forbidden extensions and size limit.
    ''' </summary>
    Public ReadOnly Property Mailbox() As BELRAVEL.BELRAVELInterfaces.IMailbox Implements BELRAVEL.BELRAVELInterfaces.IMessage.Mailbox

        Get
            Return Parent.Parent.Parent.Parent
        End Get
    End Property

#End Region

#Region " Parent "

    ''' <summary>
    ''' ReadFrom assigns this field directly, before it reads anything else.
    ''' </summary>
    Private _Parent As BELRAVEL.BELRAVELInterfaces.IMessageList
    Public Property Parent() As BELRAVEL.BELRAVELInterfaces.IMessageList Implements BELRAVEL.BELRAVELInterfaces.IMessage.Parent
        Get
            Return _Parent
        End Get
        Set(ByVal value As BELRAVEL.BELRAVELInterfaces.IMessageList)
            _Parent = value
        End Set
    End Property

#End Region

#Region " SenderEmail "

    '''<summary>
    '''The email address of the person who created the message
    '''</summary>
    '''<remarks>this is useful for items like forget password</remarks>
    Private _senderEmail As String = ""
    ''' <summary>
    ''' The email address of the person who created the message
    ''' </summary>
    ''' <remarks>this is useful for items like forget password</remarks>
    Public Property SenderEmail() As String Implements BELRAVEL.BELRAVELInterfaces.IMessage.SenderEmail
        Get
            Return _senderEmail
        End Get
        Set(ByVal value As String)
            _senderEmail = value
            Status = eStatus.Modified
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Set only by CreateTagParser, which ReadFrom calls when the stream flags a parser.
    ''' ParseResult and TagParser both expose it.
    ''' </summary>
    Private _tagParser As BELRAVEL.BELRAVELInterfaces.IEmailTagParser
    ''' <summary>
    ''' Parses tags from an email message
    ''' </summary>
    Public Overridable Function ParseTags() As Boolean Implements BELRAVEL.BELRAVELInterfaces.IMessage.ParseTags

        ' The overridable base version parses nothing and reports False.
        Return False
    End Function
    ReadOnly Property ParseResult() As BELRAVEL.BELRAVELInterfaces.IEmailTagParser Implements BELRAVEL.BELRAVELInterfaces.IMessage.ParseResult
        Get
            Return _tagParser
        End Get
    End Property

#Region " Attachments "

    Private _attachments As ArrayList
    ''' <summary>
    ''' The list is created lazily on first access. ReadFrom replaces it with a fresh list before it
    ''' loads attachments.
    ''' </summary>
    Public ReadOnly Property Attachments() As ArrayList Implements BELRAVEL.BELRAVELInterfaces.IMessage.Attachments
        Get
            If _attachments Is Nothing Then
                _attachments = New ArrayList
            End If

            Return _attachments
        End Get
    End Property

#End Region

#Region " Body "

    ''' <summary>
    ''' The body is checked for HTML only when Validate is called with AllowHTML 0. WriteTo and
    ''' ReadFrom skip it at MetaData detail level.
    ''' </summary>
    Private _body As String = ""
    Public Property Body() As String Implements BELRAVEL.BELRAVELInterfaces.IMessage.Body
        Get
            Return _body
        End Get
        Set(ByVal value As String)
            _body = value
            Status = eStatus.Modified
        End Set
    End Property


#End Region

#Region " Feedback "

    Private _feedbackNeeded As Boolean
    ''' <summary>
    ''' This setter does not mark the message Modified, though the value is still serialized.
    ''' </summary>
    Public Property FeedbackNeeded() As Boolean Implements BELRAVEL.BELRAVELInterfaces.IMessage.FeedbackNeeded
        Get
            Return _feedbackNeeded
        End Get
        Set(ByVal value As Boolean)
            _feedbackNeeded = value
        End Set
    End Property

#End Region

#Region " Feedbacks "

    Private _feedback As ArrayList

    ''' <summary>
    ''' Returns Nothing when no list exists; otherwise it returns a new array copied from the list.
    ''' ToArray(GetType(Feedback)) requires every element to be a Feedback instance, or it throws
    ''' InvalidCastException.
    ''' </summary>
    Public ReadOnly Property Feedbacks() As BELRAVEL.BELRAVELInterfaces.IFeedback() Implements BELRAVEL.BELRAVELInterfaces.IMessage.Feedbacks
        Get
            If _feedback Is Nothing Then
                Return Nothing
            End If

            Return CType(_feedback.ToArray(GetType(Feedback)), BELRAVEL.BELRAVELInterfaces.IFeedback())

        End Get
    End Property

#End Region

#Region " Folder "

    Private _folder As BELRAVEL.BELRAVELInterfaces.IMailFolder
    Public Property Folder() As BELRAVEL.BELRAVELInterfaces.IMailFolder Implements BELRAVEL.BELRAVELInterfaces.IMessage.Folder
        Get
            Return _folder
        End Get
        Set(ByVal value As BELRAVEL.BELRAVELInterfaces.IMailFolder)
            _folder = value
            Status = eStatus.Modified
        End Set
    End Property

#End Region

#Region " Format "

#End Region

#Region " HighlightColor "

    Private _highlightColor As eMailMessageColor
    ''' <summary>
    ''' Serialized as a single byte, so the enum value must fit in 0 to 255.
    ''' </summary>
    Public Property HighlightColor() As eMailMessageColor Implements BELRAVEL.BELRAVELInterfaces.IMessage.HighlightColor
        Get
            Return _highlightColor
        End Get
        Set(ByVal value As eMailMessageColor)
            _highlightColor = value
            Status = eStatus.Modified
        End Set
    End Property

#End Region

#Region " IsDraft "

    Private _isDraft As Boolean
    Public Property IsDraft() As Boolean Implements BELRAVEL.BELRAVELInterfaces.IMessage.IsDraft
        Get
            Return _isDraft
        End Get
        Set(ByVal value As Boolean)
            _isDraft = value
            Status = eStatus.Modified
        End Set
    End Property

#End Region

#Region " MarkedJunk "

    Private _markedJunk As Boolean
    Public Property IsMarkedJunk() As Boolean Implements BELRAVEL.BELRAVELInterfaces.IMessage.IsMarkedJunk
        Get
            Return _markedJunk
        End Get
        Set(ByVal value As Boolean)
            _markedJunk = value
            Status = eStatus.Modified
        End Set
    End Property
#End Region

#Region " IsMassMail "

    Private _isMassMail As Boolean
    Public Property IsMassMail() As Boolean Implements BELRAVEL.BELRAVELInterfaces.IMessage.IsMassMail
        Get
            Return _isMassMail
        End Get
        Set(ByVal value As Boolean)
            _isMassMail = value
            Status = eStatus.Modified
        End Set
    End Property
#End Region

#Region " SendBCC "

    ''' <summary>
    ''' Comma-separated address list, checked by IsValidSendBcc. An empty value counts as valid.
    ''' </summary>
    Private _sendBCC As String = ""
    Public Property SendBCC() As String Implements BELRAVEL.BELRAVELInterfaces.IMessage.SendBCC
        Get
            Return _sendBCC
        End Get
        Set(ByVal value As String)
            _sendBCC = value
            Status = eStatus.Modified
        End Set
    End Property


#End Region

#Region " SendBy "

    Private _sendBy As BELRAVEL.BELRAVELInterfaces.ISimpleUser
    ''' <summary>
    ''' Read-only here. ReadFrom sets it to a SimpleUser built from the stored user ID, and WriteTo
    ''' stores only that ID, or 0 when there is none.
    ''' </summary>
    Public ReadOnly Property SendBy() As BELRAVEL.BELRAVELInterfaces.ISimpleUser Implements BELRAVEL.BELRAVELInterfaces.IMessage.SendBy
        Get
            Return _sendBy
        End Get
    End Property

#End Region

#Region " SendCC "

    Private _sendCC As String = ""
    Public Property SendCC() As String Implements BELRAVEL.BELRAVELInterfaces.IMessage.SendCC
        Get
            Return _sendCC
        End Get
        Set(ByVal value As String)
            _sendCC = value
            Status = eStatus.Modified
        End Set
    End Property


#End Region

#Region " SendDate "

    Private _sendDate As DateTime
    Public ReadOnly Property SendDate() As DateTime Implements BELRAVEL.BELRAVELInterfaces.IMessage.SendDate
        Get
            Return _sendDate
        End Get

    End Property

#End Region

#Region " SendDelayUntil "

    Private _sendDelayUntil As Date
    Public Property SendDelayUntil() As Date Implements BELRAVEL.BELRAVELInterfaces.IMessage.SendDelayUntil
        Get
            Return _sendDelayUntil
        End Get
        Set(ByVal value As Date)
            _sendDelayUntil = value
            Status = eStatus.Modified
        End Set
    End Property

#End Region

#Region " SendTo "
    Private _sendTo As String = ""
    ''' <summary>
    ''' Comma-separated like CC and BCC. Here an empty value fails validation, because IsValidSendTo
    ''' requires at least one address.
    ''' </summary>
    Public Property SendTo() As String Implements BELRAVEL.BELRAVELInterfaces.IMessage.SendTo
        Get
            Return _sendTo
        End Get
        Set(ByVal value As String)
            _sendTo = value
            Status = eStatus.Modified
        End Set
    End Property


#End Region

#Region " SendTryCount "

    Private _sendTryCount As Int32
    Public ReadOnly Property SendTryCount() As Int32 Implements BELRAVEL.BELRAVELInterfaces.IMessage.SendTryCount
        Get
            Return _sendTryCount
        End Get
    End Property

#End Region

#Region " SourceMessageID "

    Private _SourceMessageID As Int32
    ''' <summary>
    ''' ForwardedMessage and RepliedMessage match other messages whose SourceMessageID equals this
    ''' message's ID.
    ''' </summary>
    Public ReadOnly Property SourceMessageID() As Integer Implements BELRAVEL.BELRAVELInterfaces.IMessage.SourceMessageID
        Get
            Return _SourceMessageID
        End Get

    End Property

#End Region

#Region " Subject "

    Private _subject As String = ""
    Public Property Subject() As String Implements BELRAVEL.BELRAVELInterfaces.IMessage.Subject
        Get
            Return _subject
        End Get
        Set(ByVal value As String)
            _subject = value
            Status = eStatus.Modified
        End Set
    End Property


#End Region

#Region " Thread "

    Public ReadOnly Property Thread() As BELRAVEL.BELRAVELInterfaces.IMessageThread Implements BELRAVEL.BELRAVELInterfaces.IMessage.Thread
        Get
            ' Two Parent levels up from the message list. It throws if the list has no parent.
            Return Parent.Parent
        End Get
    End Property

#End Region

#Region " Type "

    Private _type As eMailMessageType
    ''' <summary>
    ''' Read-only here and set by ReadFrom. It drives TypeText and the Type filters in
    ''' ForwardedMessage and RepliedMessage.
    ''' </summary>
    Public ReadOnly Property Type() As eMailMessageType Implements BELRAVEL.BELRAVELInterfaces.IMessage.Type
        Get
            Return _type
        End Get
    End Property

#End Region

#Region " POP3MessageID "

    Private _pop3MessageID As String = ""
    Public Property POP3MessageID() As String Implements BELRAVEL.BELRAVELInterfaces.IMessage.POP3MessageID
        Get
            Return _pop3MessageID
        End Get
        Set(ByVal value As String)
            _pop3MessageID = value
            Status = eStatus.Modified
        End Set
    End Property

#End Region

#End Region

#Region "Functions"

#Region " NewAttachment "

    ''' <summary>
    ''' The stream overload skips the extension and size checks of the file overload. The new
    ''' attachment gets a fresh negative ID but is not added to Attachments, so the caller must add
    ''' it before making the next one, or GetNewAttachID hands out the same ID again. ReadFrom
    ''' passes ("", Nothing) to get a blank attachment to fill.
    ''' </summary>
    Public Overridable Function NewAttachment(ByVal Name As String, ByVal Data As System.IO.Stream) As BELRAVEL.BELRAVELInterfaces.IMessageAttachment Implements BELRAVEL.BELRAVELInterfaces.IMessage.NewAttachment

        Dim cbn As New MessageAttachment
        cbn.Parent = Me
        cbn.ID = GetNewAttachID.ToString
        cbn.Status = eStatus.New
        cbn.Name = Name
        Dim l As Integer

        If Not Data Is Nothing Then
            ' The length comes from Data.Length, and the bytes are read into Content in one Read
            ' call from the stream's current position. A length beyond Int32 makes CInt throw
            ' OverflowException.
            l = CInt(Data.Length)
            ' With l = 0 this declares b(-1), an empty array, so an empty stream leaves Content as
            ' a zero-length array rather than Nothing.
            Dim b(l - 1) As Byte
            cbn.Content = b
            Data.Read(cbn.Content, 0, l)
        End If

        Return cbn
    End Function

#End Region

#Region " NewAttachment "

    Public Overridable Function NewAttachment(ByVal Filename As String) As BELRAVEL.BELRAVELInterfaces.IMessageAttachment Implements BELRAVEL.BELRAVELInterfaces.IMessage.NewAttachment

        Dim ext As String
        ' Compares the extension without its dot and ignoring case. For "Report.EXE", GetExtension
        ' gives ".EXE", which becomes "EXE" and matches a forbidden "exe", so a Warning/Validation
        ' exception is thrown before any file is opened.
        For Each ext In Mailbox.ForbiddenFileExtensions
            If String.Equals(System.IO.Path.GetExtension(Filename).Replace(".", ""), ext, StringComparison.OrdinalIgnoreCase) Then
                Throw BELRAVELException.CreateException(eExceptionType.Warning, eExceptionSubType.Validation, "Attachments with [" & System.IO.Path.GetExtension(Filename).Replace(".", "") & "] are not allowed")
            End If
        Next

        Dim cbn As New MessageAttachment
        cbn.Parent = Me
        cbn.ID = GetNewAttachID.ToString
        cbn.Status = eStatus.New
        cbn.Name = System.IO.Path.GetFileName(Filename)
        Dim l As Integer

        Dim fi As New System.IO.FileInfo(Filename)
        Dim fs As System.IO.FileStream
        fs = fi.OpenRead
        l = CInt(fs.Length)
        ' The limit covers the total of all current attachments plus this file. With 3 MB already
        ' attached, a 2 MB file and a limit of 4194304 bytes, the check fails and the message
        ' reads "4 Mb" (4194304 / 1048576). The stream is closed before the throw.
        If TotalAttachmentsSize() + l > Mailbox.MaximumAttachmentSize Then
            fs.Close()
            Throw BELRAVELException.CreateException(eExceptionType.Warning, eExceptionSubType.Validation, "Attachment exceeds maximum size allowed (" & CStr(Mailbox.MaximumAttachmentSize / (1024 * 1024)) & " Mb)")
        End If

        ' A zero-length file leaves Content unset (Nothing), unlike the stream overload, which
        ' stores an empty array. TotalAttachmentsSize skips Nothing contents.
        If l > 0 Then
            Dim b(l - 1) As Byte
            cbn.Content = b
            fs.Read(cbn.Content, 0, l)
        End If
        fs.Close()

        Return cbn
    End Function

#End Region

#Region " TotalAttachmentSize "

    ''' <summary>
    ''' Adds up the Content byte lengths of every attachment in the list, skipping attachments whose
    ''' Content is Nothing.
    ''' </summary>
    Protected Function TotalAttachmentsSize() As Integer

        Dim l As Integer = 0
        For Each a As BELRAVEL.BELRAVELInterfaces.IMessageAttachment In Attachments
            If Not a.Content Is Nothing Then
                l += a.Content.Length
            End If
        Next a
        Return l
    End Function

#End Region

#Region " GetNewAttachID "

    ''' <summary>
    ''' New attachments get IDs below the smallest ID already present. Starting at 0 means positive
    ''' IDs never lower it, and IDs that CInt cannot convert are skipped by the Catch. IDs "5", "-1"
    ''' and "-3" give -4, and an empty list gives -1.
    ''' </summary>
    Protected Function GetNewAttachID() As Int32

        Dim id As Int32 = 0
        For Each a As BELRAVEL.BELRAVELInterfaces.IMessageAttachment In Attachments
            Try
                If CInt(a.ID) < id Then id = CInt(a.ID)
            Catch ex As Exception
                ex.ToString()
            End Try
        Next a

        id -= 1
        Return id
    End Function

#End Region

#Region " CompareTo "

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' This function compares 2 object to each other in order to have sorted object
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
        Dim m As BELRAVEL.BELRAVELInterfaces.IMessage
        m = DirectCast(obj, BELRAVEL.BELRAVELInterfaces.IMessage)
        ' The arguments are reversed, so newer messages sort first. If this message is later than
        ' obj, Compare returns a negative value and this one is placed earlier. An obj that is not
        ' an IMessage makes DirectCast throw.
        Return DateTime.Compare(m.CreateDate, CreateDate)
    End Function

#End Region

#Region " TypeText "

    Public ReadOnly Property TypeText() As String Implements BELRAVEL.BELRAVELInterfaces.IMessage.TypeText
        Get
            ' Any type not listed, including ones added later, gives an empty string.
            Select Case Type
                Case eMailMessageType.OutgoingForwarded : Return "Outgoing - Forwarded"
                Case eMailMessageType.Incoming : Return "Incoming"
                Case eMailMessageType.Outgoing : Return "Outgoing"
                Case eMailMessageType.ReplyTo : Return "Outgoing - Reply"
                Case Else : Return ""
            End Select
        End Get
    End Property

#End Region

#Region " PlainBody "

    Overridable Public ReadOnly Property PlainBody() As String Implements BELRAVEL.BELRAVELInterfaces.IMessage.PlainBody
        Get
            ' The overridable base version has no plain-text form and returns Nothing.
            Return Nothing
        End Get

    End Property
#End Region

#Region " ForwardedMessage "

    Public ReadOnly Property ForwardedMessage() As BELRAVEL.BELRAVELInterfaces.IMessage Implements BELRAVEL.BELRAVELInterfaces.IMessage.ForwardedMessage
        Get
            Dim ob As Message
            ' Scans Parent.GetList in list order and returns the first match, not necessarily the
            ' earliest one. The loop variable is typed Message, so every list element must be a
            ' Message.
            For Each ob In Parent.GetList
                ' A match must be created after this message, point back to this ID through
                ' SourceMessageID, and be an OutgoingForwarded message.
                If ob.CreateDate > CreateDate AndAlso ID = ob.SourceMessageID AndAlso ob.Type = eMailMessageType.OutgoingForwarded Then
                    Return ob
                End If
            Next
            Return Nothing
        End Get
    End Property
#End Region

#Region " RepliedMessage "

    Public ReadOnly Property RepliedMessage() As BELRAVEL.BELRAVELInterfaces.IMessage Implements BELRAVEL.BELRAVELInterfaces.IMessage.RepliedMessage
        Get
            Dim ob As Message
            ' Same scan as ForwardedMessage, but it matches ReplyTo messages. If none match, it
            ' returns Nothing.
            For Each ob In Parent.GetList
                If ob.CreateDate > CreateDate AndAlso ID = ob.SourceMessageID AndAlso ob.Type = eMailMessageType.ReplyTo Then
                    Return ob
                End If
            Next
            Return Nothing
        End Get
    End Property

#End Region

#Region " LastError "

    Private _lastError As String = ""
    ''' <summary>
    ''' Read-only here. ReadFrom fills it and WriteTo writes it, as "" when empty.
    ''' </summary>
    Public ReadOnly Property LastError() As String Implements BELRAVEL.BELRAVELInterfaces.IMessage.LastError
        Get
            Return _lastError
        End Get
    End Property

#End Region

#Region " IsValidSendBCC "

    Public ReadOnly Property IsValidSendBcc() As Boolean Implements BELRAVEL.BELRAVELInterfaces.IMessage.IsValidSendBCC
        Get
            ' An empty BCC is allowed. Otherwise each comma-separated part must pass isValidEmail,
            ' and the first failure returns False.
            If SendBCC = "" Then Return True

            Dim ss() As String
            Dim i As Integer

            ss = SendBCC.Split(",")

            For i = 0 To ss.Count - 1
                If Not SingleBaseValidator.isValidEmail(ss(i)) Then Return False
            Next

            Return True
        End Get

    End Property

#End Region

#Region " IsValidSendCC "

    Public ReadOnly Property IsValidSendCC() As Boolean Implements BELRAVEL.BELRAVELInterfaces.IMessage.IsValidSendCC
        Get
            ' Same rules as BCC: empty is valid, and each untrimmed comma-separated part must pass
            ' isValidEmail.
            If SendCC = "" Then Return True

            Dim ss() As String
            Dim i As Integer

            ss = SendCC.Split(",")

            For i = 0 To ss.Count - 1
                If Not SingleBaseValidator.isValidEmail(ss(i)) Then Return False
            Next

            Return True
        End Get
    End Property

#End Region

#Region " IsValidSendTo "

    Public ReadOnly Property IsValidSendTo() As Boolean Implements BELRAVEL.BELRAVELInterfaces.IMessage.IsValidSendTo
        Get
            ' Unlike CC and BCC, an empty To list fails at once, so a message needs at least one
            ' recipient to validate.
            If SendTo = "" Then Return False

            Dim ss() As String
            Dim i As Integer

            ss = SendTo.Split(",")

            For i = 0 To ss.Count - 1
                If Not SingleBaseValidator.isValidEmail(ss(i)) Then Return False
            Next

            Return True
        End Get
    End Property

#End Region

#Region " Validate "

    Public Overrides Function Validate() As Boolean
        ' Passes 1 for AllowHTML, so the parameterless call never runs the HTML check, which only
        ' a value of 0 enables.
        Return Validate(1)
    End Function

    Public Overrides Function Validate(ByVal AllowHTML As Int16) As Boolean

        ' Clears results from any earlier run, so Errors holds only this run's findings. Each
        ' failing address field adds one error.
        ResetErrors()

        If Not IsValidSendBcc Then
            Errors.Add(New ValidationError("Bcc Address is invalid"))
        End If
        If Not IsValidSendCC Then
            Errors.Add(New ValidationError("CC Address is invalid"))
        End If
        If Not IsValidSendTo Then
            Errors.Add(New ValidationError("To Address is invalid"))
        End If

        If Not SingleBaseValidator.isValidEmail(SenderEmail) Then
            Errors.Add(New ValidationError("Email Address is invalid"))
        End If

        ' Strips spaces, CRLFs, apostrophes and "&apos;" from the raw body and spaces from its
        ' plain-text conversion. If the two still differ, the body is treated as containing HTML.
        ' Apostrophes are removed on both sides so that an apostrophe and its entity are not
        ' counted as a difference.
        If AllowHTML = 0 AndAlso Not (Body.Replace(" ", "").Replace(vbCrLf, "").Replace("'", "").Replace("&apos;", "") = Articles.TextConverter.GetPlainTextFromHTML(Body.Replace("'", "")).Replace(" ", "")) Then
            Errors.Add(New ValidationError("HTML is not allowed in the message"))
        End If

        ' Records that validation ran. The result comes from IsValid, which is based on the Errors
        ' collected above.
        _isValidated = True
        Return IsValid
    End Function

#End Region

#Region " HeaderText "

    Public ReadOnly Property HeaderText() As String Implements BELRAVEL.BELRAVELInterfaces.IMessage.HeaderText
        Get
            ' Builds the header block with <br> line breaks. The send time comes from CreateDate
            ' in the current culture's long date and short time formats.
            Return "-----Original Message-----" + _
            "<br>From: " + SenderEmail + _
            "<br>Sent: " + CreateDate.ToLongDateString + " " + CreateDate.ToShortTimeString + _
            "<br>To: " + SendTo + _
            "<br>Subject: " + Subject
        End Get
    End Property

#End Region

    Public Overridable Function GetBinaryMIME() As Byte() Implements BELRAVEL.BELRAVELInterfaces.IMessage.GetBinaryMIME
        ' The overridable base version has no MIME content and returns Nothing.
        Return Nothing
    End Function

    ''' <summary>
    ''' The layout is: detail byte, ID, oldID, feedbacks, dates and fields, attachments, more
    ''' fields, tag parser, then timestamp, spam score and Status. Feedbacks, body and tag parser
    ''' are skipped at MetaData, but the attachment section is always present. ReadFrom must read
    ''' the same sequence.
    ''' </summary>
    Public Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As BELRAVEL.eDetailLevel) Implements BELRAVEL.BELRAVELInterfaces.IMessage.WriteTo
        ' Written first so that ReadFrom knows which optional sections follow.
        bw.Write(CType(DetailLevel, Byte))
        bw.Write(Me._messageID)
        bw.Write(Me._oldID)

        If DetailLevel <> eDetailLevel.MetaData Then
            ' A missing or empty list is written as count 0, so the reader always finds a count.
            If _feedback Is Nothing OrElse _feedback.Count = 0 Then
                bw.Write(0)
            Else

                Dim feedbackList As ArrayList
                ' OnlyChanged writes only dirty feedbacks, and the count matches the filtered
                ' list. Three feedbacks with one dirty are written as count 1 followed by that
                ' single item.
                If DetailLevel = eDetailLevel.OnlyChanged Then
                    feedbackList = New ArrayList
                    For Each a As BELRAVEL.BELRAVELInterfaces.IFeedback In _feedback
                        If a.IsDirty Then feedbackList.Add(a)
                    Next
                Else
                    feedbackList = _feedback
                End If

                bw.Write(feedbackList.Count)
                For Each a As BELRAVEL.BELRAVELInterfaces.IFeedback In feedbackList
                    a.WriteTo(bw, DetailLevel)
                Next
            End If
        End If

        ' Each date goes through GetUTC and ToBinary here; ReadFrom reverses this with FromBinary
        ' and GetLocal.
        bw.Write(GetUTC(Me._dt).ToBinary)
        ' With no folder, 0 is written, and ReadFrom treats any ID not above 0 as no folder.
        If _folder Is Nothing Then
            bw.Write(0)
        Else
            bw.Write(Me._folder.ID)
        End If
        ' BinaryWriter.Write(String) rejects Nothing, so empty or Nothing strings are written as
        ' "". This pattern repeats for every string field.
        If String.IsNullOrEmpty(Me._senderEmail) Then
            bw.Write("")
        Else
            bw.Write(Me._senderEmail)
        End If

        If String.IsNullOrEmpty(_subject) Then
            bw.Write("")
        Else
            bw.Write(Me._subject)
        End If
        If DetailLevel <> eDetailLevel.MetaData Then
            If String.IsNullOrEmpty(_body) Then
                bw.Write("")
            Else
                bw.Write(Me._body)
            End If


        End If

        ' Written at every detail level. OnlyChanged keeps only dirty attachments, as with
        ' feedbacks.
        If _attachments Is Nothing OrElse _attachments.Count = 0 Then
            bw.Write(0)
        Else

            Dim attachList As ArrayList
            If DetailLevel = eDetailLevel.OnlyChanged Then
                attachList = New ArrayList
                For Each a As BELRAVEL.BELRAVELInterfaces.IMessageAttachment In _attachments
                    If a.IsDirty Then attachList.Add(a)
                Next
            Else
                attachList = _attachments
            End If

            bw.Write(attachList.Count)
            For Each a As BELRAVEL.BELRAVELInterfaces.IMessageAttachment In attachList
                a.WriteTo(bw, DetailLevel)
            Next
        End If

        bw.Write(GetUTC(Me._deleteDate).ToBinary)
        ' User references are stored by ID only, with 0 meaning none. ReadFrom rebuilds them as
        ' SimpleUser objects.
        If _deleteBy Is Nothing Then
            bw.Write(0)
        Else
            bw.Write(Me._deleteBy.ID)
        End If
        bw.Write(GetUTC(Me._lastRead).ToBinary)
        bw.Write(Me._markedJunk)
        ' Color and type are narrowed to one byte each, so their enum values must stay within 0 to
        ' 255.
        bw.Write(CType(Me._highlightColor, Byte))

        bw.Write(CType(Me._type, Byte))
        bw.Write(Me._isDraft)

        If String.IsNullOrEmpty(Me._sendTo) Then
            bw.Write("")
        Else
            bw.Write(Me._sendTo)
        End If
        If String.IsNullOrEmpty(Me._sendCC) Then
            bw.Write("")
        Else
            bw.Write(Me._sendCC)
        End If
        If String.IsNullOrEmpty(Me._sendBCC) Then
            bw.Write("")
        Else
            bw.Write(Me._sendBCC)
        End If
        bw.Write(Me._feedbackNeeded)
        bw.Write(GetUTC(Me._feedbackRequestSent).ToBinary)
        If _sendBy Is Nothing Then
            bw.Write(0)
        Else
            bw.Write(Me._sendBy.ID)
        End If
        bw.Write(GetUTC(Me._sendDate).ToBinary)
        bw.Write(Me._sendTryCount)
        bw.Write(GetUTC(Me._sendDelayUntil).ToBinary)
        bw.Write(Me._isMassMail)
        bw.Write(Me._SourceMessageID)
        If String.IsNullOrEmpty(Me._pop3MessageID) Then
            bw.Write("")
        Else
            bw.Write(Me._pop3MessageID)
        End If
        If String.IsNullOrEmpty(Me._lastError) Then
            bw.Write("")
        Else
            bw.Write(Me._lastError)
        End If
        If DetailLevel <> eDetailLevel.MetaData Then
            ' A flag byte of 1 or 0 tells ReadFrom whether parser data follows.
            If Not _tagParser Is Nothing Then
                bw.Write(CByte(1))
                _tagParser.WriteTo(bw, DetailLevel)
            Else
                bw.Write(CByte(0))
            End If
        End If
        ' Write(Byte()) writes the raw bytes with no length prefix, and ReadFrom reads exactly 8.
        ' The timestamp must therefore be an 8-byte array, and Nothing would make the writer
        ' throw.
        bw.Write(_timestamp)
        bw.Write(_spamScore)
        ' Status is written last so that the receiving side keeps the same change-tracking state.
        bw.Write(CType(Status, Int32))
    End Sub

    ''' <summary>
    ''' Assigns the private fields directly rather than the setters, so loading does not force
    ''' Status to Modified. The stored Status is restored at the end.
    ''' </summary>
    Public Sub ReadFrom(ByVal br As System.IO.BinaryReader, ByVal parent As BELRAVEL.BELRAVELInterfaces.IMessageList) Implements BELRAVEL.BELRAVELInterfaces.IMessage.ReadFrom
        _Parent = parent
        Dim DetailLevel As eDetailLevel = CType(br.ReadByte, eDetailLevel)
        Me._messageID = br.ReadInt32
        Me._oldID = br.ReadInt32

        ' Only when not MetaData is _feedback replaced, with an empty list when the count is 0. A
        ' MetaData read keeps whatever feedback list was already there.
        If DetailLevel <> eDetailLevel.MetaData Then
            Dim i As Integer = br.ReadInt32
            Dim x As New ArrayList
            If i > 0 Then
                For t As Integer = 0 To i - 1
                    Dim fa As BELRAVEL.BELRAVELInterfaces.IFeedback = New Feedback
                    fa.ReadFrom(br, Me)
                    x.Add(fa)
                Next
            End If
            _feedback = x
        End If

        Me._dt = GetLocal(DateTime.FromBinary(br.ReadInt64))
        Dim f As BELRAVEL.BELRAVELInterfaces.IMailFolder
        ' The folder is rebuilt as a placeholder MailFolder carrying only its ID. A stored 0 or
        ' negative ID clears the folder.
        f = New MailFolder()
        f.ID = br.ReadInt32
        If f.ID > 0 Then
            Me._folder = f
        Else
            Me._folder = Nothing
        End If
        Me._senderEmail = br.ReadString
        Me._subject = br.ReadString
        ' Resetting the list means each blank from NewAttachment gets IDs -1, -2 and so on,
        ' because each one is added before the next is created. fa.ReadFrom then fills the blank
        ' from the stream.
        _attachments = New ArrayList
        If DetailLevel <> eDetailLevel.MetaData Then
            Me._body = br.ReadString
        End If
        Dim i2 As Integer = br.ReadInt32
        For t As Integer = 0 To i2 - 1
            Dim fa As BELRAVEL.BELRAVELInterfaces.IMessageAttachment = NewAttachment("", Nothing)
            fa.ReadFrom(br, Me)
            _attachments.Add(fa)
        Next

        Me._deleteDate = GetLocal(DateTime.FromBinary(br.ReadInt64))
        i2 = br.ReadInt32
        ' A zero ID leaves _deleteBy as it was rather than clearing it. The same holds for _sendBy
        ' below.
        If i2 <> 0 Then
            Me._deleteBy = New WCFData.Users.SimpleUser(i2, Nothing)
        End If
        Me._lastRead = GetLocal(DateTime.FromBinary(br.ReadInt64))
        Me._markedJunk = br.ReadBoolean
        Me._highlightColor = CType(br.ReadByte, eMailMessageColor)

        Me._type = CType(br.ReadByte, eMailMessageType)
        Me._isDraft = br.ReadBoolean
        Me._sendTo = br.ReadString
        Me._sendCC = br.ReadString
        Me._sendBCC = br.ReadString
        Me._feedbackNeeded = br.ReadBoolean
        Me._feedbackRequestSent = GetLocal(DateTime.FromBinary(br.ReadInt64))
        i2 = br.ReadInt32
        If i2 <> 0 Then
            Me._sendBy = New WCFData.Users.SimpleUser(i2, Nothing)
        End If
        Me._sendDate = GetLocal(DateTime.FromBinary(br.ReadInt64))
        Me._sendTryCount = br.ReadInt32
        Me._sendDelayUntil = GetLocal(DateTime.FromBinary(br.ReadInt64))
        Me._isMassMail = br.ReadBoolean
        Me._SourceMessageID = br.ReadInt32
        Me._pop3MessageID = br.ReadString
        Me._lastError = br.ReadString

        If DetailLevel <> eDetailLevel.MetaData Then
            ' A non-zero flag creates a fresh parser through CreateTagParser, which also stores it
            ' in _tagParser, and then loads it. A zero flag leaves any existing parser in place.
            If br.ReadByte <> 0 Then
                _tagParser = CreateTagParser()
                _tagParser.ReadFrom(br)
            End If
        End If

        ' Reads exactly the 8 raw timestamp bytes that WriteTo wrote.
        _timestamp = br.ReadBytes(8)
        _spamScore = br.ReadDecimal()
        Status = CType(br.ReadInt32, eStatus)

        ' Only AllData marks the message fully loaded. MetaData and OnlyChanged reads both leave
        ' it Partial.
        If DetailLevel = eDetailLevel.AllData Then
            LoadState = eState.AllData
        Else
            LoadState = eState.Partial
        End If

    End Sub

    Private _oldID As Integer
    ''' <summary>
    ''' Round-tripped by WriteTo and ReadFrom right after ID. Its setter does not mark the message
    ''' Modified.
    ''' </summary>
    Public Property oldID() As Integer Implements BELRAVEL.BELRAVELInterfaces.IMessage.oldID
        Get
            Return _oldID
        End Get
        Set(ByVal value As Integer)
            _oldID = value
        End Set
    End Property

    ''' <summary>
    ''' Replaces any existing parser with a new EmailTagParser and keeps it, so ParseResult and
    ''' TagParser return this instance afterwards.
    ''' </summary>
    Public Overridable Function CreateTagParser() As BELRAVEL.BELRAVELInterfaces.IEmailTagParser Implements BELRAVEL.BELRAVELInterfaces.IMessage.CreateTagParser
        _tagParser = New EmailTagParser
        Return _tagParser
    End Function

    Public ReadOnly Property TagParser() As BELRAVEL.BELRAVELInterfaces.IEmailTagParser
        Get
            Return _tagParser
        End Get
    End Property

    Private _mHeader As Byte()
    ''' <summary>
    ''' This is the same byte array that WriteTo writes raw and ReadFrom reads as 8 bytes. The
    ''' setter does not change Status.
    ''' </summary>
    Public Property Timestamp() As Byte() Implements BELRAVEL.BELRAVELInterfaces.IMessage.Timestamp
        Get
            Return _timestamp
        End Get
        Set(ByVal value() As Byte)
            _timestamp = value
        End Set
    End Property

    ''' <summary>
    ''' Setting this flags MessageDataModified instead of Status. Neither mHeader nor mBody takes
    ''' part in WriteTo or ReadFrom.
    ''' </summary>
    Public Property mHeader() As Byte()
        Get
            Return _mHeader
        End Get
        Set(ByVal value() As Byte)
            MessageDataModified = True
            _mHeader = value
        End Set
    End Property

    Private _mBody As Byte()
    ''' <summary>
    ''' Like mHeader, setting this flags MessageDataModified and leaves Status alone.
    ''' </summary>
    Public Property mBody() As Byte()
        Get
            Return _mBody
        End Get
        Set(ByVal value() As Byte)
            MessageDataModified = True
            _mBody = value
        End Set
    End Property

    Public Overridable ReadOnly Property PreviewURL() As String Implements BELRAVEL.BELRAVELInterfaces.IMessage.PreviewURL
        Get
            ' The overridable base version returns "" as its preview address.
            Return ""
        End Get
    End Property

    Private _spamScore As Decimal
    ''' <summary>
    ''' Carried through WriteTo and ReadFrom as a Decimal. Its setter leaves Status unchanged.
    ''' </summary>
    Public Property SpamScore() As Decimal Implements BELRAVEL.BELRAVELInterfaces.IMessage.SpamScore
        Get
            Return _spamScore
        End Get
        Set(ByVal value As Decimal)
            _spamScore = value
        End Set
    End Property

#End Region

End Class

End Namespace
