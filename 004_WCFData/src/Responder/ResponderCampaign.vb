' Holds one campaign's settings, its email templates, events and enrolled accounts, and the raw
' statistics rows behind its per-template counts. An instance is filled either from a DataRow and
' its related child rows, or by ReadFrom from a stream produced by WriteTo. Those two methods must
' keep the same field order, and the leading detail byte decides whether scalar fields are
' present. Most setters mark Status Changed, and IsDirty also checks every child. New templates
' and events get negative IDs that ReadFrom swaps for incoming IDs when a child's oldID matches
' one of them.
Imports BELRAVEL
Imports BELRAVEL.BELRAVELInterfaces
Namespace Responder
<Serializable()> _
Public Class ResponderCampaign
	Inherits SingleBase
	Implements IResponderCampaign
	Public Sub New()

	End Sub
	''' <summary>
	''' Fields are assigned through their property setters, most of which flip Status to Changed, so
	''' the state is reset once loading ends. GetChildRows takes a relation name and throws
	''' ArgumentException when the row's DataSet has no relation with that name, so all five
	''' relations must exist.
	''' </summary>
	Public Sub New(ByVal R As DataRow)
		ID = ConvertNumeric(R("id"))
		Name = ConvertString(R("name"))
		mailboxID = ConvertNumeric(R("mailboxID"))
		pauseDate = ConvertDate(R("pauseDate"))
		RedirectDomain = ConvertString(R("redirectDomain"))
		OpenTracking = ConvertBoolean(R("openTracking"))
		LinkTracking = ConvertBoolean(R("linkTracking"))
		EmailTracking = ConvertBoolean(R("emailTracking"))
		EngagementTracking = ConvertBoolean(R("engagementTracking"))
		SkipOnResponse = ConvertBoolean(R("skipOnResponse"))
		SkipRealCustomers = ConvertBoolean(R("skipRealCustomers"))
		IncludeUnsubscribe = ConvertBoolean(R("includeUnsubscribe"))
		UnsubscribeUrl = ConvertString(R("unsubscribeUrl"))
		UnsubscribeAnchorText = ConvertString(R("unsubscribeAnchorText"))
		smsFrom = ConvertString( R("smsFrom"))
		callFrom = ConvertString(R("callFrom"))
		SkipOnNewCharge = ConvertBoolean(R("skipOnNewCharge"))
		NotAddPreviouslyAdded = ConvertBoolean(R("notAddPreviouslyAdded"))
		' The unsubscribe HTML is kept in its decoded form; WriteTo sends it without re-encoding.
		UnsubscribeHtml = DecodeHTML(ConvertString(R("unsubscribeHtml")))
		ArchiveDate = ConvertDate(R("archiveDate"))
		' These two counts have read-only properties, so they are written to their backing fields
		' directly.
		_ContactCount = ConvertNumeric(R("ContactCount"))
		_UnsubscribeCount = ConvertNumeric(R("UnsubscribeCount"))
		' Each child gets this campaign as its parent through its constructor.
		For Each r2 As DataRow In R.GetChildRows("EmailTemplates")
			Dim E As New ResponderEmailTemplate(r2, Me)
			_templates.Add(E)
		Next
		' The order comes from whatever comparison the template type supplies; ScheduleTemplates
		' and ManualTemplates keep this order because FindAll preserves it.
		_templates.Sort()
		For Each r2 As DataRow In R.GetChildRows("Events")
			Dim V As New ResponderEvent(r2, Me)
			Events.Add(V)
		Next

		For Each r2 As DataRow In R.GetChildRows("Accounts")
			Dim A As New ResponderAccount(r2, Me)
			Accounts.Add(A)
		Next
		' Kept as raw rows: the Email* statistics functions read Activity, and neither list is
		' serialized by WriteTo.
		_accountActivity.AddRange(R.GetChildRows("AccountStats"))
		_activity.AddRange(R.GetChildRows("EmailStats"))
		' Must come after every setter call above, or a freshly loaded campaign would report
		' itself as changed.
		Status = eStatus.Unchanged
		LoadState = eState.Full
	End Sub
	''' <summary>
	''' Derived from ID, so the key changes when ReadFrom replaces a temporary negative ID.
	''' Assigning to it has no effect.
	''' </summary>
	Public Overrides Property UniqueKey() As String
		Get
			Return ID.ToString
		End Get
		Set(ByVal value As String)

		End Set
	End Property
