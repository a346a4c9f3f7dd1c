''' <summary>
''' Named harvester record with an ID, a settable FullName and its owning list.
''' </summary>
Public Interface ISubscriptionHarvester
    Property ID() As Integer
    Property Name() As String
    Property FullName() As String
    Property Parent() As ISubscriptionHarvesterList

End Interface
