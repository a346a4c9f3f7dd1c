' List of harvesters filled by Load and found by integer ID or by name; Count returns Long.
Imports System.Collections

Public Interface ISubscriptionHarvesterList
    Function Count() As Long
    Function GetList() As ArrayList
    Function Item(ByVal ID As Integer) As ISubscriptionHarvester
    Function Item(ByVal Name As String) As ISubscriptionHarvester
    Function Load() As Boolean

End Interface