#Region " IResponderCampaign Implementation "
	Private _accountActivity As New List(Of System.Data.DataRow)
	Public ReadOnly Property AccountActivity() As System.Collections.Generic.List(Of System.Data.DataRow) Implements BELRAVELInterfaces.IResponderCampaign.AccountActivity
		Get
			Return _accountActivity
		End Get
	End Property

	Private _ID As Integer
	''' <summary>
	''' Unlike most setters here, ID and oldID leave Status untouched.
	''' </summary>
	Public Property ID() As Integer Implements BELRAVELInterfaces.IResponderCampaign.ID
		Get
			Return _ID
		End Get
		Set(ByVal value As Integer)
			_ID = value
		End Set
	End Property

	Private _Name As String = ""
	Public Property Name() As String Implements BELRAVELInterfaces.IResponderCampaign.Name
		Get
			Return _Name
		End Get
		Set(ByVal value As String)
			_Name = value
			Status = eStatus.Changed
		End Set
	End Property
	Private _templates As New List(Of IResponderEmailTemplate)
	Public ReadOnly Property Templates() As System.Collections.Generic.List(Of BELRAVELInterfaces.IResponderEmailTemplate) Implements BELRAVELInterfaces.IResponderCampaign.Templates
		Get
			Return _templates
		End Get
	End Property
	''' <summary>
	''' FindAll returns a new list on each call, so adding to or removing from it does not change
	''' Templates.
	''' </summary>
	Public ReadOnly Property ScheduleTemplates() As System.Collections.Generic.List(Of BELRAVELInterfaces.IResponderEmailTemplate) Implements BELRAVELInterfaces.IResponderCampaign.ScheduleTemplates
		Get
			Return _templates.FindAll(Function(x) x.manualSend = False)
		End Get

	End Property
	Public ReadOnly Property ManualTemplates() As List(Of IResponderEmailTemplate) Implements IResponderCampaign.ManualTemplates
		Get
			Return _templates.FindAll(Function(x) x.manualSend)
		End Get

	End Property
	Private _events As New List(Of IResponderEvent)
	Public ReadOnly Property Events() As System.Collections.Generic.List(Of BELRAVELInterfaces.IResponderEvent) Implements BELRAVELInterfaces.IResponderCampaign.Events
		Get
			Return _events
		End Get
	End Property

	''' <summary>
	''' The layout is: detail byte, ID, oldID, the scalar block unless the level is Minimal, three
	''' counted child lists (templates, accounts, events), then Status. BinaryWriter.Write(String)
	''' throws on Nothing, which is why most strings are replaced by "" before writing.
	''' </summary>
	Public Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As eDetailLevel) Implements BELRAVELInterfaces.IResponderCampaign.WriteTo
		bw.Write(CByte(DetailLevel))
		bw.Write(_ID)
		bw.Write(_oldID)
		If DetailLevel <> eDetailLevel.Minimal Then
			If String.IsNullOrEmpty(_Name) Then
				bw.Write("")
			Else
				bw.Write(_Name)
			End If
			bw.Write(_mailboxID)
			' ToBinary keeps the DateTime Kind, so pauseDate round-trips as stored. ArchiveDate
			' instead goes through GetUtc here and GetLocal on read.
			bw.Write(_pauseDate.ToBinary)
			If String.IsNullOrEmpty(_redirectDomain) Then
				bw.Write("")
			Else
				bw.Write(_redirectDomain)
			End If
			bw.Write(_openTracking)
			bw.Write(_linkTracking)
			bw.Write(_emailTracking)
			bw.Write(_engagementTracking)
			bw.Write(_skipOnResponse)
			bw.Write(_skipRealCustomers)
			bw.Write(_includeUnsubscribe)
			If String.IsNullOrEmpty(_unsubscribeUrl) Then
				bw.Write("")
			Else
				bw.Write(_unsubscribeUrl)
			End If
			If String.IsNullOrEmpty(_unsubscribeAnchorText) Then
				bw.Write("")
			Else
				bw.Write(_unsubscribeAnchorText)
			End If
			If String.IsNullOrEmpty(_smsFrom) Then
				bw.Write("")
			Else
				bw.Write(_smsFrom)
			End If
			If String.IsNullOrEmpty(_callFrom) Then
				bw.Write("")
			Else
				bw.Write(_callFrom)
			End If
			bw.Write(_skipOnNewCharge)
			bw.Write(_notAddPreviouslyAdded)
			bw.Write(_unsubscribeHtml)
			bw.Write(_ContactCount)
			bw.Write(_UnsubscribeCount)
			bw.Write(GetUtc(_ArchiveDate).ToBinary)
		End If
		Dim tList As List(Of IResponderEmailTemplate)
		' At Changes level only dirty children are sent. The count is written first so the reader
		' knows how many child records follow.
		If DetailLevel = eDetailLevel.Changes Then
			tList = New List(Of IResponderEmailTemplate)
			For Each T As IResponderEmailTemplate In Templates
				If T.IsDirty Then tList.Add(T)
			Next
		Else
			' This is the live Templates list, not a copy.
			tList = Templates
		End If
		bw.Write(tList.Count)
		For Each T As IResponderEmailTemplate In tList
			T.WriteTo(bw, DetailLevel)
		Next
		Dim aList As List(Of IResponderAccount)
		If DetailLevel = eDetailLevel.Changes Then
			aList = New List(Of IResponderAccount)
			For Each T As IResponderAccount In Accounts
				If T.IsDirty Then aList.Add(T)
			Next
		Else
			aList = Accounts
		End If
		bw.Write(aList.Count)
		For Each E As IResponderAccount In aList
			E.WriteTo(bw, DetailLevel)
		Next
		Dim eList As List(Of IResponderEvent)
		If DetailLevel = eDetailLevel.Changes Then
			eList = New List(Of IResponderEvent)
			For Each T As IResponderEvent In Events
				If T.IsDirty Then eList.Add(T)
			Next
		Else
			eList = Events
		End If
		bw.Write(eList.Count)
		For Each E As IResponderEvent In eList
			E.WriteTo(bw, DetailLevel)
		Next
		' ReadFrom reads this back with ReadInt32 as the very last value.
		bw.Write(Status)
	End Sub

	''' <summary>
	''' Matches each incoming child to one already held. A matched item marked Deleted is removed.
	''' Otherwise it takes the incoming ID and oldID and becomes Unchanged, and the rest of the
	''' freshly read object is discarded. An unmatched child is appended. For example, a local
	''' template with ID -1 meets incoming ID 57 with oldID -1: it becomes ID 57, oldID -1,
	''' Unchanged.
	''' </summary>
	Public Sub ReadFrom(ByVal br As System.IO.BinaryReader) Implements BELRAVELInterfaces.IResponderCampaign.ReadFrom
		' The byte is converted implicitly to the enum. At Minimal level the scalar fields below
		' keep their current values.
		Dim DetailLevel As eDetailLevel = br.ReadByte	'detail level
		_ID = br.ReadInt32
		_oldID = br.ReadInt32
		If DetailLevel <> eDetailLevel.Minimal Then
			_Name = br.ReadString
			_mailboxID = br.ReadInt32
			_pauseDate = DateTime.FromBinary(br.ReadInt64)
			_redirectDomain = br.ReadString
			_openTracking = br.ReadBoolean
			_linkTracking = br.ReadBoolean
			_emailTracking = br.ReadBoolean
			_engagementTracking = br.ReadBoolean
			_skipOnResponse = br.ReadBoolean
			_skipRealCustomers = br.ReadBoolean
			_includeUnsubscribe = br.ReadBoolean
			_unsubscribeUrl = br.ReadString
			_unsubscribeAnchorText = br.ReadString
			_smsFrom = br.ReadString
			_callFrom = br.ReadString
			_skipOnNewCharge = br.ReadBoolean
			_notAddPreviouslyAdded = br.ReadBoolean
			_unsubscribeHtml = br.ReadString
			_ContactCount = br.ReadInt32
			_UnsubscribeCount = br.ReadInt32
			_ArchiveDate = GetLocal(DateTime.FromBinary(br.ReadInt64))
		End If
		Dim cx As Integer = br.ReadInt32
		' A zero count skips the loop; the next Int32 is the account count.
		If cx > 0 Then
			For x As Integer = 0 To cx - 1
				Dim T As IResponderEmailTemplate = NewTemplate()
				T.ReadFrom(br, Me)
				' Incoming oldID is compared with local ID, which is how a temporary negative ID
				' finds its replacement.
				Dim eT = _templates.Find(Function(r) r.ID = T.oldID)
				If eT IsNot Nothing Then
					If eT.Status = eStatus.Deleted Then
						_templates.Remove(eT)
					Else
						eT.oldID = T.oldID
						eT.ID = T.ID
						eT.Status = eStatus.Unchanged
					End If
				Else
					_templates.Add(T)
				End If
			Next
		End If

		cx = br.ReadInt32
		If cx > 0 Then
			For x As Integer = 0 To cx - 1
				Dim E As IResponderAccount = NewAccount()
				E.ReadFrom(br, Me)
				' Accounts have no ID remap: they match on the accountID and contactID pair, and a
				' match only has its Status reset.
				Dim eE = _accounts.Find(Function(iE) iE.accountID = E.accountID AndAlso iE.contactID = E.contactID)
				If eE Is Nothing Then
					_accounts.Add(E)
				Else
					If eE.Status = eStatus.Deleted Then
						_accounts.Remove(eE)
					Else
						eE.Status = eStatus.Unchanged
					End If
				End If
			Next
		End If
		' Events are reconciled the same way as templates, by oldID against local ID.
		cx = br.ReadInt32
		If cx > 0 Then
			For x As Integer = 0 To cx - 1
				Dim E As IResponderEvent = NewEvent()
				E.ReadFrom(br, Me)
				Dim eE = _events.Find(Function(iE) iE.ID = E.oldID)
				If eE Is Nothing Then
					_events.Add(E)
				Else
					If eE.Status = eStatus.Deleted Then
						_events.Remove(eE)
					Else
						eE.oldID = E.oldID
						eE.ID = E.ID
						eE.Status = eStatus.Unchanged
					End If

				End If
			Next
		End If
		' Read last, after the children, so the campaign's own status is whatever the stream
		' carried, regardless of the child merges above.
		Status = br.ReadInt32
	End Sub
	Private _oldID As Integer
	Public Property oldID() As Integer Implements BELRAVELInterfaces.IResponderCampaign.oldID
		Get
			Return _oldID
		End Get
		Set(ByVal value As Integer)
			_oldID = value
		End Set
	End Property

	''' <summary>
	''' True when the campaign itself or any template, account or event is dirty. Changes-level
	''' WriteTo uses the same per-child IsDirty to pick what to send.
	''' </summary>
	Public Overrides ReadOnly Property IsDirty() As Boolean
		Get
			If MyBase.IsDirty Then Return True
			If Templates.Exists(Function(x) x.IsDirty) Then Return True
			If Accounts.Exists(Function(x) x.IsDirty) Then Return True
			If Events.Exists(Function(x) x.IsDirty) Then Return True
			Return False
		End Get
	End Property
	Private _mailboxID As Integer
	Public Property mailboxID() As Integer Implements BELRAVELInterfaces.IResponderCampaign.mailboxID
		Get
			Return _mailboxID
		End Get
		Set(ByVal value As Integer)
			_mailboxID = value
			Status = eStatus.Changed
		End Set
	End Property
	Private _pauseDate As Date
	Public Property pauseDate() As Date Implements BELRAVELInterfaces.IResponderCampaign.pauseDate
		Get
			Return _pauseDate
		End Get
		Set(ByVal value As Date)
			_pauseDate = value
			Status = eStatus.Changed
		End Set
	End Property
    ''' <summary>
    ''' endDate is set to DateTime.MinValue and Status to Added. The account appears in the
    ''' Changes-level output because it is dirty.
    ''' </summary>
    Public Function AddNewAccount(accountID As Integer, contactID As Integer, startDate As DateTime) As BELRAVELInterfaces.IResponderAccount Implements BELRAVELInterfaces.IResponderCampaign.AddNewAccount
        Dim A As New ResponderAccount(Me)
        A.Parent = Me
        A.accountID = accountID
        A.contactID = contactID
        A.startDate = startDate
        A.endDate = DateTime.MinValue
        A.Status = eStatus.Added
        Accounts.Add(A)
        Return A
    End Function

    ''' <summary>
    ''' displayOrder is numbered within the new template's own group, manual or scheduled. For
    ''' example, scheduled orders 1, 2 and 5 give 6. An empty group leaves the template's default
    ''' order.
    ''' </summary>
    Public Function AddNewTemplate(subject As String, body As String, delayDays As Integer, sendAt As System.TimeSpan, sendOn As eDayFlags, manualSend As Boolean) As BELRAVELInterfaces.IResponderEmailTemplate Implements BELRAVELInterfaces.IResponderCampaign.AddNewTemplate
        Dim E As New ResponderEmailTemplate()
        E.Body = body
        E.delayDays = delayDays
        Dim tList As List(Of IResponderEmailTemplate)
        If manualSend Then
            tList = ManualTemplates
            If tList.Count > 0 Then
                E.displayOrder = tList.Max(Function(x) x.displayOrder) + 1
            End If
        Else
            tList = ScheduleTemplates
            If tList.Count > 0 Then
                E.displayOrder = tList.Max(Function(x) x.displayOrder) + 1
            End If
        End If

        ' A temporary ID one below the lowest existing ID. For example, IDs 10, -1 and -2 give -3.
        E.ID = If(Templates.Count > 0, Templates.Min(Function(x) x.ID) - 1, -1)
        E.Parent = Me
        E.SendAt = sendAt
        E.SendOn = sendOn
        E.Status = eStatus.Added
        E.Subject = subject
        E.manualSend = manualSend
        ' When every existing ID is positive (say 4 and 7), the minimum minus one is 3, so the ID
        ' is forced to -1. Temporary IDs therefore stay negative and cannot collide with stored
        ' ones.
        If E.ID >= 0 Then E.ID = -1
        Templates.Add(E)
        Return E
    End Function

    Public Function AddNewEvent(condition As eResponderEventCondition, conditionMessage As Integer, action As eResponderEventAction, actionMessage As Integer, actionAutoresponder As Integer) As BELRAVELInterfaces.IResponderEvent Implements BELRAVELInterfaces.IResponderCampaign.AddNewEvent
        Dim E As New ResponderEvent(Me)
        ' Same temporary-ID scheme as templates: for example, event IDs 8 and 12 give 7, which the
        ' next line turns into -1.
        E.ID = If(Events.Count > 0, Events.Min(Function(x) x.ID) - 1, -1)
        If E.ID >= 0 Then E.ID = -1
        E.Condition = condition
        E.ConditionMessage = conditionMessage
        E.Action = action
        E.ActionMessage = actionMessage
        E.ActionAutoresponder = actionAutoresponder
        E.Status = eStatus.Added
        Events.Add(E)
        Return E
    End Function
    ''' <summary>
    ''' The three parameterless factories are what ReadFrom calls to create child objects, so an
    ''' overriding subclass controls the child types deserialized into this campaign.
    ''' </summary>
    Public Overridable Function NewAccount() As IResponderAccount Implements IResponderCampaign.NewAccount
        Dim E As New ResponderAccount(Me)
        E.Parent = Me
        Return E
    End Function
    Public Overridable Function NewTemplate() As IResponderEmailTemplate Implements IResponderCampaign.NewTemplate
        Dim E As New ResponderEmailTemplate
        E.Parent = Me
        Return E
    End Function
    Public Overridable Function NewEvent() As IResponderEvent Implements IResponderCampaign.NewEvent
        Dim E As New ResponderEvent(Me)
        E.Parent = Me
        Return E
    End Function
    ''' <summary>
    ''' Parent is not set explicitly here; only the constructor receives the campaign.
    ''' </summary>
    Public Overridable Function NewEvent(R As DataRow) As IResponderEvent Implements IResponderCampaign.NewEvent
        Dim E As New ResponderEvent(R, Me)
        Return E
    End Function
    ''' <summary>
    ''' Sums clickcount over the activity rows of T. Val turns null or non-numeric text into 0, and CInt
    ''' rounds fractional values.
    ''' </summary>
    Public Function EmailClicks(ByVal T As IResponderEmailTemplate) As Integer Implements IResponderCampaign.EmailClicks
        Dim iSum As Integer = 0
        ' Scans every activity row on each call and keeps those whose templateID converts to the
        ' template's ID.
        For Each R As DataRow In Activity.FindAll(Function(x) ConvertNumeric(x("templateID")) = T.ID)
            iSum += CInt(Val(R("clickcount").ToString))
        Next
        Return iSum
    End Function
    ''' <summary>
    ''' Sums the engagement column as Double, so fractional values are kept. Val turns null or
    ''' non-numeric text into 0.
    ''' </summary>
    Public Function EmailEngagement(ByVal T As IResponderEmailTemplate) As Double Implements IResponderCampaign.EmailEngagement
        Dim dSum As Double = 0
        For Each R As DataRow In Activity.FindAll(Function(x) ConvertNumeric(x("templateID")) = T.ID)
            dSum += Val(R("engagement").ToString)
        Next
        Return dSum
    End Function
    Public Function EmailOpened(ByVal T As IResponderEmailTemplate) As Integer Implements IResponderCampaign.EmailOpened
        Dim iOpened As Integer = 0
        For Each R As DataRow In Activity.FindAll(Function(x) ConvertNumeric(x("templateID")) = T.ID)
            ' Null opened dates and dates on or before 1 Jan 2000 are not counted; each remaining
            ' row adds one.
            If R("openedDate") IsNot DBNull.Value Then
                If CDate(R("openedDate")) > #1/1/2000# Then iOpened += 1
            End If
        Next
        Return iOpened
    End Function
    ''' <summary>
    ''' Counts sent rows with the same rule as EmailOpened, using sentDate.
    ''' </summary>
    Public Function EmailSent(ByVal T As IResponderEmailTemplate) As Integer Implements IResponderCampaign.EmailSent
        Dim iSent As Integer = 0
        For Each R As DataRow In Activity.FindAll(Function(x) ConvertNumeric(x("templateID")) = T.ID)
            If R("sentDate") IsNot DBNull.Value Then
                If CDate(R("sentDate")) > #1/1/2000# Then iSent += 1
            End If
        Next
        Return iSent
    End Function
    Private _engagementTracking As Boolean
    Public Property EngagementTracking() As Boolean Implements BELRAVELInterfaces.IResponderCampaign.EngagementTracking
        Get
            Return _engagementTracking
        End Get
        Set(ByVal value As Boolean)
            _engagementTracking = value
            Status = eStatus.Changed
        End Set
    End Property
    Private _linkTracking As Boolean
    Public Property LinkTracking() As Boolean Implements BELRAVELInterfaces.IResponderCampaign.LinkTracking
        Get
            Return _linkTracking
        End Get
        Set(ByVal value As Boolean)
            _linkTracking = value
            Status = eStatus.Changed
        End Set
    End Property
    Private _openTracking As Boolean
    Public Property OpenTracking() As Boolean Implements BELRAVELInterfaces.IResponderCampaign.OpenTracking
        Get
            Return _openTracking
        End Get
        Set(ByVal value As Boolean)
            _openTracking = value
            Status = eStatus.Changed
        End Set
    End Property
    Private _redirectDomain As String = ""
    Public Property RedirectDomain() As String Implements BELRAVELInterfaces.IResponderCampaign.RedirectDomain
        Get
            Return _redirectDomain
        End Get
        Set(ByVal value As String)
            _redirectDomain = value
            Status = eStatus.Changed
        End Set
    End Property
    Private _skipOnResponse As Boolean
    Public Property SkipOnResponse() As Boolean Implements BELRAVELInterfaces.IResponderCampaign.SkipOnResponse
        Get
            Return _skipOnResponse
        End Get
        Set(ByVal value As Boolean)
            _skipOnResponse = value
            Status = eStatus.Changed
        End Set
    End Property
    Private _unsubscribeUrl As String = ""

    Public Property UnsubscribeUrl() As String Implements BELRAVELInterfaces.IResponderCampaign.UnsubscribeUrl
        Get
            Return _unsubscribeUrl
        End Get
        Set(ByVal value As String)
            _unsubscribeUrl = value
            Status = eStatus.Changed
        End Set
    End Property

