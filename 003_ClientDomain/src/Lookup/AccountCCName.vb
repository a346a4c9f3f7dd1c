Imports BELRAVEL
Imports BELRAVEL.BELRAVELInterfaces

Namespace Business.Lookup
    ''' <summary>
    ''' A card type: its ID, name (shown, and sorted by) and the input mask of its number. Members nothing calls are plain.
    ''' </summary>
    <Serializable()> _
    Public Class AccountCCName
        Implements IAccountCCName, IComparable

        Friend Sub New(ByVal f As feederService.AccountCCName)
            ID = CType(f.ID, eAccountCCId)
            CCName = f.Name
            Mask = f.Mask
        End Sub

        Public ReadOnly Property ID As eAccountCCId Implements IAccountCCName.ID
        Public ReadOnly Property CCName As String Implements IAccountCCName.CCName
        Public ReadOnly Property Mask As String Implements IAccountCCName.Mask
        Public ReadOnly Property Pattern As String Implements IAccountCCName.Pattern
        Public ReadOnly Property HTMLName As String Implements IAccountCCName.HTMLName

        Public Overrides Function ToString() As String
            Return CCName
        End Function

        Public Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
            Return String.Compare(CCName, obj.ToString)
        End Function
    End Class
End Namespace
