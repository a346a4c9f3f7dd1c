''' <summary>
''' Commitment and cancellation terms of a subscription. It holds intervals for commitment, cancel
''' commitment, decline cancellation and renewal, plus a termination fee and a setup fee, and
''' IsDirtyLocal is read-only.
''' </summary>
Public Interface ISubscriptionRule
    Inherits ISingleBase

    Property CommitmentInterval() As ISubscriptionInterval
    Property CommitmentTerminationFee() As Double
    Property CancelCommitmentInterval() As ISubscriptionInterval
    Property DeclineCancellationInterval() As ISubscriptionInterval
    Property DeclineEventVariable1Value() As String
    Property RenewalInterval() As ISubscriptionInterval
    Property SetupFee() As Double
    ReadOnly Property IsDirtyLocal() As Boolean
End Interface
