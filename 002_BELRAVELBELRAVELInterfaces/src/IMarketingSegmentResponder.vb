''' <summary>
''' Declares one responder entry of a segment: a responder id and an action, with Clone.
''' </summary>
Public Interface IMarketingSegmentResponder
    Inherits ISingleBase

    Property ResponderID As Integer
    Property Action As eEmailMarketingSegmentAction

    Function Clone() As IMarketingSegmentResponder

End Interface
