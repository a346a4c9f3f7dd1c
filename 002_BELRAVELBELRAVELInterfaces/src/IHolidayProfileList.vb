''' <summary>
''' A warehouse's holiday profiles, looked up by id or name, created and deleted, and loaded or
''' saved as a batch.
''' </summary>
Public Interface IHolidayProfileList
    Function Count() As Long

    Default ReadOnly Property Item(ByVal id As Long) As IHolidayProfile
    Default ReadOnly Property Item(ByVal name As String) As IHolidayProfile

    Function GetList() As ArrayList
    Function NewHolidayProfile() As IHolidayProfile
    ReadOnly Property IsDirty() As Boolean
    Function Delete(ByVal Type As IHolidayProfile) As Boolean

    Property Parent() As IWarehouse

    Function Load() As Boolean
    Function Save() As Boolean
End Interface
