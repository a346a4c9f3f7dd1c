''' <summary>
''' A named profile that owns a holiday list, which LoadHolidays fills.
''' </summary>
Public Interface IHolidayProfile
    Inherits ISingleBase

    Property ID() As Integer
    Property Name() As String
    Property HolidayList() As IHolidayList
    Property Parent() As IHolidayProfileList

    Function LoadHolidays() As Boolean
End Interface
