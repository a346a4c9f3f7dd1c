''' <summary>
''' Keeps the rank history of one keyword: Load reads entries from a given date, NewEntry adds one
''' for a check date with its rank, website total and URL, Save writes them, and the indexer finds
''' an entry by check date.
''' </summary>
Public Interface IKeywordChart
    Function Count() As Long
    Default ReadOnly Property Item(ByVal checkDate As DateTime) As IKeywordChartEntry

    Function Load(ByVal keywordID As Integer, ByVal fromDate As DateTime) As Boolean
    Function Save() As Boolean
    Function GetList() As ArrayList
    ReadOnly Property IsDirty() As Boolean
    Function NewEntry(ByVal checkDate As DateTime, ByVal rank As Integer, ByVal totalWebsites As Long, ByVal url As String) As IKeywordChartEntry
    Property KeywordID() As Integer
End Interface
