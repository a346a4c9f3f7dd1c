''' <summary>
''' Declares a report category that lists its reports and child categories, exposes its parent
''' category and belongs to an IReportList. Two Booleans give its level, matching IReport's main and
''' secondary category properties.
''' </summary>
Public Interface IReportCategory

#Region "Properties"
    Property ID() As Integer
    Property Name() As String
    Property DisplayOrder() As Integer
#End Region

#Region "Methods"
    ReadOnly Property Reports() As IReport()
    ReadOnly Property ChildCategories() As IReportCategory()
    ReadOnly Property ParentCategory() As IReportCategory
    Property Parent() As IReportList

    ReadOnly Property IsMainCategory() As Boolean
    ReadOnly Property IsSecondaryCategory() As Boolean
#End Region
End Interface
