''' <summary>
''' Declares a report in an IReportList with main and secondary categories. GetData takes an Object
''' parameter array and returns a DataSet.
''' </summary>
Public Interface IReport
    Property ID() As Integer
    Property Title() As String
    Property Parent() As IReportList

    ReadOnly Property MainCategory() As IReportCategory
    ReadOnly Property SecondaryCategory() As IReportCategory

    Function GetData(ByVal Params() As Object) As DataSet
End Interface
