''' <summary>
''' Thrown when the service refuses to save an object whose data is not valid; Message says why.
''' </summary>
Public Class ValidationException
    Inherits Exception

    Public Sub New(ByVal Message As String)
        MyBase.New(Message)
    End Sub
End Class
