Imports BELRAVEL
Imports BELRAVEL.BELRAVELInterfaces

Namespace Business.Users
    ''' <summary>
    ''' Users to save together: GetList is the list itself, Save sends the changed ones to the service. Members nothing
    ''' in the project calls are plain.
    ''' </summary>
    <Serializable()> _
    Public Class UserList
        Implements IUserList

        ''' <summary>
        ''' The one list instance for the object's lifetime. Save's For Each casts every element to
        ''' User, so any other IUser placed here makes Save throw InvalidCastException.
        ''' </summary>
        Private ReadOnly _list As New ArrayList

        ''' <summary>
        ''' Returns the live list, not a copy. Users added to or removed from the returned ArrayList
        ''' are exactly what Save will see.
        ''' </summary>
        Public Function GetList() As ArrayList Implements IUserList.GetList
            Return _list
        End Function

        ''' <summary>
        ''' Sends the changed users to the service. An invalid one (blank username or password) stops the save before
        ''' anything is sent, with a ValidationException naming its first error.
        ''' </summary>
        Public Function Save() As Boolean Implements IUserList.Save
            ' Every dirty user is validated before any call to the service. With A dirty and valid
            ' and B dirty with a blank password, A is collected, then B throws, and A is not sent
            ' either.
            Dim changed As New List(Of User)
            For Each u As User In _list
                ' Clean users are skipped without being validated.
                If Not u.IsDirty Then Continue For
                ' Validate adds the username error before the password error, so a user blank in
                ' both reports the username error here.
                If Not u.Validate() Then Throw New ValidationException(u.Errors(0).ToString)
                changed.Add(u)
            Next
            ' When no user is dirty, no service call is made and Save still returns True.
            If changed.Count = 0 Then Return True
            Dim f As New feederService.BELRAVELFeeder
            CurrentConfiguration.WrapService(f)
            ' All changed users go in one call. If it throws, their Status is left as it was, so
            ' they stay dirty and a later Save sends them again.
            f.SaveUsers(changed.Select(Function(u) u.ConvertToFeeder).ToArray)
            For Each u As User In changed
                ' Marking users Unchanged only after the call completes keeps the next Save from
                ' resending them.
                u.Status = eStatus.Unchanged
            Next
            Return True
        End Function

        Public Function GetActivity(ByVal UserID As Integer, ByVal FromDt As Date, ByVal ToDt As Date, ByVal Details As Boolean) As DataSet Implements IUserList.GetActivity
            Throw New NotSupportedException
        End Function
        ''' <summary>
        ''' Throws. The number of users is GetList().Count.
        ''' </summary>
        Public Function Count() As Long Implements IUserList.Count
            Throw New NotSupportedException
        End Function
        ''' <summary>
        ''' Both default Item overloads throw, so indexing a UserList directly, by name or by id,
        ''' fails.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal name As String) As IUser Implements IUserList.Item
            Get
                Throw New NotSupportedException
            End Get
        End Property
        Default Public ReadOnly Property Item(ByVal id As Long) As IUser Implements IUserList.Item
            Get
                Throw New NotSupportedException
            End Get
        End Property
        Public ReadOnly Property InvalidItem(ByVal id As Integer, ByVal username As String, ByVal Create As Boolean) As IUser Implements IUserList.InvalidItem
            Get
                Throw New NotSupportedException
            End Get
        End Property
        Public Function Load() As ArrayList Implements IUserList.Load
            Throw New NotSupportedException
        End Function
        Public Function LoadActive() As ArrayList Implements IUserList.LoadActive
            Throw New NotSupportedException
        End Function
        Public Function GetList(ByVal OmitStatus As eStatus) As ArrayList Implements IUserList.GetList
            Throw New NotSupportedException
        End Function
        Public Function NewUser() As IUser Implements IUserList.NewUser
            Throw New NotSupportedException
        End Function
        ''' <summary>
        ''' Never assigned, so it reads False even when the list holds dirty users. Save checks each
        ''' user's own IsDirty instead.
        ''' </summary>
        Public ReadOnly Property IsDirty As Boolean Implements IUserList.IsDirty
        Public Function Validate() As ArrayList Implements IUserList.Validate
            Throw New NotSupportedException
        End Function
        Public Function RemoveByID(ByVal ID As Integer) As Boolean Implements IUserList.RemoveByID
            Throw New NotSupportedException
        End Function
        Public Function GetActivityPrograms() As DataSet Implements IUserList.GetActivityPrograms
            Throw New NotSupportedException
        End Function
        Public Function SaveUserActivityProgram(ByVal ID As Integer, ByVal Name As String, ByVal exeName As String, ByVal groupID As Integer, ByVal groupID2 As Integer, ByVal defaultScore As Integer) As Integer Implements IUserList.SaveUserActivityProgram
            Throw New NotSupportedException
        End Function
    End Class
End Namespace
