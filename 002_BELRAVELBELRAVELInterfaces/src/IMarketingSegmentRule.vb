Imports System.Collections.Generic

''' <summary>
''' Has ID and Clone but no Parent, unlike the mail rules, so a rule can't reach its segment
''' through this contract.
''' </summary>
Public Interface IMarketingSegmentRule
    Inherits ISingleBaseValidator
    'Dt      | Date Created | Date Entered  | Date Modified  | Date of first activity   | 

    Property ID() As Int32
    Property Type() As eEmailMarketingFilterType
    ''' <summary>
    ''' Integer rather than an enum, so the compiler doesn't restrict it to the listed
    ''' comparison kinds.
    ''' </summary>
    Property Comparison() As Integer 'datecomparison type  dateSpesific, dateRange, 1year, 1month, lastmonth, ThisMonth, Next1Month, Ago, Ago_min
    Property Condition() As eEmailMarketingCondition
    Property Value() As String   'for dt  yyyy-mm-ddd, for product list OR related li items
    Property Value2() As String

    Property Products() As List(Of IListItem)
    Property Field() As IListItem
    Property TicketTask() As IListItem
    Property Vehicles() As List(Of IListItem)
    Property ProjectStage() As IListItem
    ReadOnly Property Description() As String

    Function Clone() As IMarketingSegmentRule
End Interface
