''' <summary>
''' Declares autoresponder campaigns and what hangs off them. A campaign holds email templates,
''' accounts (each an accountID and contactID pair with dates) and events that join a condition on
''' one message to an action. Each template, account and event links to its campaign through Parent,
''' and each email log entry links to its account. Activity figures are asked per template at two
''' levels: at campaign level they return counts, and at account level they return dates. All item
''' levels stream through WriteTo and ReadFrom.
''' </summary>
Public Interface IResponderCampaignList
    Inherits IList(Of IResponderCampaign)

    ReadOnly Property isDirty() As Boolean
    Function Load(ByVal accountID As Integer, ByVal contactID As Integer) As Boolean
    ''' <summary>
    ''' The campaign exposes a settable DetailsLoaded flag that a caller can check before calling
    ''' this.
    ''' </summary>
    Function LoadDetails(ByVal Campaign As IResponderCampaign) As Boolean
    Function Save() As Boolean

    ''' <summary>
    ''' NewCampaign takes both the name and the mailbox ID; ExistsName checks a whole campaign
    ''' object against the list.
    ''' </summary>
    Function NewCampaign(ByVal name As String, ByVal mailboxID As Integer) As IResponderCampaign
    Function ExistsName(ByVal Responder As IResponderCampaign) As Boolean

    Function ItemByID(ByVal ID As Integer) As IResponderCampaign
End Interface

Public Interface IResponderCampaign
    Inherits ISingleBase

    Property ID() As Integer
    Property oldID() As Integer
    Property Name() As String
    Property mailboxID() As Integer
    Property pauseDate() As Date
    Property RedirectDomain() As String
    Property OpenTracking() As Boolean
    Property LinkTracking() As Boolean
    Property EmailTracking() As Boolean
    Property EngagementTracking() As Boolean
    Property SkipOnResponse() As Boolean
    Property SkipRealCustomers() As Boolean
    Property SkipOnNewCharge As Boolean
    Property UnsubscribeUrl() As String
    Property UnsubscribeHtml() As String
    Property ArchiveDate() As Date
    Property IncludeUnsubscribe() As Boolean
    Property UnsubscribeAnchorText() As String
    Property smsFrom() As String
    Property callFrom() As String
    Property NotAddPreviouslyAdded() As Boolean

    ''' <summary>
    ''' Both counts are read-only on the campaign.
    ''' </summary>
    ReadOnly Property ContactCount() As Integer
    ReadOnly Property UnsubscribeCount() As Integer

    ''' <summary>
    ''' Templates, ManualTemplates and ScheduleTemplates all return List(Of
    ''' IResponderEmailTemplate); each template carries its own manualSend flag.
    ''' </summary>
    ReadOnly Property Templates() As List(Of IResponderEmailTemplate)
    ReadOnly Property ManualTemplates() As List(Of IResponderEmailTemplate)
    ReadOnly Property ScheduleTemplates() As List(Of IResponderEmailTemplate)
    ReadOnly Property Accounts() As List(Of IResponderAccount)
    ReadOnly Property Events() As List(Of IResponderEvent)
    ''' <summary>
    ''' Both activity lists hold raw DataRow objects, and NewEvent has an overload that takes a
    ''' DataRow.
    ''' </summary>
    ReadOnly Property Activity() As List(Of DataRow)
    ReadOnly Property AccountActivity() As List(Of DataRow)

    Function NewTemplate() As IResponderEmailTemplate
    Function NewAccount() As IResponderAccount
    Function NewEvent() As IResponderEvent
    Function NewEvent(ByVal R As DataRow) As IResponderEvent

    ''' <summary>
    ''' The arguments line up with the template properties of the same names: Subject, Body,
    ''' delayDays, SendAt, SendOn and manualSend.
    ''' </summary>
    Function AddNewTemplate(ByVal subject As String, ByVal body As String, ByVal delayDays As Integer, ByVal sendAt As TimeSpan, ByVal sendOn As eDayFlags, ByVal manualSend As Boolean) As IResponderEmailTemplate
    ''' <summary>
    ''' The arguments match the account's accountID, contactID and startDate properties.
    ''' </summary>
    Function AddNewAccount(ByVal accountID As Integer, ByVal contactID As Integer, ByVal startDate As Date) As IResponderAccount
    ''' <summary>
    ''' The arguments match the event's Condition, ConditionMessage, Action, ActionMessage and
    ''' ActionAutoresponder properties.
    ''' </summary>
    Function AddNewEvent(ByVal condition As eResponderEventCondition, ByVal conditionMessage As Integer, ByVal action As eResponderEventAction, ByVal actionMessage As Integer, ByVal actionAutoresponder As Integer) As IResponderEvent

    Overloads Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As eDetailLevel)
    ''' <summary>
    ''' Unlike the ReadFrom methods of templates, accounts and events, the campaign's ReadFrom takes
    ''' no parent.
    ''' </summary>
    Overloads Sub ReadFrom(ByVal br As System.IO.BinaryReader)

    ''' <summary>
    ''' At campaign level these return an Integer count for a template, with EmailEngagement as a
    ''' Double; the account-level methods of the same names return Date values for sent and opened.
    ''' </summary>
    Function EmailSent(ByVal T As IResponderEmailTemplate) As Integer
    Function EmailOpened(ByVal T As IResponderEmailTemplate) As Integer
    Function EmailClicks(ByVal T As IResponderEmailTemplate) As Integer
    Function EmailEngagement(ByVal T As IResponderEmailTemplate) As Double
    Property DetailsLoaded() As Boolean
