Namespace Business.Users
    ''' <summary>
    ''' What a user may do, as a login returns it: WCFData's access level (ID, name, level).
    ''' </summary>
    <Serializable()> _
    Public Class UserAccessLevel
        Inherits WCFData.Users.UserAccessLevel
    End Class
End Namespace
