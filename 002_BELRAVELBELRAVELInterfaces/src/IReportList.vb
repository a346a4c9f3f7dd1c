''' <summary>
''' Declares a report catalogue owned by a parent IUser. Load takes one eBackOfficeReportType and
''' returns a Boolean. The category properties and ListByCategory expose reports grouped under main
''' and secondary IReportCategory arrays. Ad hoc queries, setup steps, visitor notes and bot IP
''' lookups come back as DataTable or DataSet results.
''' </summary>
Public Interface IReportList
    Property Parent() As IUser
    Function Load(ByVal Type As eBackOfficeReportType) As Boolean

    ReadOnly Property MainCategories() As IReportCategory()
    ReadOnly Property SecondaryCategories() As IReportCategory()
    ''' <summary>
    ''' Default makes this the indexer, so reports(5) calls MainCategory with ID 5;
    ''' SecondaryCategory must be called by name.
    ''' </summary>
    Default ReadOnly Property MainCategory(ByVal ID As Integer) As IReportCategory
    ReadOnly Property SecondaryCategory(ByVal ID As Integer) As IReportCategory

    ReadOnly Property GetList() As ArrayList
    ReadOnly Property ListByCategory(ByVal Category As IReportCategory) As IReport()

    Function LoadAdHocReports() As IAdHoc()
    ''' <summary>
    ''' Params is a List(Of String), so typed parameter values must be turned into text before the
    ''' call.
    ''' </summary>
    Function LoadAdHocReportResult(ByVal Report As IAdHoc, ByVal Params As List(Of String)) As DataTable

    Function GetStoreSetupSteps(ByVal Force As Boolean) As DataTable
    Sub SaveStoreSetupStep(ByVal ID As Integer, ByVal Flag As Integer)

    Sub SaveTEAVisitorHighlight(ByVal VisitorID As Integer, ByVal Color As String)
    Sub SaveTEAVisitorNote(ByVal VisitorID As Integer, ByVal Note As String)

    Function GetTeaLive() As DataSet

    Function GetBotIps(ByVal FromDt As Date, ByVal ToDt As Date, ByVal GroupSimilar As Boolean) As DataTable
End Interface
