''' <summary>
''' A named category grouping an IDatamapRuleSetList, held in an IDatamapCategoryList and savable to
''' a given file name.
''' </summary>
Public Interface IDatamapCategory
    Inherits ISingleBase

    Property Parent() As IDatamapCategoryList

    Property ID As Integer
    Property Name As String
    ReadOnly Property RuleSets() As IDatamapRuleSetList

    Function Save(ByVal Filename As String) As Boolean

End Interface
