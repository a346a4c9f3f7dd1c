''' <summary>
''' Holds IOrderProcessDate entries for a website, loaded for a date range and keyed by Date, and
''' can move an item from one date to another.
''' </summary>
Public Interface IOrderProcessDateList
    'Extra
    Property Website() As IWebsite
    '-------------------------------------------------------------
#Region " Properities of IOrderProcessDateList "
    Function [Count]() As Long

    Default ReadOnly Property [Item](ByVal Dt As Date) As IOrderProcessDate

    Function [GetList]() As ArrayList

    Function [Load](ByVal FromDt As Date, ByVal ToDt As Date) As Boolean

    ReadOnly Property [IsDirty]() As Boolean

    Function [Save]() As Boolean

    ''' <summary>
    ''' Takes the old date as an IOrderProcessDate object but the new one as a plain Date.
    ''' </summary>
    Function [MoveItem](ByVal Item As IOrderItem, ByVal OldDate As IOrderProcessDate, ByVal NewDate As Date) As Boolean

#End Region


End Interface
