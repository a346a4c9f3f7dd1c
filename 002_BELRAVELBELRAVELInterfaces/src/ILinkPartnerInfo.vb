''' <summary>
''' Declares partner link entries (title, description, URL) and their list, which loads, saves and
''' deletes them. The list also offers RandomItem, and each entry can Clone itself.
''' </summary>
Public Interface ILinkPartnerInfo
    Inherits ISingleBaseValidator

    Property ID() As Integer
    Property Title() As String
    Property Description() As String
    Property URL() As String

    Property Parent() As ILinkPartnerInfoList
    Function Clone() As ILinkPartnerInfo

End Interface


Public Interface ILinkPartnerInfoList

    Function Count() As Int64

    ReadOnly Property [Item](ByVal title As String) As ILinkPartnerInfo
    ReadOnly Property [Item](ByVal id As Int64) As ILinkPartnerInfo

    ''' <summary>
    ''' Takes no argument, so the choice of entry rests wholly with the implementation.
    ''' </summary>
    ReadOnly Property RandomItem() As ILinkPartnerInfo
    Function Load() As Boolean
    Function Delete(ByVal LinkInfo As ILinkPartnerInfo) As Boolean
    Function Save() As Boolean
    Function GetList() As ArrayList

    ReadOnly Property IsDirty() As Boolean

    Function NewLinkInfo() As ILinkPartnerInfo

End Interface