End Interface

Public Interface IResponderEmailTemplate
    Inherits ISingleBaseValidator

    Property ID() As Integer
    Property oldID() As Integer
    Property Parent() As IResponderCampaign
    Property Subject() As String
    Property Body() As String
    Property displayOrder() As Integer
    Property delayDays() As Integer
    ''' <summary>
    ''' SendOn takes eDayFlags and SendAt a TimeSpan; SMSAt and CallAt are separate TimeSpans for
    ''' the sendSMS and makeVoiceCall channels.
    ''' </summary>
    Property SendOn() As eDayFlags
    Property SendAt() As TimeSpan
    Property mailboxID() As Integer
    Property sendEmail() As Boolean
    Property sendSMS() As Boolean
    Property makeVoiceCall() As Boolean
    Property SMSAt() As TimeSpan
    Property CallAt() As TimeSpan
    Property serviceBoardID() As Integer
    Property SMSBody() As String
    Property manUrl() As String
    Property machineUrl() As String
    ''' <summary>
    ''' conditionMsgID sits with the sendIfViewed and sendIfClicked flags.
    ''' </summary>
    Property conditionMsgID() As Integer
    Property sendIfViewed() As Boolean
    Property sendIfClicked() As Boolean

    Function GetWordCount() As Integer
    Property DeadlineDays() As Integer
    Property DeadlineTime() As Date
    Property manualSend() As Boolean

    ''' <summary>
    ''' Both are settable Date properties on the template.
    ''' </summary>
    Property dtCmdSend() As Date
    Property dtLastSent() As Date

    Overloads Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As eDetailLevel)
    Overloads Sub ReadFrom(ByVal br As System.IO.BinaryReader, ByVal parent As IResponderCampaign)

    Function Duplicate(ByVal newParent As IResponderCampaign) As IResponderEmailTemplate
End Interface

