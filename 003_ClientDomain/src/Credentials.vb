''' <summary>
''' Who calls the feeder service and where, for calls made before a configuration and user are set.
''' </summary>
<Serializable()> Public Class Credentials
    Public ReadOnly Property StoreID As String
    Public ReadOnly Property UserName As String
    Public ReadOnly Property ServiceUri As Uri

    Public Sub New(ByVal StoreID As String, ByVal UserName As String, ByVal ServiceUri As Uri)
        Me.StoreID = StoreID
        Me.UserName = UserName
        Me.ServiceUri = ServiceUri
    End Sub
End Class
