''' <summary>
''' Rules within one IDatamapRuleSet, looked up by name or integer ID, created with NewRule,
''' deleted, and listed both fully and through the live variant.
''' </summary>
Public Interface IDatamapRuleList
    Function Count() As Long

#Region " FEATURES "

    Property Parent() As IDatamapRuleSet

#End Region

    Function Delete(ByVal Rule As IDatamapRule) As Boolean
    ReadOnly Property Item(ByVal Name As String) As IDatamapRule
    ReadOnly Property Item(ByVal ID As Integer) As IDatamapRule
    Function GetList() As ArrayList
    Function GetListLive() As ArrayList
    Function NewRule() As IDatamapRule
    ReadOnly Property IsDirty() As Boolean

End Interface
