''' <summary>
''' Billing interval defined by Single week and month values, with auto-ship naming and
''' availability. NextDate returns a DateTime for a given start date.
''' </summary>
Public Interface ISubscriptionInterval
    Property ID() As Integer
    Property Name() As String
    Property WeekValue() As Single
    Property MonthValue() As Single
    ReadOnly Property AutoShipName() As String
    Property AutoShipAvailable() As Boolean
    Function NextDate(ByVal StartDate As DateTime) As DateTime

    Property Parent() As ISubscriptionIntervalList

End Interface
