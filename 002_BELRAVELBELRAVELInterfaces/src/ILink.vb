''' <summary>
''' Declares one exchanged link and the list that holds links. Each ILink points back to its
''' ILinkList through Parent and refers to its category, subcategory, website and users as objects
''' rather than raw ids. ILinkList loads a filtered set, creates, deletes and imports members, and
''' writes the set back with Save, with IsDirty exposed beside it.
''' </summary>
Public Interface ILink
    Inherits ISingleBaseValidator

    Property Parent() As ILinkList

    '__id
    '__cat_id
    '__subcat_id
    '__id_website
    '__title
    '__url
    '__desc
    '__email

    '__recip_link
    '__submit_url
    '__dt_submit
    '__dt_approved
    '__dt_reject
    '__dt_deleted
    '__id_del_user
    '__id_modify_user
    '__dt_modify
    '__dt_lastcheck
    '__ic_blacklist


    '__view_code 1-business 2-women 3-show all banner 4-male
    '__approved bool
    '__dt_lastsent

    Property ID() As Integer
    ''' <summary>
    ''' SubCategory uses the same ILinkCategory type as Category, so a subcategory is simply another
    ''' category object.
    ''' </summary>
    Property Category() As ILinkCategory
    Property SubCategory() As ILinkCategory
    Property Title() As String
    Property URL() As String
    Property Description() As String
    Property Email() As String
    Property ReciprocalLink() As String
    Property SubmissionURL() As String
    ''' <summary>
    ''' Every date here is a non-nullable DateTime, so an unset date cannot be Nothing; an
    ''' unassigned value holds DateTime.MinValue.
    ''' </summary>
    Property Submitted() As DateTime
    Property Approved() As DateTime

    Property Website() As IWebsite
    Property Rejected() As DateTime
    Property Deleted() As DateTime
    Property DeletedBy() As IUser
    Property ModifiedBy() As IUser
    Property Modified() As DateTime
    Property LastCheck() As DateTime
    Property BlackListState() As eBlackListType

    ''' <summary>
    ''' Read-only, and its ILinkSearchEngineInfo object carries its own Load and IsLoaded.
    ''' </summary>
    ReadOnly Property SearchEngineInfo() As ILinkSearchEngineInfo
End Interface


Public Interface ILinkList

    Function Count() As Int64

    ''' <summary>
    ''' The overload is picked by argument type: Item("5") runs the name lookup, while Item(5)
    ''' widens the Integer to Int64 and runs the id lookup.
    ''' </summary>
    ReadOnly Property [Item](ByVal name As String) As ILink
    ReadOnly Property [Item](ByVal id As Int64) As ILink

    Function Load(ByVal Type As eLinkExchangeType, ByVal CategoryID As Integer, ByVal URL As String, ByVal Email As String) As Boolean
    Function Load(ByVal Type As eLinkExchangeType, ByVal CategoryID As Integer, ByVal SubCategoryID As Integer, ByVal URL As String, ByVal Email As String) As Boolean
    Function Delete(ByVal Link As ILink) As Boolean
    Function Save() As Boolean
    ''' <summary>
    ''' The ArrayList is untyped, so callers must cast each element to ILink.
    ''' </summary>
    Function GetList() As ArrayList

    ReadOnly Property IsDirty() As Boolean

    Function NewLink() As ILink

    Property Website() As IWebsite

    Function Import(ByVal Filename As String, ByVal HasHeaders As Boolean, _
                  ByVal Category As ILinkCategory, ByVal SubCategory As ILinkCategory) As Boolean

    Function MoveToBlackList() As Boolean
    Function ClearBlackListState() As Boolean

End Interface
