Imports BELRAVEL
Imports BELRAVEL.BELRAVELInterfaces

Namespace Business.Orders
    ''' <summary>
    ''' The list a GiftCard belongs to. Nothing in the project calls its members yet, so they are plain.
    ''' </summary>
    <Serializable()> _
    Public Class GiftCardList
        Implements IGiftCardList

        ''' <summary>
        ''' The class has no collection field, so no list state sits behind Count, Item, GetList or
        ''' Save. Each of them throws whatever id, name or OmitStatus it is given.
        ''' </summary>
        Public Function Count() As Long Implements IGiftCardList.Count
            Throw New NotSupportedException
        End Function
        Public Function Delete(ByVal Card As IGiftCard) As Boolean Implements IGiftCardList.Delete
            Throw New NotSupportedException
        End Function
        ''' <summary>
        ''' The two default Item overloads differ only by parameter type. cards(5) binds to the
        ''' Integer overload and cards("x") to the String overload at compile time.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal id As Integer) As IGiftCard Implements IGiftCardList.Item
            Get
                Throw New NotSupportedException
            End Get
        End Property
        Default Public ReadOnly Property Item(ByVal Name As String) As IGiftCard Implements IGiftCardList.Item
            Get
                Throw New NotSupportedException
            End Get
        End Property
        Public Function Save() As Boolean Implements IGiftCardList.Save
            Throw New NotSupportedException
        End Function
        Public Function GetList() As ArrayList Implements IGiftCardList.GetList
            Throw New NotSupportedException
        End Function
        Public Function GetList(ByVal OmitStatus As eStatus) As ArrayList Implements IGiftCardList.GetList
            Throw New NotSupportedException
        End Function
        ''' <summary>
        ''' Load and NewGiftCard throw too, so no instance can gain cards through this class.
        ''' </summary>
        Public Function Load() As Boolean Implements IGiftCardList.Load
            Throw New NotSupportedException
        End Function
        Public Function NewGiftCard() As IGiftCard Implements IGiftCardList.NewGiftCard
            Throw New NotSupportedException
        End Function
        ''' <summary>
        ''' Neither flag is assigned anywhere in this class, so IsDirty and IsLoaded stay False for
        ''' every instance.
        ''' </summary>
        Public ReadOnly Property IsDirty As Boolean Implements IGiftCardList.IsDirty
        Public ReadOnly Property IsLoaded As Boolean Implements IGiftCardList.IsLoaded
    End Class
End Namespace
