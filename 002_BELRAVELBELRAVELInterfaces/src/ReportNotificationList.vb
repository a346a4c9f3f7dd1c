''' <summary>
''' Declares a list of report notifications. Each notification pairs an eReportID and an integer
''' sub-type with a frequency, a period, recipient text and a last-sent date. The list loads, saves
''' and reports IsDirty, and it finds a notification either by its own ID or by report plus sub-ID.
''' </summary>
Public Interface IReportNotifiationList
    Function Count() As Long
    Function GetList() As List(Of IReportNotification)
    Function Load() As Boolean
    ReadOnly Property IsDirty As Boolean
    Function Save() As Boolean

    Function Item(ByVal ID As Integer) As IReportNotification
    Function Item(ByVal ReportID As eReportID, ByVal SubID As Integer) As IReportNotification

    Function NewNotification() As IReportNotification

End Interface

Public Interface IReportNotification
    Inherits ISingleBaseValidator

    Property ID() As Integer
    Property ReportID() As eReportID
    Property ReportSubType() As Integer
    Property Frequency() As eReportFrequency
    Property Period() As eReportPeriod
    Property EmalAddresss() As String
    Property LastSentDate() As Date

    ''' <summary>
    ''' Returns the sub-IDs that can be chosen for this notification's report, as IListItem entries.
    ''' </summary>
    Function AvailableSubIds() As List(Of IListItem)
End Interface
