''' <summary>
''' A website whose keywords are monitored, with schedule fields, report switches, recipients and
''' last-report dates; IComparable allows sorting. ID and Name are read-only, so Saved(newid) is the
''' member that passes in the id assigned on save.
''' </summary>
Public Interface IKeywordWebsite
    Inherits ISingleBaseValidator, IComparable

    Property Parent() As IKeywordWebsiteList

    ReadOnly Property ID() As Integer
    ReadOnly Property Name() As String
    ReadOnly Property TotalKeywords() As Integer

    Property Deleted() As Date
    Property DeletedBy() As IUser

    Sub Saved(ByVal newid As Integer)

    Property StartDate() As Date
    Property EndDate() As Date
    Property RepeatDays() As Integer
    Property UseCommonProxy() As Boolean
    Property EmailReport() As Boolean
    Property ReportWeekly() As Boolean
    Property ReportMonthly() As Boolean
    ''' <summary>
    ''' There are three parallel trios of increase, decrease and not-changed switches (W-suffixed,
    ''' M-suffixed and unsuffixed), and each property is set independently.
    ''' </summary>
    Property ReportIncreaseW() As Boolean
    Property ReportDecreaseW() As Boolean
    Property ReportNotChangedW() As Boolean
    Property ReportIncreaseM() As Boolean
    Property ReportDecreaseM() As Boolean
    Property ReportNotChangedM() As Boolean
    Property ReportIncrease() As Boolean
    Property ReportDecrease() As Boolean
    Property ReportNotChanged() As Boolean
    Property ReportTo() As String
    Property WeeklyTo() As String
    Property MonthlyTo() As String
    Property LastReport() As Date
    Property LastWReport() As Date
    Property LastMReport() As Date
    Property Top100Only() As Boolean
End Interface
