''' <summary>
''' Loadable and savable collection of IDepartment records, looked up by name or Long ID, with
''' creation, deletion and dirty tracking.
''' </summary>
Public Interface IDepartmentList

    Function Count() As Long
    ReadOnly Property Item(ByVal name As String) As IDepartment
    ReadOnly Property Item(ByVal id As Long) As IDepartment
    Function Load() As Boolean
    Function Delete(ByVal Dept As IDepartment) As Boolean
    Function Save() As Boolean
    Function GetList() As ArrayList
    ReadOnly Property IsDirty() As Boolean
    Function NewDepartment() As IDepartment

End Interface
