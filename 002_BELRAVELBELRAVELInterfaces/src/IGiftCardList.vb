''' <summary>
''' Loads, looks up, creates, deletes and saves gift cards; GetList has an overload that leaves out
''' cards with a given status.
''' </summary>
Public Interface IGiftCardList
    Function Count() As Long
    Function Delete(ByVal Card As IGiftCard) As Boolean

    ''' <summary>
    ''' The by-id lookup takes an Integer here, unlike the Long used by most sibling lists.
    ''' </summary>
    Default ReadOnly Property Item(ByVal id As Integer) As IGiftCard
    Default ReadOnly Property Item(ByVal Name As String) As IGiftCard
    Function Save() As Boolean
    Function GetList() As ArrayList
    Function GetList(ByVal OmitStatus As eStatus) As ArrayList
    Function Load() As Boolean
    Function NewGiftCard() As IGiftCard
    ReadOnly Property IsDirty() As Boolean
    ReadOnly Property IsLoaded() As Boolean

End Interface
