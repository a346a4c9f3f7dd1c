' Holds one contact's enrollment in a responder campaign, with a per-template list of delivery
' statistics, and works out from those statistics when each scheduled template is due by email,
' call or SMS. An account is built either fresh from a campaign or from a DataRow with its
' EmailStats child rows, and both constructors finish with one statistics entry per campaign
' template. ReadFrom and WriteTo share a byte layout whose field order must stay in step. The
' scheduling members read the campaign's ScheduleTemplates, Templates and Events through Parent,
' so Parent must be set first. Any date earlier than 1/1/2000, including the default Date, counts
' as not set.
Imports BELRAVEL
Imports BELRAVEL.BELRAVELInterfaces

Namespace Responder
  ''' <summary>
  ''' Represents per-contact information
  ''' </summary>
  <Serializable()>
  Public Class ResponderAccount
    Inherits SingleBase
    Implements IResponderAccount

    ''' <summary>
    ''' One entry per template is expected; every lookup uses Find or Exists on templateID, so a
    ''' duplicate templateID would leave the later entry unseen.
    ''' </summary>
    Public EmailStats As New List(Of ResponderEmailStats)
    Private _email As String

    ''' <summary>
    ''' A new account gets a blank statistics entry for each campaign template, so the scheduling
    ''' members find an entry with default dates instead of none.
    ''' </summary>
    Public Sub New(ByVal Parent As IResponderCampaign)
      Me.Parent = Parent

      'Process all of scheduled campaign templates and add to EmailStats list of available
      For Each ET As IResponderEmailTemplate In Parent.Templates
        ' The Exists check keeps one entry per template ID even if Templates repeats an ID.
        If Not EmailStats.Exists(Function(s) s.templateID = ET.ID) Then
          Dim x As New ResponderEmailStats
          x.templateID = ET.ID
          x.isSkipped = False
          x.sentDate = Nothing
          x.smsDate = Nothing
          x.callDate = Nothing
          x.openedDate = Nothing
          x.clickCount = 0
          x.engagement = 0
          x.clientIP = ""
          EmailStats.Add(x)
        End If
      Next
      ' Resetting the cache makes the sentLast getter derive the value from EmailStats on first
      ' read.
      _sentLast = Nothing
    End Sub

    ''' <summary>
    ''' The stored child rows are loaded before the blank entries are added, so a template that
    ''' already has a row keeps its stored values and only templates without one get a blank entry.
    ''' </summary>
    Public Sub New(ByVal R As DataRow, ByVal Parent As IResponderCampaign)
      Me.Parent = Parent

      accountID = ConvertNumeric(R("accountID"))
      contactID = ConvertNumeric(R("contactID"))
      startDate = ConvertDate(R("startDate"))
      endDate = ConvertDate(R("endDate"))

      _email = ConvertString(R("email"))
      _unsubscribeDate = ConvertDate(R("unsubscribeDate"))
      _fname = ConvertString(R("fname"))
      _lname = ConvertString(R("lname"))
      For Each RE As DataRow In R.GetChildRows("EmailStats")
        Dim x As New ResponderEmailStats(RE)
        EmailStats.Add(x)
      Next
      'Process all of scheduled campaign templates and add to EmailStats list of available
      For Each ET As IResponderEmailTemplate In Parent.Templates
        If Not EmailStats.Exists(Function(s) s.templateID = ET.ID) Then
          Dim x As New ResponderEmailStats
          x.templateID = ET.ID
          x.isSkipped = False
          x.sentDate = Nothing
          x.smsDate = Nothing
          x.callDate = Nothing
          x.openedDate = Nothing
          x.clickCount = 0
          x.engagement = 0
          x.clientIP = ""
          EmailStats.Add(x)
        End If
      Next
      _sentLast = Nothing
      ' The startDate and endDate setters above mark the account Modified, so the status is reset
      ' here to show that nothing has changed since loading.
      Status = eStatus.Clean
      LoadState = eState.Loaded
    End Sub

    Private _accountID As Integer
    Public Property accountID As Integer Implements IResponderAccount.accountID
      Get
        Return _accountID
      End Get
      Set(ByVal value As Integer)
        _accountID = value
      End Set
    End Property
    Private _contactID As Integer
    ''' <summary>
    ''' The key joins the two IDs with a colon: accountID 12 and contactID 345 give "12:345". The
    ''' setter discards its value, so the key always follows the IDs.
    ''' </summary>
    Public Overrides Property UniqueKey() As String
      Set(ByVal value As String)
      End Set
      Get
        Return accountID.ToString & ":" & contactID.ToString
      End Get
    End Property
    Public Property contactID As Integer Implements IResponderAccount.contactID
      Get
        Return _contactID
      End Get
      Set(ByVal value As Integer)
        _contactID = value
      End Set
    End Property
    Private _parent As IResponderCampaign
    Public Property Parent As IResponderCampaign Implements IResponderAccount.Parent
      Get
        Return _parent
      End Get
      Set(ByVal value As IResponderCampaign)
        _parent = value
      End Set
    End Property
    ''' <summary>
    ''' Reads responder from binary stream
    ''' </summary>
    Public Sub ReadFrom(ByVal br As IO.BinaryReader, parent As IResponderCampaign) Implements IResponderAccount.ReadFrom
      _parent = parent
      Dim DetailLevel As eDetailLevel = CType(br.ReadByte, eDetailLevel)
      _accountID = br.ReadInt32
      _contactID = br.ReadInt32
      If DetailLevel <> 0 Then
        ' Dates were passed through GetUtc and ToBinary when written, so they are decoded with
        ' FromBinary and passed back through GetLocal.
        _startDate = GetLocal(DateTime.FromBinary(br.ReadInt64))
        _endDate = GetLocal(DateTime.FromBinary(br.ReadInt64))
        _email = br.ReadString
        _voicePhone = br.ReadString
        _smsPhone = br.ReadString
        _lastResponseDate = GetLocal(DateTime.FromBinary(br.ReadInt64))
        _unsubscribeDate = GetLocal(DateTime.FromBinary(br.ReadInt64))
        _realCustomer = br.ReadBoolean
        _lastChargeDate = GetLocal(DateTime.FromBinary(br.ReadInt64))
        _fname = br.ReadString
        _lname = br.ReadString
        _forcedAction = br.ReadBoolean
        ' The stream's records replace EmailStats, including the blank entries a new account has.
        EmailStats.Clear()
        ' Each record holds only templateID, isSkipped, sentDate, openedDate, clickCount,
        ' engagement and clientIP. Entries read here keep default smsDate and callDate.
        Dim cnt As Integer = br.ReadInt32
        If cnt > 0 Then
          For i = 0 To cnt - 1
            Dim x As New ResponderEmailStats
            x.templateID = br.ReadInt32
            x.isSkipped = br.ReadBoolean
            x.sentDate = GetLocal(DateTime.FromBinary(br.ReadInt64))
            x.openedDate = GetLocal(DateTime.FromBinary(br.ReadInt64))
            x.clickCount = br.ReadInt32
            x.engagement = br.ReadDouble
            x.clientIP = br.ReadString
            EmailStats.Add(x)
          Next
        End If
      End If
      ' The status is always the last field, written whether or not the detail block is present.
      Status = br.ReadInt32
    End Sub
    ''' <summary>
    ''' Writes responder to binary stream
    ''' </summary>
    Public Sub WriteTo(ByVal bw As IO.BinaryWriter, ByVal DetailLevel As eDetailLevel) Implements IResponderAccount.WriteTo
      ' The detail level is written first as one byte, so ReadFrom knows whether the detail block
      ' follows.
      bw.Write(CByte(DetailLevel))
      bw.Write(_accountID)
      bw.Write(_contactID)
      If DetailLevel <> 0 Then
        bw.Write(GetUtc(_startDate).ToBinary)
        bw.Write(GetUtc(_endDate).ToBinary)
        ' BinaryWriter.Write(String) throws on Nothing, so missing strings are written as empty
        ' strings. After a round trip they come back as "" rather than Nothing.
        If Not String.IsNullOrEmpty(_email) Then
          bw.Write(_email)
        Else
          bw.Write("")
        End If
        If Not String.IsNullOrEmpty(_voicePhone) Then
          bw.Write(_voicePhone)
        Else
          bw.Write("")
        End If
        If Not String.IsNullOrEmpty(_smsPhone) Then
          bw.Write(_smsPhone)
        Else
          bw.Write("")
        End If
        bw.Write(GetUtc(_lastResponseDate).ToBinary)
        bw.Write(GetUtc(_unsubscribeDate).ToBinary)
        bw.Write(_realCustomer)
        bw.Write(GetUtc(_lastChargeDate).ToBinary)
        If Not String.IsNullOrEmpty(_fname) Then
          bw.Write(_fname)
        Else
          bw.Write("")
        End If
        If Not String.IsNullOrEmpty(_lname) Then
          bw.Write(_lname)
        Else
          bw.Write("")
        End If
        bw.Write(_forcedAction)
        ' The count is written before the records so ReadFrom knows how many to read.
        bw.Write(EmailStats.Count)
        For Each X In EmailStats
          bw.Write(X.templateID)
          bw.Write(X.isSkipped)
          bw.Write(GetUtc(X.sentDate).ToBinary)
          bw.Write(GetUtc(X.openedDate).ToBinary)
          bw.Write(X.clickCount)
          bw.Write(X.engagement)
          If Not String.IsNullOrEmpty(X.clientIP) Then
            bw.Write(X.clientIP)
          Else
            bw.Write("")
          End If
        Next
      End If
      bw.Write(CInt(Status))
    End Sub

    Private _startDate As Date
    Public Property endDate As Date Implements IResponderAccount.endDate
      Get
        Return _endDate
      End Get
      Set(ByVal value As Date)
        _endDate = value
        Status = eStatus.Modified
      End Set
    End Property
    Private _endDate As Date
    Public Property startDate As Date Implements IResponderAccount.startDate
      Get
        Return _startDate
      End Get
      Set(ByVal value As Date)
        _startDate = value
        Status = eStatus.Modified
      End Set
    End Property
    ''' <summary>
    ''' The log's Parent is set to this account before it is returned, so callers get a log already
    ''' tied to its contact.
    ''' </summary>
    Public Overridable Function NewEmailLog() As IResponderEmailLog Implements IResponderAccount.NewEmailLog
      Dim result As IResponderEmailLog = New ResponderEmailLog
      result.Parent = Me
      Return result
    End Function

    Public Overrides ReadOnly Property IsDirty As Boolean
      Get
        If MyBase.IsDirty Then Return True
        Return False
      End Get
    End Property
    Public Function EmailClicks(ByVal T As IResponderEmailTemplate) As Integer Implements IResponderAccount.EmailClicks
      If EmailStats.Count > 0 Then
        ' A template with no entry counts as zero clicks.
        Dim x As ResponderEmailStats = EmailStats.Find(Function(s) s.templateID = T.ID)
        If x IsNot Nothing Then Return x.clickCount
      End If
      Return 0
    End Function
    Public Function EmailEngagementTime(ByVal T As IResponderEmailTemplate) As Double Implements IResponderAccount.EmailEngagementTime
      If EmailStats.Count > 0 Then
        Dim x As ResponderEmailStats = EmailStats.Find(Function(s) s.templateID = T.ID)
        If x IsNot Nothing Then Return x.engagement
      End If
      Return Nothing
    End Function
    ''' <summary>
    ''' The score is the template's word count divided by the stored engagement value. Example: 300
    ''' words and engagement 60 give 5. Engagement of 200 or more gives 0, engagement below 1 gives
    ''' 1000 and so avoids dividing by zero, and a missing entry also gives 1000.
    ''' </summary>
    Public Function EmailEngagement(ByVal T As IResponderEmailTemplate) As Double Implements IResponderAccount.EmailEngagement
      If EmailStats.Count > 0 Then
        Dim x As ResponderEmailStats = EmailStats.Find(Function(s) s.templateID = T.ID)
        If x IsNot Nothing Then
          If x.engagement >= 200 Then Return 0
          If x.engagement < 1 Then Return 1000
          Return T.GetWordCount / x.engagement
        End If
      End If
      Return 1000
    End Function
    ''' <summary>
    ''' A matching SkipMessage event takes priority over the stored flag. When one is activated for
    ''' this account, the skip is recorded in EmailStats as a side effect before returning, so later
    ''' reads of isSkipped agree.
    ''' </summary>
    Public Function EmailIsSkipped(ByVal T As IResponderEmailTemplate) As Boolean Implements IResponderAccount.EmailIsSkipped
      Dim list = Parent.Events.FindAll(Function(e) e.Action = eResponderEventAction.SkipMessage AndAlso e.ActionMessage = T.ID)
      If list IsNot Nothing AndAlso list.Count > 0 Then
        For Each R In list
          If CType(R, IResponderEvent).isActivated(Me) Then
            EmailSetIsSkipped(T, True)
            Return True
          End If
        Next
      End If
      If EmailStats.Count > 0 Then
        Dim x As ResponderEmailStats = EmailStats.Find(Function(s) s.templateID = T.ID)
        If x IsNot Nothing Then Return x.isSkipped
      End If
      Return False
    End Function
    Public Function EmailOpened(ByVal T As IResponderEmailTemplate) As Date Implements IResponderAccount.EmailOpened
      If EmailStats.Count > 0 Then
        Dim x As ResponderEmailStats = EmailStats.Find(Function(s) s.templateID = T.ID)
        If x IsNot Nothing Then Return x.openedDate
      End If
      Return Nothing
    End Function
    Public Function EmailSent(ByVal T As IResponderEmailTemplate) As Date Implements IResponderAccount.EmailSent
      If EmailStats.Count > 0 Then
        Dim x As ResponderEmailStats = EmailStats.Find(Function(s) s.templateID = T.ID)
        If x IsNot Nothing Then Return x.sentDate
      End If
      Return Nothing
    End Function

    ''' <summary>
    ''' Returns True only when this template has not been sent yet, the previous non-skipped earlier
    ''' template was sent at least delayDays ago, any condition message is satisfied, today's bit is
    ''' set in SendOn, SendAt has passed and CheckEvents allows it.
    ''' </summary>
    Public ReadOnly Property isTimeToSend(ByVal T As IResponderEmailTemplate) As Boolean Implements IResponderAccount.isTimeToSend
      Get
        If EmailStats.Count > 0 Then
          ' A recorded send for this template ends the check, so a template is never due twice.
          If EmailStats.Exists(Function(x) x.sentDate >= CDate("1/1/2000") AndAlso x.templateID = T.ID) Then Return False
          'join earlier templates to stats not skipped, sort by display order, then delay days
          Dim LastSent = From ET In Parent.ScheduleTemplates.FindAll(Function(x) x.displayOrder < T.displayOrder)
                         Join E In EmailStats.FindAll(Function(x) Not x.isSkipped) On ET.ID Equals E.templateID
                         Select template = ET, stats = E
                         Order By template.displayOrder, template.delayDays
          ' No earlier non-skipped template has an entry, so this template is first in line for
          ' the account and only the day, the time and the events decide.
          If LastSent.Count = 0 Then
            ' SendOn is a weekday bitmask indexed by DayOfWeek, with Sunday as bit 0. Example:
            ' SendOn 10 sets the Monday and Wednesday bits, so on a Tuesday 1 << 2 = 4 and 4 And
            ' 10 = 0, which gives False.
            If (1 << Now.DayOfWeek) And T.SendOn Then
              If T.SendAt <= Now.TimeOfDay Then
                If CheckEvents(T) Then
                  Return True
                End If
              End If
            End If
          Else
            ' last may not be a processed responder, find it where sent is not nullified
            Dim LastValid = LastSent.LastOrDefault
            ' The query is ordered by displayOrder, then delayDays, so the last element is the
            ' nearest earlier template. If that one has not been sent, this template waits.
            If LastValid IsNot Nothing Then
              If LastValid.stats.sentDate >= CDate("1/1/2000") Then
                'delay days have passed since last send
                If LastValid.stats.sentDate.Date.AddDays(T.delayDays) <= Now.Date Then
                  If T.conditionMsgID > 0 Then
                    ' otherwise use condition message if set to see if conditions apply
                    ' first must select the condition message that matches condition id
                    ' then check to see if msg sent in near history (before condition template)
                    ' then check for flags and matched conditions

                    Dim CondMsg = LastSent.FirstOrDefault(Function(X) X.template.ID = T.conditionMsgID)
                    ' The condition message must be among the earlier non-skipped templates with
                    ' entries. If it is not, the property returns Nothing, which reads as False.
                    If CondMsg Is Nothing Then Return Nothing ' can we find the condition message?
                    ' When both flags are set, either an open or a click is enough. Example:
                    ' sendIfViewed with an openedDate after 2000 passes even if clickCount is 0.
                    If (Not T.sendIfViewed AndAlso Not T.sendIfClicked) OrElse _
                      (T.sendIfViewed AndAlso CondMsg.stats.openedDate > CDate("1/1/2000")) OrElse _
                      (T.sendIfClicked AndAlso CondMsg.stats.clickCount > 0) Then
                      ' no conditions set, or conditions met
                      If (1 << Now.DayOfWeek) And T.SendOn Then
                        If T.SendAt <= Now.TimeOfDay Then
                          If CheckEvents(T) Then
                            Return True
                          End If
                        End If
                      End If
                    End If
                  Else
                    ' implied next is ok
                    If (1 << Now.DayOfWeek) And T.SendOn Then
                      If T.SendAt <= Now.TimeOfDay Then
                        If CheckEvents(T) Then
                          Return True
                        End If
                      End If
                    End If
                  End If
                End If
              End If
            End If
          End If
        Else
          ' This branch is reached only when the account has no statistics entries at all. Then
          ' only the template or templates with the lowest displayOrder can be due.
          Dim MinOrderID = Parent.ScheduleTemplates.Min(Function(x) x.displayOrder)
          If T.displayOrder <= MinOrderID Then
            If (1 << Now.DayOfWeek) And T.SendOn Then
              If T.SendAt <= Now.TimeOfDay Then
                If CheckEvents(T) Then
                  Return True
                End If
              End If
            End If
          End If
        End If
        Return False
      End Get
    End Property
    ''' <summary>
    ''' With no SendNext events aimed at the template, nothing blocks sending and the result is
    ''' True. Otherwise at least one of those events must be activated for this account.
    ''' </summary>
    Private Function CheckEvents(ByVal T As IResponderEmailTemplate) As Boolean
      Dim result As Boolean
      Dim events = Parent.Events.FindAll(Function(x) x.Action = eResponderEventAction.SendNext AndAlso x.ActionMessage = T.ID)
      If events.Count = 0 Then Return True
      For Each E In events
        If E.isActivated(Me) Then
          result = True
          Exit For
        End If
      Next
      Return result
    End Function

    Public ReadOnly Property SendTo As String Implements IResponderAccount.SendTo
      Get
        Return _email
      End Get
    End Property

    ''' <summary>
    ''' A missing entry is created only when the template belongs to this account's campaign,
    ''' compared by reference. Templates from another campaign are ignored and no entry is created.
    ''' </summary>
    Public Sub EmailSetIsSkipped(ByVal T As IResponderEmailTemplate, ByVal skip As Boolean) Implements IResponderAccount.EmailSetIsSkipped
      Dim x As ResponderEmailStats = EmailStats.Find(Function(s) s.templateID = T.ID)
      If x Is Nothing Then
        If T.Parent Is Parent Then
          x = New ResponderEmailStats
          x.templateID = T.ID
          x.sentDate = Nothing
          x.openedDate = Nothing
          x.clickCount = 0
          x.engagement = 0
          EmailStats.Add(x)
        Else
          Exit Sub
        End If
      End If
      x.isSkipped = skip
    End Sub

    ''' <summary>
    ''' Returns the next planned send time, or the default Date when nothing can be planned: the
    ''' campaign is paused, the account has ended, the template is already sent, or the plan cannot
    ''' be derived.
    ''' </summary>
    Public Function EmailScheduled(ByVal T As IResponderEmailTemplate) As Date Implements IResponderAccount.EmailScheduled
      If Parent.pauseDate >= CDate("1/1/2000") Then Return Nothing
      If endDate >= CDate("1/1/2000") Then Return Nothing
      If EmailStats.Count > 0 Then
        'already sent or unassigned days
        If T.SendOn = 0 Then Return Nothing
        If EmailStats.Exists(Function(x) x.sentDate >= CDate("1/1/2000") AndAlso x.templateID = T.ID) Then Return Nothing
        Dim LastSent = From ET In Parent.ScheduleTemplates.FindAll(Function(x) x.displayOrder < T.displayOrder)
                       Join E In EmailStats.FindAll(Function(x) Not x.isSkipped) On ET.ID Equals E.templateID
                       Select template = ET, stats = E
        If LastSent.Count = 0 Then
          '1st one to send
          Dim NewSendDate = Now.Date.Add(T.SendAt)
          While (1 << NewSendDate.DayOfWeek And T.SendOn) = 0
            NewSendDate = NewSendDate.Date.AddDays(1).Add(T.SendAt)
          End While
          Return NewSendDate
        Else
          ' Sorting descending and taking First picks the nearest earlier template: highest
          ' displayOrder, and among ties the largest delayDays.
          Dim LastTmpl = (From J In LastSent Order By J.template.displayOrder Descending, J.template.delayDays Descending).First.template
          Dim lastSend = EmailSent(LastTmpl)
          ' If the previous template is unsent, its own planned date is used, found recursively.
          ' Each step moves to a lower displayOrder, so the recursion ends at the first template.
          ' An unplannable predecessor makes this template unplannable too.
          If lastSend < CDate("1/1/2000") Then lastSend = EmailScheduled(LastTmpl)
          If lastSend < CDate("1/1/2000") Then Return Nothing
          ' Example: previous send on a Monday at 14:30, delayDays 3 and SendAt 09:00 give
          ' Thursday 09:00, which then moves forward until its day is allowed by SendOn.
          Dim NewSendDate = lastSend.Date.AddDays(T.delayDays).Add(T.SendAt)
          While (1 << NewSendDate.DayOfWeek And T.SendOn) = 0
            NewSendDate = NewSendDate.Date.AddDays(1).Add(T.SendAt)
          End While
          Return NewSendDate
        End If
      Else
        Dim MinOrderID = Parent.ScheduleTemplates.Min(Function(x) x.displayOrder)
        If T.displayOrder <= MinOrderID Then
          Dim NewSendDate = Now.Date.Add(T.SendAt)
          While (1 << NewSendDate.DayOfWeek And T.SendOn) = 0
            NewSendDate = NewSendDate.Date.AddDays(1).Add(T.SendAt)
          End While
          Return NewSendDate
        End If
      End If
      Return Nothing
    End Function
    Private _lastResponseDate As Date
    Public ReadOnly Property isResponded As Boolean Implements IResponderAccount.isResponded
      Get
        ' A response counts only when the date is on or after 1/1/2000, so the default Date reads
        ' as no response.
        Return _lastResponseDate >= CDate("1/1/2000")
      End Get
    End Property
    Public Property lastResponseDate As Date Implements IResponderAccount.lastResponseDate
      Get
        Return _lastResponseDate
      End Get
      Set(ByVal value As Date)
        _lastResponseDate = value
        Status = eStatus.Modified
      End Set
    End Property
    Private _unsubscribeDate As Date
    Public Property unsubscribeDate As Date Implements IResponderAccount.unsubscribeDate
      Get
        Return _unsubscribeDate
      End Get
      Set(ByVal value As Date)
        _unsubscribeDate = value
        Status = eStatus.Modified
      End Set
    End Property
    ''' <summary>
    ''' The source must be a ResponderAccount, or the CType cast throws. An entry matching both
    ''' templateID and clientIP is replaced. The source's stats objects themselves are added, so
    ''' both accounts then hold the same instances, and later changes to one show in the other.
    ''' </summary>
    Public Sub CopyStats(ByVal from As IResponderAccount) Implements IResponderAccount.CopyStats
      For Each X In CType(from, ResponderAccount).EmailStats
        Dim Y = EmailStats.Find(Function(s) s.templateID = X.templateID And s.clientIP = X.clientIP)
        If Y IsNot Nothing Then
          EmailStats.Remove(Y)
        End If
        EmailStats.Add(X)
      Next
    End Sub

    ''' <summary>
    ''' Works like isTimeToSend, but a recorded callDate marks the template as done and CallAt sets
    ''' the hour. There is no condition message and no event check, and the previous template's
    ''' sentDate, not its callDate, still drives the delay.
    ''' </summary>
    Public ReadOnly Property isTimeToCall(ByVal T As IResponderEmailTemplate) As Boolean Implements IResponderAccount.isTimeToCall
      Get
        If EmailStats.Count > 0 Then
          If EmailStats.Exists(Function(x) x.callDate >= CDate("1/1/2000") AndAlso x.templateID = T.ID) Then Return False
          'join earlier templates to stats not skipped, sort by display order, then delay days
          Dim LastSent = From ET In Parent.ScheduleTemplates.FindAll(Function(x) x.displayOrder < T.displayOrder)
                         Join E In EmailStats.FindAll(Function(x) Not x.isSkipped) On ET.ID Equals E.templateID
                         Select template = ET, stats = E
                         Order By template.displayOrder, template.delayDays
          If LastSent.Count = 0 Then
            If (1 << Now.DayOfWeek) And T.SendOn Then
              If T.CallAt <= Now.TimeOfDay Then
                Return True
              End If
            End If
          Else
            ' last may not be a processed responder, find it where sent is not nullified
            Dim LastValid = LastSent.LastOrDefault
            If LastValid IsNot Nothing Then
              If LastValid.stats.sentDate >= CDate("1/1/2000") Then
                'delay days have passed since last send
                If LastValid.stats.sentDate.Date.AddDays(T.delayDays) <= Now.Date Then
                  If (1 << Now.DayOfWeek) And T.SendOn Then
                    If T.CallAt <= Now.TimeOfDay Then
                      Return True
                    End If
                  End If
                End If
              End If
            End If
          End If
        Else
          Dim MinOrderID = Parent.ScheduleTemplates.Min(Function(x) x.displayOrder)
          If T.displayOrder <= MinOrderID Then
            If (1 << Now.DayOfWeek) And T.SendOn Then
              If T.CallAt <= Now.TimeOfDay Then
                Return True
              End If
            End If
          End If
        End If
        Return False
      End Get
    End Property
    ''' <summary>
    ''' Same scheme as isTimeToCall, with smsDate marking the template as done and SMSAt setting the
    ''' hour. Eligibility still follows the previous template's email sentDate.
    ''' </summary>
    Public ReadOnly Property isTimeToSMS(ByVal T As IResponderEmailTemplate) As Boolean Implements IResponderAccount.isTimeToSMS
      Get
        If EmailStats.Count > 0 Then
          If EmailStats.Exists(Function(x) x.smsDate >= CDate("1/1/2000") AndAlso x.templateID = T.ID) Then Return False
          'join earlier templates to stats not skipped, sort by display order, then delay days
          Dim LastSent = From ET In Parent.ScheduleTemplates.FindAll(Function(x) x.displayOrder < T.displayOrder)
                         Join E In EmailStats.FindAll(Function(x) Not x.isSkipped) On ET.ID Equals E.templateID
                         Select template = ET, stats = E
                         Order By template.displayOrder, template.delayDays
          If LastSent.Count = 0 Then
            If (1 << Now.DayOfWeek) And T.SendOn Then
              If T.SMSAt <= Now.TimeOfDay Then
                Return True
              End If
            End If
          Else
            ' last may not be a processed responder, find it where sent is not nullified
            Dim LastValid = LastSent.LastOrDefault
            If LastValid IsNot Nothing Then
              If LastValid.stats.sentDate >= CDate("1/1/2000") Then
                'delay days have passed since last send
                If LastValid.stats.sentDate.Date.AddDays(T.delayDays) <= Now.Date Then
                  If (1 << Now.DayOfWeek) And T.SendOn Then
                    If T.SMSAt <= Now.TimeOfDay Then
                      Return True
                    End If
                  End If
                End If
              End If
            End If
          End If
        Else
          Dim MinOrderID = Parent.ScheduleTemplates.Min(Function(x) x.displayOrder)
          If T.displayOrder <= MinOrderID Then
            If (1 << Now.DayOfWeek) And T.SendOn Then
              If T.SMSAt <= Now.TimeOfDay Then
                Return True
              End If
            End If
          End If
        End If
        Return False
      End Get
    End Property
    Private _smsPhone As String
    Public ReadOnly Property smsPhone As String Implements IResponderAccount.smsPhone
      Get
        Return _smsPhone
      End Get
    End Property
    Private _voicePhone As String
    Public ReadOnly Property voicePhone As String Implements IResponderAccount.voicePhone
      Get
        Return _voicePhone
      End Get
    End Property
    Private _realCustomer As Boolean
    Public ReadOnly Property isRealCustomer As Boolean Implements IResponderAccount.isRealCustomer
      Get
        Return _realCustomer
      End Get
    End Property
    Private _lastChargeDate As Date
    Public ReadOnly Property lastChargeDate As Date Implements IResponderAccount.lastChargeDate
      Get
        Return _lastChargeDate
      End Get
    End Property
    Private _fname As String
    Public ReadOnly Property FName As String Implements IResponderAccount.FName
      Get
        Return _fname
      End Get
    End Property
    Private _lname As String
    Public ReadOnly Property LName As String Implements IResponderAccount.LName
      Get
        Return _lname
      End Get
    End Property
    Private _sentLast As Date
    ''' <summary>
    ''' The value is derived and cached only when every statistics entry has a sentDate on or after
    ''' 1/1/2000. The latest of those dates is used, so entries sent on day 3 and day 7 give day 7.
    ''' While any entry is unsent, the getter keeps returning the unset value and tries again on the
    ''' next read.
    ''' </summary>
    Public Property sentLast As Date Implements IResponderAccount.sentLast
      Get
        If _sentLast < CDate("1/1/2000") Then
          If EmailStats IsNot Nothing AndAlso EmailStats.Count > 0 Then
            If EmailStats.FirstOrDefault(Function(x) x.sentDate < CDate("1/1/2000")) Is Nothing Then
              _sentLast = EmailStats.Max(Function(x) x.sentDate)
            End If
          End If
        End If
        Return _sentLast
      End Get
      Set(ByVal value As Date)
        _sentLast = value
        Status = eStatus.Modified
      End Set
    End Property
    Private _forcedAction As Boolean
    Public Property ForcedAction As Boolean Implements IResponderAccount.ForcedAction
      Get
        Return _forcedAction
      End Get
      Set(ByVal value As Boolean)
        _forcedAction = value
        Status = eStatus.Modified
      End Set
    End Property
  End Class
End Namespace
