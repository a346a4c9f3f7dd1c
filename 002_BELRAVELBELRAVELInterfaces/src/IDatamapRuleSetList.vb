''' <summary>
''' Rule sets belonging to one IDatamapCategory, with lookup by name or integer ID, creation,
''' deletion, full and live listings, and dirty tracking.
''' </summary>
Public Interface IDatamapRuleSetList
    Function Count() As Long

    Property Parent() As IDatamapCategory

    Function Delete(ByVal RuleSet As IDatamapRuleSet) As Boolean
    ReadOnly Property Item(ByVal Name As String) As IDatamapRuleSet
    ReadOnly Property Item(ByVal ID As Integer) As IDatamapRuleSet
    Function GetList() As ArrayList
    Function GetListLive() As ArrayList
    Function NewRuleSet() As IDatamapRuleSet
    ReadOnly Property IsDirty() As Boolean

End Interface
