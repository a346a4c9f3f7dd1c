' List of subscription event triggers, filled by Load and searched by integer ID or by Name;
' GetList returns an untyped ArrayList.
Imports System.Collections

Public Interface ISubscriptionEventTriggerList
    Function Count() As Long
    Function GetList() As ArrayList
    Function Item(ByVal ID As Integer) As ISubscriptionEventTrigger
    Function Item(ByVal Name As String) As ISubscriptionEventTrigger
    Function Load() As Boolean

End Interface
