''' <summary>
''' Declares the collection of IServiceBoard objects. It offers three Load overloads, the last
''' taking an IUser together with a source IServiceBoardList. NewBoard and Delete manage members,
''' and Save works alongside a read-only IsDirty flag.
''' </summary>
Public Interface IServiceBoardList

    Overloads Function Load() As Boolean
    Overloads Function Load(ByVal UserFilder As Boolean) As Boolean
    Overloads Function Load(ByVal User As IUser, ByVal Source As IServiceBoardList) As Boolean

    Function NewBoard() As IServiceBoard

    Function Count() As Integer
    Function Delete(ByVal Board As IServiceBoard) As Boolean

    ''' <summary>
    ''' The two default overloads differ only in argument type, so boards(3) looks a board up by ID
    ''' and boards("x") by name.
    ''' </summary>
    Default ReadOnly Property Item(ByVal id As Integer) As IServiceBoard
    Default ReadOnly Property Item(ByVal Name As String) As IServiceBoard

    Function Save() As Boolean

    Function GetList() As ArrayList
    ReadOnly Property IsDirty() As Boolean

    ReadOnly Property IsEmployeeExists(ByVal User As IUser) As Boolean

    ReadOnly Property AllColumns() As List(Of String)

End Interface
