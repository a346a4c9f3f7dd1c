' Holds one step of a responder campaign: email subject and body plus SMS, voice-call and
' scheduling settings, filled either from a database row or from the binary record that WriteTo
' writes and ReadFrom reads back. Each explicit setter marks the object changed, so the row
' constructor and Duplicate set Status last to override that. ReadFrom and WriteTo must list the
' detail fields in exactly the same order and types, because the stream carries no field names.
' Templates sort by displayOrder through CompareTo, and GetWordCount counts word runs in the
' subject and body.
Imports System.IO
Imports System.Text.RegularExpressions
Imports BELRAVEL

Namespace Responder
Public Class ResponderEmailTemplate
    Inherits SingleBaseValidator
    Implements BELRAVELInterfaces.IResponderEmailTemplate, IComparable, IComparable(Of BELRAVELInterfaces.IResponderEmailTemplate)

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Goes through the public setters for the first fields and straight to the backing fields for
    ''' the rest; either way, the final Status assignment below decides the loaded state.
    ''' </summary>
    Public Sub New(ByVal R As DataRow, ByVal Parent As BELRAVELInterfaces.IResponderCampaign)
        Me.Parent = Parent
        Me.ID = ConvertNumeric(R.Item("id"))
        Me.Subject = ConvertString(R.Item("subject"))
        Me.Body = ConvertString(R.Item("body"))
        Me.displayOrder = ConvertNumeric(R.Item("displayOrder"))
        Me.delayDays = ConvertNumeric(R.Item("delayDays"))
        Me.SendOn = ConvertNumeric(R.Item("sendOn"))
        ' Only the time of day is kept, whatever the date part: a stored value of 08:30 becomes a
        ' TimeSpan of 8 hours 30 minutes. The SMS and call times below are cut the same way.
        Me.SendAt = ConvertDate(R.Item("sendAt")).TimeOfDay
        ' mailboxID is read from the row but is not part of the binary layout in WriteTo and
        ' ReadFrom.
        Me.mailboxID = ConvertNumeric(R.Item("mailboxID"))

        Me._sendEmail = ConvertBoolean(R.Item("sendEmail"))
        Me._sendSMS = ConvertBoolean(R.Item("sendSMS"))
        Me._makeVoiceCall = ConvertBoolean(R.Item("makeCall"))

        Me._SMSAt = ConvertDate(R.Item("SMSAt")).TimeOfDay
        Me._CallAt = ConvertDate(R.Item("CallAt")).TimeOfDay
        Me._serviceBoardID = ConvertNumeric(R.Item("serviceBoardID"))
        Me._SMSBody = ConvertString(R.Item("SMS"))
        Me._manUrl = ConvertString(R.Item("manUrl"))
        Me._machineUrl = ConvertString(R.Item("machineUrl"))
        Me._conditionMsgID = ConvertNumeric(R.Item("conditionMsgID"))
        Me._sendIfViewed = ConvertBoolean(R.Item("sendIfViewed"))
        Me._sendIfClicked = ConvertBoolean(R.Item("sendIfClicked"))

        Me._deadlineDays = ConvertNumeric(R.Item("deadlineDays"))
        ' deadlineTime keeps its full date value, unlike SendAt, SMSAt and CallAt, which keep only
        ' the time of day.
        Me._deadlineTime = ConvertDate(R.Item("deadlineTime"))
        Me._manualSend = ConvertBoolean(R.Item("manualSend"))
        Me._dtCmdSend = ConvertDate2(R.Item("dtCmdSend"))
        Me._dtLastSent = ConvertDate2(R.Item("dtLastSent"))

        ' Must stay after the property setters above, each of which sets Status to changed.
        Me.Status = eStatus.loaded
        LoadState = 1
    End Sub

    ''' <summary>
    ''' The key is the ID as text, so 42 gives "42"; assigning a key is ignored.
    ''' </summary>
    Overrides Property UniqueKey() As String
        Get
            Return ID.ToString
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Overrides Function Validate() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Like every explicit setter in this class, assigning Body marks the template changed, so the
    ''' edit shows in Status.
    ''' </summary>
    Property Body() As String Implements BELRAVELInterfaces.IResponderEmailTemplate.Body
        Get
            Return _Body
        End Get
        Set(ByVal value As String)
            _Body = value
            Status = eStatus.changed
        End Set
    End Property
    Dim _Body As String

    Property delayDays() As Integer Implements BELRAVELInterfaces.IResponderEmailTemplate.delayDays
        Get
            Return _delayDays
        End Get
        Set(ByVal value As Integer)
            _delayDays = value
            Status = eStatus.changed
        End Set
    End Property
    Dim _delayDays As Integer

    Property displayOrder() As Integer Implements BELRAVELInterfaces.IResponderEmailTemplate.displayOrder
        Get
            Return _displayOrder
        End Get
        Set(ByVal value As Integer)
            _displayOrder = value
            Status = eStatus.changed
        End Set
    End Property
    Dim _displayOrder As Integer

    ''' <summary>
    ''' ID, oldID and Parent are auto-properties, so assigning them does not touch Status.
    ''' </summary>
    Property ID() As Integer Implements BELRAVELInterfaces.IResponderEmailTemplate.ID

    Property Parent() As BELRAVELInterfaces.IResponderCampaign Implements BELRAVELInterfaces.IResponderEmailTemplate.Parent

    Overloads Property Subject() As String Implements BELRAVELInterfaces.IResponderEmailTemplate.Subject
        Get
            Return _Subject
        End Get
        Set(ByVal s As String)
            _Subject = s
            Status = eStatus.changed
        End Set
    End Property
    Dim _Subject As String

    ''' <summary>
    ''' Assigns the backing fields directly, so no setter touches Status, and the Status read last
    ''' is the state the template ends with. The parent comes from the argument, not from the
    ''' stream.
    ''' </summary>
    Sub ReadFrom(ByVal br As BinaryReader, ByVal parent As BELRAVELInterfaces.IResponderCampaign) Implements BELRAVELInterfaces.IResponderEmailTemplate.ReadFrom
        Me._Parent = parent

        ' A nonzero first byte means every field from Subject through dtLastSent follows; zero
        ' reads only the IDs and Status and leaves those fields as they were.
        Dim hasData = br.ReadByte
        Me._ID = br.ReadInt32
        Me._oldID = br.ReadInt32

        If hasData Then

            Me._Subject = br.ReadString
            Me._Body = br.ReadString
            Me._displayOrder = br.ReadInt32
            Me._delayDays = br.ReadInt32
            ' TimeSpans travel as their tick count, so FromTicks restores them exactly.
            Me._SendAt = TimeSpan.FromTicks(br.ReadInt64)
            Me._SendOn = br.ReadByte

            Me._sendEmail = br.ReadBoolean
            Me._sendSMS = br.ReadBoolean
            Me._makeVoiceCall = br.ReadBoolean
            Me._SMSAt = TimeSpan.FromTicks(br.ReadInt64)
            Me._CallAt = TimeSpan.FromTicks(br.ReadInt64)
            Me._serviceBoardID = br.ReadInt32
            Me._SMSBody = br.ReadString
            Me._manUrl = br.ReadString
            Me._machineUrl = br.ReadString
            Me._conditionMsgID = br.ReadInt32
            Me._sendIfViewed = br.ReadBoolean
            Me._sendIfClicked = br.ReadBoolean

            Me._deadlineDays = br.ReadInt32
            ' WriteTo stores dates through GetUtc and ToBinary, and they come back here through
            ' FromBinary and GetLocal, so both sides must change together.
            Me._deadlineTime = GetLocal(DateTime.FromBinary(br.ReadInt64))
            Me._manualSend = br.ReadBoolean
            Me._dtCmdSend = GetLocal(DateTime.FromBinary(br.ReadInt64))
            Me._dtLastSent = GetLocal(DateTime.FromBinary(br.ReadInt64))
        End If
        Status = br.ReadInt32
    End Sub

    ''' <summary>
    ''' DetailLevel is written first as the flag that ReadFrom tests, and any nonzero level writes
    ''' the full field list, so a record has only two shapes, short and full.
    ''' </summary>
    Sub WriteTo(ByVal bw As BinaryWriter, ByVal DetailLevel As BELRAVEL.eDetailLevel) Implements BELRAVELInterfaces.IResponderEmailTemplate.WriteTo
        bw.Write(DetailLevel)
        bw.Write(Me.ID)
        bw.Write(Me.oldID)

        ' The write order here must mirror the read order in ReadFrom field for field; inserting
        ' or reordering a field on one side only shifts every later read.
        If DetailLevel Then
            bw.Write(Me.Subject & "")
            bw.Write(Me.Body & "")
            bw.Write(Me.displayOrder)
            bw.Write(Me.delayDays)
            bw.Write(Me._SendAt.Ticks)
            bw.Write(Me._SendOn)
            bw.Write(Me._sendEmail)
            bw.Write(Me._sendSMS)
            bw.Write(Me._makeVoiceCall)
            bw.Write(Me._SMSAt.Ticks)
            bw.Write(Me._CallAt.Ticks)
            bw.Write(Me._serviceBoardID)

            ' BinaryWriter.Write(String) throws on Nothing, so an empty or missing string is
            ' written as "" and read back as "".
            If String.IsNullOrEmpty(_SMSBody) Then
                bw.Write("")
            Else
                bw.Write(Me._SMSBody)
            End If

            If String.IsNullOrEmpty(_manUrl) Then
                bw.Write("")
            Else
                bw.Write(Me._manUrl)
            End If

            If String.IsNullOrEmpty(_machineUrl) Then
                bw.Write("")
            Else
                bw.Write(Me._machineUrl)
            End If

            bw.Write(Me._conditionMsgID)
            bw.Write(Me._sendIfViewed)
            bw.Write(Me._sendIfClicked)

            bw.Write(Me._deadlineDays)
            bw.Write(GetUtc(Me._deadlineTime).ToBinary)
            bw.Write(Me._manualSend)
            bw.Write(GetUtc(Me._dtCmdSend).ToBinary)
            bw.Write(GetUtc(Me._dtLastSent).ToBinary)
        End If

        bw.Write(Status)
    End Sub

    ''' <summary>
    ''' oldID is carried through the binary form next to ID, but the data row never sets it.
    ''' </summary>
    Property oldID() As Integer Implements BELRAVELInterfaces.IResponderEmailTemplate.oldID

    Property SendAt() As TimeSpan Implements BELRAVELInterfaces.IResponderEmailTemplate.SendAt
        Get
            Return _SendAt
        End Get
        Set(ByVal value As TimeSpan)
            _SendAt = value
            Status = eStatus.changed
        End Set
    End Property
    Dim _SendAt As TimeSpan

    Property SendOn() As eDayFlags Implements BELRAVELInterfaces.IResponderEmailTemplate.SendOn
        Get
            Return _SendOn
        End Get
        Set(ByVal value As eDayFlags)
            _SendOn = value
            Status = eStatus.changed
        End Set
    End Property
    Dim _SendOn As eDayFlags


    ''' <summary>
    ''' A word is any maximal run of letters, digits or underscores, since \w already covers digits;
    ''' spaces and punctuation split runs. Example: subject "Hi there" gives 2 and body "Call
    ''' 555-1234 now" gives 4, for a total of 6. An empty or Nothing subject or body adds 0.
    ''' </summary>
    Function GetWordCount() As Integer Implements BELRAVELInterfaces.IResponderEmailTemplate.GetWordCount
        Dim wCount = 0
        Dim rx As New Regex("[\w\d]+")
        If Not String.IsNullOrEmpty(_Subject) Then
            wCount += rx.Matches(_Subject).Count
        End If
        If Not String.IsNullOrEmpty(_Body) Then
            wCount += rx.Matches(_Body).Count
        End If
        Return wCount
    End Function

    Property mailboxID() As Integer Implements BELRAVELInterfaces.IResponderEmailTemplate.mailboxID
        Get
            Return _mailboxID
        End Get
        Set(ByVal value As Integer)
            _mailboxID = value
            Status = eStatus.changed
        End Set
    End Property
    Dim _mailboxID As Integer

    Property CallAt() As TimeSpan Implements BELRAVELInterfaces.IResponderEmailTemplate.CallAt
        Get
            Return _CallAt
        End Get
        Set(ByVal value As TimeSpan)
            _CallAt = value
            Status = eStatus.changed
        End Set
    End Property
    Dim _CallAt As TimeSpan

    Property machineUrl() As String Implements BELRAVELInterfaces.IResponderEmailTemplate.machineUrl
        Get
            Return _machineUrl
        End Get
        Set(ByVal value As String)
            _machineUrl = value
            Status = eStatus.changed
        End Set
    End Property
    Dim _machineUrl As String

    Property makeVoiceCall() As Boolean Implements BELRAVELInterfaces.IResponderEmailTemplate.makeVoiceCall
        Get
            Return _makeVoiceCall
        End Get
        Set(ByVal value As Boolean)
            _makeVoiceCall = value
            Status = eStatus.changed
        End Set
    End Property
    Dim _makeVoiceCall As Boolean

    Property manUrl() As String Implements BELRAVELInterfaces.IResponderEmailTemplate.manUrl
        Get
            Return _manUrl
        End Get
        Set(ByVal value As String)
            _manUrl = value
            Status = eStatus.changed
        End Set
    End Property
    Dim _manUrl As String

    Property sendEmail() As Boolean Implements BELRAVELInterfaces.IResponderEmailTemplate.sendEmail
        Get
            Return _sendEmail
        End Get
        Set(ByVal value As Boolean)
            _sendEmail = value
            Status = eStatus.changed
        End Set
    End Property
    Dim _sendEmail As Boolean

    Property sendSMS() As Boolean Implements BELRAVELInterfaces.IResponderEmailTemplate.sendSMS
        Get
            Return _sendSMS
        End Get
        Set(ByVal value As Boolean)
            _sendSMS = value
            Status = eStatus.changed
        End Set
    End Property
    Dim _sendSMS As Boolean

    Property serviceBoardID() As Integer Implements BELRAVELInterfaces.IResponderEmailTemplate.serviceBoardID
        Get
            Return _serviceBoardID
        End Get
        Set(ByVal value As Integer)
            _serviceBoardID = value
            Status = eStatus.changed
        End Set
    End Property
    Dim _serviceBoardID As Integer

    Property SMSAt() As TimeSpan Implements BELRAVELInterfaces.IResponderEmailTemplate.SMSAt
        Get
            Return _SMSAt
        End Get
        Set(ByVal value As TimeSpan)
            _SMSAt = value
            Status = eStatus.changed
        End Set
    End Property
    Dim _SMSAt As TimeSpan

    Property SMSBody() As String Implements BELRAVELInterfaces.IResponderEmailTemplate.SMSBody
        Get
            Return _SMSBody
        End Get
        Set(ByVal value As String)
            _SMSBody = value
            Status = eStatus.changed
        End Set
    End Property
    Dim _SMSBody As String

    Property conditionMsgID() As Integer Implements BELRAVELInterfaces.IResponderEmailTemplate.conditionMsgID
        Get
            Return _conditionMsgID
        End Get
        Set(ByVal value As Integer)
            _conditionMsgID = value
            Status = eStatus.changed
        End Set
    End Property
    Dim _conditionMsgID As Integer

    Property sendIfClicked() As Boolean Implements BELRAVELInterfaces.IResponderEmailTemplate.sendIfClicked
        Get
            Return _sendIfClicked
        End Get
        Set(ByVal value As Boolean)
            _sendIfClicked = value
            Status = eStatus.changed
        End Set
    End Property
    Dim _sendIfClicked As Boolean

    Property sendIfViewed() As Boolean Implements BELRAVELInterfaces.IResponderEmailTemplate.sendIfViewed
        Get
            Return _sendIfViewed
        End Get
        Set(ByVal value As Boolean)
            _sendIfViewed = value
            Status = eStatus.changed
        End Set
    End Property
    Dim _sendIfViewed As Boolean

    ''' <summary>
    ''' Creates the copy through AddNewTemplate on newParent, or on this template's own campaign
    ''' when newParent is Nothing, passing the core fields and a subject with " (copy)" appended, so
    ''' "Welcome" becomes "Welcome (copy)". The remaining channel and condition settings are then
    ''' copied through setters; display order, the deadline fields and the send dates stay as
    ''' AddNewTemplate sets them.
    ''' </summary>
    Function Duplicate(ByVal newParent As BELRAVELInterfaces.IResponderCampaign) As BELRAVELInterfaces.IResponderEmailTemplate Implements BELRAVELInterfaces.IResponderEmailTemplate.Duplicate
        Dim retVal As BELRAVELInterfaces.IResponderEmailTemplate
        ' If both newParent and Parent are Nothing, this call throws NullReferenceException.
        If (newParent Is Nothing) Then
            retVal = Me.Parent.AddNewTemplate(Me.Subject & " (copy)", Me.Body, Me.delayDays, Me.SendAt, Me.SendOn, Me.manualSend)
        Else
            retVal = newParent.AddNewTemplate(Me.Subject & " (copy)", Me.Body, Me.delayDays, Me.SendAt, Me.SendOn, Me.manualSend)
        End If

        ' These setters need AddNewTemplate to return a template; a Nothing result would throw
        ' here.
        retVal.mailboxID = Me.mailboxID
        retVal.sendEmail = Me.sendEmail
        retVal.sendSMS = Me.sendSMS
        retVal.makeVoiceCall = Me.makeVoiceCall
        retVal.SMSAt = Me.SMSAt
        retVal.CallAt = Me.CallAt
        retVal.serviceBoardID = Me.serviceBoardID
        retVal.SMSBody = Me.SMSBody
        retVal.manUrl = Me.manUrl
        retVal.machineUrl = Me.machineUrl
        retVal.conditionMsgID = Me.conditionMsgID
        retVal.sendIfClicked = Me.sendIfClicked
        retVal.sendIfViewed = Me.sendIfViewed
        ' Set after all the setters above, each of which marks the copy changed, so 1 is the
        ' status the copy keeps.
        retVal.Status = 1
        Return retVal
    End Function

    Property DeadlineDays() As Integer Implements BELRAVELInterfaces.IResponderEmailTemplate.DeadlineDays
        Get
            Return _deadlineDays
        End Get
        Set(ByVal value As Integer)
            _deadlineDays = value
            Status = eStatus.changed
        End Set
    End Property
    Dim _deadlineDays As Integer

    ''' <summary>
    ''' In the binary form this goes out through GetUtc and comes back through GetLocal, like
    ''' dtCmdSend and dtLastSent.
    ''' </summary>
    Property DeadlineTime() As Date Implements BELRAVELInterfaces.IResponderEmailTemplate.DeadlineTime
        Get
            Return _deadlineTime
        End Get
        Set(ByVal value As Date)
            _deadlineTime = value
            Status = eStatus.changed
        End Set
    End Property
    Dim _deadlineTime As Date

    Property manualSend() As Boolean Implements BELRAVELInterfaces.IResponderEmailTemplate.manualSend
        Get
            Return _manualSend
        End Get
        Set(ByVal value As Boolean)
            _manualSend = value
            Status = eStatus.changed
        End Set
    End Property
    Dim _manualSend As Boolean

    Property dtCmdSend() As Date Implements BELRAVELInterfaces.IResponderEmailTemplate.dtCmdSend
        Get
            Return _dtCmdSend
        End Get
        Set(ByVal value As Date)
            _dtCmdSend = value
            Status = eStatus.changed
        End Set
    End Property
    Dim _dtCmdSend As Date

    Property dtLastSent() As Date Implements BELRAVELInterfaces.IResponderEmailTemplate.dtLastSent
        Get
            Return _dtLastSent
        End Get
        Set(ByVal value As Date)
            _dtLastSent = value
            Status = eStatus.changed
        End Set
    End Property
    Dim _dtLastSent As Date

    ''' <summary>
    ''' The cast throws InvalidCastException for an object that is not a template. A Nothing
    ''' argument passes the cast and then fails in the typed overload when other.displayOrder is
    ''' read.
    ''' </summary>
    Public Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
        Return CompareTo(CType(obj, BELRAVELInterfaces.IResponderEmailTemplate))
    End Function

    ''' <summary>
    ''' Orders by displayOrder ascending, comparing with &lt; and &gt; rather than subtracting, so
    ''' large or negative values cannot overflow. displayOrder 2 against 5 returns -1, and equal
    ''' orders return 0.
    ''' </summary>
    Public Function CompareTo(ByVal other As BELRAVELInterfaces.IResponderEmailTemplate) As Integer Implements System.IComparable(Of BELRAVELInterfaces.IResponderEmailTemplate).CompareTo
        If displayOrder < other.displayOrder Then Return -1
        If displayOrder > other.displayOrder Then Return 1
        Return 0
    End Function
End Class
End Namespace
