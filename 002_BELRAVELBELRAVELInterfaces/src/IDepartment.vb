''' <summary>
''' Describes a comparable department with an integer ID, name, parent list and read-only user
''' total.
''' </summary>
Public Interface IDepartment
    Inherits ISingleBase
    Inherits IComparable

    Property ID() As Integer
    Property Name() As String
    Property Parent() As IDepartmentList
    ''' <summary>
    ''' TotalUsers is read-only.
    ''' </summary>
    ReadOnly Property TotalUsers() As Integer

End Interface
