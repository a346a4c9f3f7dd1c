' List of subscription intervals filled by Load and found by integer ID or by name.
Imports System.Collections

Public Interface ISubscriptionIntervalList
    Function Count() As Long
    Function GetList() As ArrayList
    Function Item(ByVal ID As Integer) As ISubscriptionInterval
    Function Item(ByVal Name As String) As ISubscriptionInterval
    Function Load() As Boolean

End Interface
