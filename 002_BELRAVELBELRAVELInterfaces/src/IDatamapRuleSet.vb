''' <summary>
''' A named, comparable rule set kept in an IDatamapRuleSetList and holding an IDatamapRuleList.
''' </summary>
Public Interface IDatamapRuleSet
    Inherits ISingleBase
    Inherits IComparable

#Region " FEATURES "
    ''' <summary>
    ''' Return parent or nothing
    ''' </summary>
    Property Parent() As IDatamapRuleSetList
#End Region


    Property ID As Integer
    Property Name As String
    ReadOnly Property Rules() As IDatamapRuleList

End Interface
