''' <summary>
''' Holds a warehouse's holidays for one profile: Load and Save take the profile id, Save also takes
''' its name, and Count can filter by eStatus.
''' </summary>
Public Interface IHolidayList
    Function Count() As Long
    Function Count(ByVal status As eStatus) As Long

    Default ReadOnly Property Item(ByVal id As Long) As IHoliday
    Default ReadOnly Property Item(ByVal name As String) As IHoliday

    Function GetList() As ArrayList
    Function NewHoliday() As IHoliday
    ReadOnly Property IsDirty() As Boolean
    Function Delete(ByVal Type As IHoliday) As Boolean

    Property Parent() As IWarehouse

    Function Load(ByVal ProfileID As Integer) As Boolean
    Function Save(ByVal ProfileID As Integer, ByVal ProfileName As String) As Boolean
End Interface