Public Interface IResponderEmailLog
    Inherits ISingleBaseValidator

    Property ID() As Integer
    Property oldID() As Integer
    Property Parent() As IResponderAccount
    ''' <summary>
    ''' Template and TemplateID are read-only on a log entry, whereas the parent account can be set.
    ''' </summary>
    ReadOnly Property Template() As IResponderEmailTemplate
    ReadOnly Property TemplateID() As Integer
    Property actionDate() As Date
    Property action() As eResponderAction
    Property Value() As String

    Overloads Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As eDetailLevel)
    Overloads Sub ReadFrom(ByVal br As System.IO.BinaryReader, ByVal parent As IResponderAccount)
End Interface

Public Interface IResponderAccount
    Inherits ISingleBase

    Property Parent() As IResponderCampaign
    Property accountID() As Integer
    Property contactID() As Integer
    Property startDate() As Date
    Property endDate() As Date
    Property sentLast() As Date
    Property lastResponseDate() As Date
    Property ForcedAction() As Boolean
    ''' <summary>
    ''' isResponded is read-only, whereas lastResponseDate can be set.
    ''' </summary>
    ReadOnly Property isResponded() As Boolean
    Property unsubscribeDate() As Date

    ''' <summary>
    ''' As the default property, acc(template) returns isTimeToSend; isTimeToSMS and isTimeToCall
    ''' must be called by name.
    ''' </summary>
    Default ReadOnly Property isTimeToSend(ByVal T As IResponderEmailTemplate) As Boolean
    ReadOnly Property isTimeToSMS(ByVal T As IResponderEmailTemplate) As Boolean
    ReadOnly Property isTimeToCall(ByVal T As IResponderEmailTemplate) As Boolean
    ReadOnly Property SendTo() As String
    ReadOnly Property smsPhone() As String
    ReadOnly Property voicePhone() As String
    ReadOnly Property isRealCustomer() As Boolean
    ReadOnly Property lastChargeDate() As Date
    ReadOnly Property FName() As String
    ReadOnly Property LName() As String

    ''' <summary>
    ''' These take the same template argument as the campaign-level methods but return Dates for
    ''' scheduled, sent and opened, an Integer for clicks, and Doubles for engagement.
    ''' </summary>
    Function EmailScheduled(ByVal T As IResponderEmailTemplate) As Date
    Function EmailSent(ByVal T As IResponderEmailTemplate) As Date
    Function EmailOpened(ByVal T As IResponderEmailTemplate) As Date
    Function EmailClicks(ByVal T As IResponderEmailTemplate) As Integer
    Function EmailEngagement(ByVal T As IResponderEmailTemplate) As Double
    Function EmailEngagementTime(ByVal T As IResponderEmailTemplate) As Double
    Function EmailIsSkipped(ByVal T As IResponderEmailTemplate) As Boolean
    ''' <summary>
    ''' EmailSetIsSkipped writes the Boolean that EmailIsSkipped reads for the same template.
    ''' </summary>
    Sub EmailSetIsSkipped(ByVal T As IResponderEmailTemplate, ByVal skip As Boolean)

    Function NewEmailLog() As IResponderEmailLog

    Overloads Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As eDetailLevel)
    Overloads Sub ReadFrom(ByVal br As System.IO.BinaryReader, ByVal parent As IResponderCampaign)

    ''' <summary>
    ''' CopyStats takes another account as the source of the statistics.
    ''' </summary>
    Sub CopyStats(ByVal from As IResponderAccount)
End Interface


Public Interface IResponderEvent
    Inherits ISingleBase

    Property ID() As Integer
    Property oldID() As Integer
    Property Parent() As IResponderCampaign
    Property Condition() As eResponderEventCondition
    Property ConditionMessage() As Integer
    Property Action() As eResponderEventAction
    Property ActionMessage() As Integer
    Property ActionAutoresponder() As Integer

    ''' <summary>
    ''' As the default property, evt(acc) returns whether the event is activated for that account.
    ''' </summary>
    Default ReadOnly Property isActivated(ByVal acc As IResponderAccount) As Boolean
    Overloads Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As eDetailLevel)
    Overloads Sub ReadFrom(ByVal br As System.IO.BinaryReader, ByVal parent As IResponderCampaign)
End Interface
