' Describes a site navigation link, with its target, type, placement and exposure, and the
' editable list that holds such links.
Imports BELRAVEL.CartEnums

Public Interface INavigationLink
    Property ID() As Integer
    Property Name() As String

    Property DisplayOrder() As Integer
    Property Target() As String
    Property Type() As eNavigationLinkType
    Property TargetName() As String
    Property Location() As eNavigationLinkLocation
    Property Exposure() As eNavigationLinkExposure
End Interface

Public Interface INavigationLinkList

Function Count() As Long
''' <summary>
''' The list can be indexed by a Name string or a Long id. An Integer argument widens to the Long
''' overload.
''' </summary>
Default ReadOnly Property Item(ByVal Name As String) As INavigationLink
Default ReadOnly Property Item(ByVal id As Long) As INavigationLink
Function Save() As Boolean
Function Load() As Boolean
Function GetList() As ArrayList
''' <summary>
''' This overload filters by one eNavigationLinkLocation and takes a flag for home-page use. The
''' other GetList overload takes no arguments.
''' </summary>
Function GetList(ByVal Location As eNavigationLinkLocation, ByVal ForHomePage As Boolean) As ArrayList

' Indicates items can be saved
ReadOnly Property IsDirty() As Boolean

Function NewLink() As INavigationLink

Function Delete(ByVal Link As INavigationLink) As Boolean

Sub SortAlphabetically()

End Interface
