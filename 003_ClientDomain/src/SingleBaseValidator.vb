Namespace Business
    ''' <summary>
    ''' The client's self-validating item: WCFData's Errors/Warnings/IsValid, plus the e-mail pattern test on the type.
    ''' </summary>
    <Serializable()> _
    Public MustInherit Class SingleBaseValidator
        Inherits WCFData.SingleBaseValidator

        Public Shared Function isValidEmailPattern(ByVal Email As String) As Boolean
            Return isValidEmail(Email)
        End Function
    End Class
End Namespace
