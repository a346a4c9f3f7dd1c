' Declares a marketing segment: named rules and responders, combined under a LogicalOperator, with
' contacts fetched either to a file or as a DataSet. Rules and Responders are settable generic
' lists, RulesCount and RespondersCount are read-only beside them, and the segment can Clone
' itself.
Imports System.Collections.Generic

Public Interface IMarketingSegment
    Inherits ISingleBaseValidator

    Property ID() As Int32
    Property Name() As String
    Property LogicalOperator As eEmailMarketingLogicalLinkType
    ReadOnly Property CreateDate As DateTime
    ReadOnly Property LastCheckDate As DateTime

    ''' <summary>
    ''' Both lookups take a SkipDeleted flag beside the integer id.
    ''' </summary>
    Function Rule(ByVal ID As Integer, ByVal SkipDeleted As Boolean) As IMarketingSegmentRule
    Function NewRule(ByVal Type As eEmailMarketingFilterType) As IMarketingSegmentRule

    Function Responder(ByVal ID As Integer, ByVal SkipDeleted As Boolean) As IMarketingSegmentResponder

    Property Rules As List(Of IMarketingSegmentRule)
    Property Responders As List(Of IMarketingSegmentResponder)

    ReadOnly Property RulesCount() As Integer
    ReadOnly Property RespondersCount() As Integer

    ''' <summary>
    ''' The overload is chosen by argument type: a String filename gives a Boolean result, while a
    ''' Boolean Details flag gives a DataSet.
    ''' </summary>
    Function GetSegmentContacts(ByVal Filename As String) As Boolean
    Function GetSegmentContacts(ByVal Details As Boolean) As DataSet

    Function Clone() As IMarketingSegment
End Interface
