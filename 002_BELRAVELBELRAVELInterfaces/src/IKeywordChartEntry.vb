''' <summary>
''' One dated point of a keyword's chart: its rank, the total number of websites and a URL.
''' </summary>
Public Interface IKeywordChartEntry
    Property Parent() As IKeywordChart
    Property CheckDate() As DateTime
    Property Rank() As Integer
    Property TotalWebsites() As Long
    Property Url() As String
End Interface
