''' <summary>
''' Named trigger with an ID and an EntryPoint string, linked back to its owning list.
''' </summary>
Public Interface ISubscriptionEventTrigger
    Property ID() As Integer
    Property Name() As String
    Property EntryPoint() As String

    Property Parent() As ISubscriptionEventTriggerList
End Interface
