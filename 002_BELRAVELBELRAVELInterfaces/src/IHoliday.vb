' One named holiday with its dates and deleted dates, and it can be cloned; DatesCount and
' DeletedDatesCount are settable on their own, so nothing here ties them to the list lengths.
Imports System.Collections.Generic

Public Interface IHoliday
    Inherits ISingleBaseValidator

    Property ID() As Integer
    Property oldID() As Integer
    Property Name() As String
    Property Dates() As List(Of DateTime)
    Property DeletedDates() As List(Of DateTime)
    Property Parent() As IHolidayList

    Property DatesCount() As Integer
    Property DeletedDatesCount() As Integer

    Function Clone() As IHoliday
End Interface
