''' <summary>
''' One tracked search keyword for an engine and a region, with read-only rank figures, the last
''' check date, and the matched website and URL; deletion is recorded as a date and a user.
''' </summary>
Public Interface IKeyword
    Inherits ISingleBaseValidator

    Property Parent() As IKeywordList

    Property ID() As Integer
    Property Name() As String
    Property SearchEngine() As ISearchEngine
    Property SearchRegion() As ISearchRegion

    ''' <summary>
    ''' The rank figures have no setters here, so callers read them but can't change them through
    ''' this interface.
    ''' </summary>
    ReadOnly Property Rank() As Integer
    ReadOnly Property TopRank() As Integer
    ReadOnly Property Rank1() As Integer
    ReadOnly Property Rank7() As Integer
    ReadOnly Property Rank30() As Integer
    ReadOnly Property LastChecked() As DateTime
    ReadOnly Property TotalWebsites() As Long

    Property Deleted() As DateTime
    Property DeletedBy() As IUser

    ReadOnly Property Website() As IKeywordWebsite
    ReadOnly Property UrlFound() As String
End Interface
