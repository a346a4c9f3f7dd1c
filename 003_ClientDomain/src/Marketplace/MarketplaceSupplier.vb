' Maps a marketplace supplier link between three forms: a feeder service record, a database row,
' and a feeder record built from this object. Id, SupplierId and the change status are carried
' across, and the unique key is the Id as text.
Imports BELRAVEL
Imports BELRAVEL.BELRAVELInterfaces

Namespace Business.Marketplace

    Public Class MarketplaceSupplier
        Inherits SingleBase
        Implements IMarketplaceSupplier

        Public Property Id As Integer Implements IMarketplaceSupplier.Id
        Public Property SupplierId As Integer Implements IMarketplaceSupplier.SupplierId

        Public Sub New()

        End Sub

        Public Sub New(ByVal fO As ClientDomain.feederService.MarketplaceSupplier)
            Id = fO.Id
            SupplierId = fO.SupplierId
            Status = fO.Status
        End Sub

        Public Sub New(ByVal R As DataRow)
            Id = clsDBNullConvert.ConvertInteger(R("id"))
            SupplierId = clsDBNullConvert.ConvertInteger(R("SupplierId"))
            ' Rows read from the database start Unchanged, whereas the feeder constructor copies
            ' whatever status the service sent.
            Status = eStatus.Unchanged
        End Sub

        Public Overrides Property UniqueKey As String
            Get
                ' Reads the auto-property backing field, and the setter discards assigned values,
                ' so the key only changes through Id.
                Return _Id.ToString()
            End Get
            Set(ByVal value As String)

            End Set
        End Property


        Public Function ConvertToFeeder() As feederService.MarketplaceSupplier
            Dim f As New ClientDomain.feederService.MarketplaceSupplier
            f.Status = Status
            f.Id = Id
            f.SupplierId = SupplierId
            Return f
        End Function


    End Class

End Namespace