#End Region

    Private _callFrom As String = ""
    Public Property callFrom() As String Implements IResponderCampaign.callFrom
        Get
            Return _callFrom
        End Get
        Set(ByVal value As String)
            _callFrom = value
            Status = eStatus.Changed
        End Set
    End Property

    Private _smsFrom As String = ""
    Public Property smsFrom() As String Implements IResponderCampaign.smsFrom
        Get
            Return _smsFrom
        End Get
        Set(ByVal value As String)
            _smsFrom = value
            Status = eStatus.Changed
        End Set
    End Property

    Private _skipRealCustomers As Boolean
	Public Property SkipRealCustomers() As Boolean Implements BELRAVELInterfaces.IResponderCampaign.SkipRealCustomers
		Get
			Return _skipRealCustomers
		End Get
		Set(ByVal value As Boolean)
			_skipRealCustomers = value
			Status = eStatus.Changed
		End Set
	End Property

	''' <summary>
	''' Returns an empty string for a campaign whose name was never set, since _Name starts as "".
	''' </summary>
	Public Overrides Function ToString() As String
		Return Name
	End Function


	Private _includeUnsubscribe As Boolean

	Public Property IncludeUnsubscribe() As Boolean Implements BELRAVELInterfaces.IResponderCampaign.IncludeUnsubscribe
		Get
			Return _includeUnsubscribe
		End Get
		Set(ByVal value As Boolean)
			_includeUnsubscribe = value
			Status = eStatus.Changed
		End Set
	End Property


	Private _unsubscribeAnchorText As String = ""

	Public Property UnsubscribeAnchorText() As String Implements BELRAVELInterfaces.IResponderCampaign.UnsubscribeAnchorText
		Get
			Return _unsubscribeAnchorText
		End Get
		Set(ByVal value As String)
			_unsubscribeAnchorText = value
			Status = eStatus.Changed
		End Set
	End Property

	Private _skipOnNewCharge As Boolean

	Public Property SkipOnNewCharge() As Boolean Implements BELRAVELInterfaces.IResponderCampaign.SkipOnNewCharge
		Get
			Return _skipOnNewCharge
		End Get
		Set(ByVal value As Boolean)
			_skipOnNewCharge = value
			Status = eStatus.Changed
		End Set
	End Property

	Private _notAddPreviouslyAdded As Boolean

	Public Property NotAddPreviouslyAdded() As Boolean Implements BELRAVELInterfaces.IResponderCampaign.NotAddPreviouslyAdded
		Get
			Return _notAddPreviouslyAdded
		End Get
		Set(ByVal value As Boolean)
			_notAddPreviouslyAdded = value
			Status = eStatus.Changed
		End Set
	End Property

	Private _unsubscribeHtml As String = ""
	Public Property UnsubscribeHtml() As String Implements BELRAVELInterfaces.IResponderCampaign.UnsubscribeHtml
		Get
			Return _unsubscribeHtml
		End Get
		Set(ByVal value As String)
			_unsubscribeHtml = value
			Status = eStatus.Changed
		End Set
	End Property

	Private _emailTracking As Boolean

	Public Property EmailTracking() As Boolean Implements BELRAVELInterfaces.IResponderCampaign.EmailTracking
		Get
			Return _emailTracking
		End Get
		Set(ByVal value As Boolean)
			_emailTracking = value
			Status = eStatus.Changed
		End Set
	End Property

	Private _ContactCount As Integer
	''' <summary>
	''' Set only by the DataRow constructor and by ReadFrom; nothing in this class recalculates it
	''' from Accounts.
	''' </summary>
	Public ReadOnly Property ContactCount As Integer Implements BELRAVELInterfaces.IResponderCampaign.ContactCount
		Get
			Return _ContactCount
		End Get
	End Property
	Private _UnsubscribeCount As Integer
	Public ReadOnly Property UnsubscribeCount As Integer Implements BELRAVELInterfaces.IResponderCampaign.UnsubscribeCount
		Get
			Return _UnsubscribeCount
		End Get
	End Property

    ''' <summary>
    ''' Auto-property that no method in this class assigns or serializes.
    ''' </summary>
    Public Property DetailsLoaded As Boolean Implements IResponderCampaign.DetailsLoaded


    Private _ArchiveDate As Date
    Public Property ArchiveDate As Date Implements IResponderCampaign.ArchiveDate
        Get
            Return _ArchiveDate
        End Get
        Set(value As Date)
            _ArchiveDate = value
            Status = eStatus.Changed
        End Set
    End Property
	''' <summary>
	''' Filled only by the DataRow constructor, so a campaign rebuilt through ReadFrom has no
	''' activity rows and its Email* statistics return zero.
	''' </summary>
	Private _activity As New List(Of System.Data.DataRow)
	Public ReadOnly Property Activity As System.Collections.Generic.List(Of DataRow) Implements IResponderCampaign.Activity
		Get
			Return _activity
		End Get
	End Property


	''' <summary>
	''' Reconciled in ReadFrom by the accountID and contactID pair rather than by ID.
	''' </summary>
	Private _accounts As New List(Of IResponderAccount)
	Public ReadOnly Property Accounts As System.Collections.Generic.List(Of IResponderAccount) Implements IResponderCampaign.Accounts
		Get
			Return _accounts
		End Get
	End Property
End Class
End Namespace
