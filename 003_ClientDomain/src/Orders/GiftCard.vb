' Represents a gift card product with an ID, name, price and the count of orders that depend on
' it, and converts it to and from the feeder service record. The Name and Price setters flag the
' card Edited, so the constructors assign Status last to leave loaded cards Unchanged. A card may
' also hold a reference to its owning GiftCardList.
Imports System
Imports BELRAVEL
Imports BELRAVEL.BELRAVELInterfaces
Imports System.Security.Cryptography

Namespace Business.Orders
    <Serializable()> _
    Public Class GiftCard
        Inherits SingleBase
        Implements IGiftCard

        Public Sub New()

        End Sub

        Friend Sub New(ByVal GiftCard As feederService.GiftCard)
            ID = GiftCard.ID
            Name = GiftCard.Name
            Price = GiftCard.Price
            ' Written to the field because DependantOrders has no setter; the count is only
            ' carried through to ConvertToOrderFeeder.
            _dependantOrders = GiftCard.DependantOrderCount
            ' Overrides the Edited flag left by the Name and Price setters above.
            Status = eStatus.Unchanged
        End Sub

        Public Sub New(ByVal ID As Integer, ByVal Name As String, ByVal Price As Double)

            Me.ID = ID
            Me.Name = Name
            Me.Price = Price
            Status = eStatus.Unchanged
        End Sub

        Friend Sub New(ByVal Parent As GiftCardList, ByVal GiftCard As ClientDomain.feederService.GiftCard)
            ' Runs the feeder constructor first, then attaches the owning list.
            Me.New(GiftCard)
            _parent = Parent
            Status = eStatus.Unchanged
        End Sub

        Friend Function ConvertToOrderFeeder() As ClientDomain.feederService.GiftCard
            Dim f As New ClientDomain.feederService.GiftCard
            f.ID = ID
            f.DependantOrderCount = _dependantOrders
            f.Name = Name
            f.Price = Price

            f.Status = Status
            Return f
        End Function


        'ID
        Private _ID As Integer
        Public Property ID() As Integer Implements IGiftCard.ID
            Get
                Return (_ID)
            End Get
            Set(ByVal value As Integer)
                ' Unlike Name and Price, changing the ID does not mark the card Edited.
                _ID = value
            End Set
        End Property


        Private _dependantOrders As Integer
        Public ReadOnly Property DependantOrders As Integer Implements IGiftCard.DependantOrders
            Get
                Return _dependantOrders
            End Get
        End Property

        Private _name As String
        Public Property Name As String Implements IGiftCard.Name
            Get
                Return _name
            End Get
            Set(ByVal value As String)
                _name = value
                Status = eStatus.Edited
            End Set
        End Property

        Private _parent As GiftCardList
        Public Overloads Property Parent() As IGiftCardList Implements IGiftCard.Parent
            Get
                Return _parent
            End Get
            Set(ByVal value As IGiftCardList)
                _parent = value
            End Set
        End Property


        Private _price As Double
        Public Property Price As Double Implements IGiftCard.Price
            Get
                Return _price
            End Get
            Set(ByVal value As Double)
                _price = value
                Status = eStatus.Edited
            End Set
        End Property


        Public Overrides Property UniqueKey As String
            Get
                ' The Integer ID is returned as text by implicit conversion; the setter converts
                ' back, so a non-numeric key raises an InvalidCastException.
                Return ID
            End Get
            Set(ByVal value As String)
                ID = value
            End Set
        End Property


        Public Overrides Function ToString() As String
            ' Lets list displays show the card by name; a card whose name was never set yields
            ' Nothing.
            Return Name
        End Function

    End Class




End Namespace
