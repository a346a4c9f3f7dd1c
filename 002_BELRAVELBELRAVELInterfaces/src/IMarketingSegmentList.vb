''' <summary>
''' Declares the list of marketing segments, typed as List(Of IMarketingSegment) rather than an
''' ArrayList, with Load, Save, Delete, IsDirty and two NewSegment forms.
''' </summary>
Public Interface IMarketingSegmentList

    Function Count() As Int64
    ReadOnly Property [Item](ByVal id As Int64) As IMarketingSegment
    ReadOnly Property [Item](ByVal Name As String) As IMarketingSegment

    Function Load() As Boolean
    Function Save() As Boolean
    Function GetList() As List(Of IMarketingSegment)
    ReadOnly Property IsDirty() As Boolean
    Function NewSegment() As IMarketingSegment
    ''' <summary>
    ''' This overload takes an existing segment as Source; the other takes nothing.
    ''' </summary>
    Function NewSegment(ByVal Source As IMarketingSegment) As IMarketingSegment
    Function Delete(ByVal Segment As IMarketingSegment) As Boolean
End Interface
