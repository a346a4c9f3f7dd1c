''' <summary>
''' Read-only dashboard counts and totals for orders, customers, emails, announcements, articles,
''' keywords and data shares, filled by Load. One Load overload takes registration and order
''' intervals as integers. OrderCountInterval and NewCustomersInterval sit beside the interval-based
''' counts.
''' </summary>
Public Interface ITodayStats
	ReadOnly Property OrdersCount() As Integer
	ReadOnly Property OrdersCountInInterval As Integer
	''' <summary>
	''' Money totals are Double, while counts are Integer.
	''' </summary>
	ReadOnly Property DeclineOrdersTotal() As Double
	ReadOnly Property AbandonOrdersCount() As Integer
	ReadOnly Property OrdersTotal() As Double
	ReadOnly Property RMAsCount() As Integer
	ReadOnly Property PackingListCount() As Integer
	ReadOnly Property NewEmailsCount() As Integer
	ReadOnly Property NewCustomersInInterval() As Integer
	ReadOnly Property LinksCount() As Integer
	ReadOnly Property CustomersCount() As Integer
	ReadOnly Property AnnouncementCount() As Integer
	ReadOnly Property RecentAnnouncementCount() As Integer
	ReadOnly Property ArticleCount() As Integer
	ReadOnly Property KeywordsRank1() As Integer
	ReadOnly Property KeywordsRank10() As Integer
	ReadOnly Property KeywordsRankNone() As Integer
	ReadOnly Property KeywordsTotal() As Integer
	ReadOnly Property Datashares() As Integer
	ReadOnly Property DatashareUpdate() As Date

	ReadOnly Property DemoMode() As Boolean
	''' <summary>
	''' IsStatsLoaded and LoadDate sit beside the two Load overloads.
	''' </summary>
	ReadOnly Property IsStatsLoaded() As Boolean
	ReadOnly Property LoadDate() As Date

	Function Load() As Boolean
	Function Load(ByVal RegistrationInterval As Integer, ByVal OrdersInterval As Integer) As Boolean

	ReadOnly Property OrderCountInterval() As Integer
	ReadOnly Property NewCustomersInterval() As Integer

End Interface
