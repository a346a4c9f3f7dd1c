' Declares dashboard profiles and widgets. A profile has four top and four bottom widget slots and
' a first-row height, and it belongs to an access level, a department and a user. The list creates
' profiles, with one overload that takes a CloneFrom profile. It also resolves a profile for the
' current user or for a given department and user, and UserProfile takes an AllowDefault flag.
' Widgets exposes a List(Of IListItem).
Imports System.Data.SqlClient
Imports BELRAVEL.DBCommon.DBCommon
Public Interface IDashboardProfileList
    Function Count() As Long
    Function Load() As Boolean
    Function Delete(ByVal Profile As IDashboardProfile) As Boolean
    Function Save() As Boolean
    Function GetList() As List(Of IDashboardProfile)
    Function GetList(ByVal Profile As eUserAccessLevel) As List(Of IDashboardProfile)
    ReadOnly Property IsDirty() As Boolean

    ''' <summary>
    ''' NewProfile takes ProfileID as an Integer, while IDashboardProfile.ProfileID is typed
    ''' eUserAccessLevel, so callers convert between the two.
    ''' </summary>
    Function NewProfile(ByVal ProfileID As Integer, ByVal DepartmentID As Integer, ByVal UserID As Integer, ByVal Username As String) As IDashboardProfile
    Function NewProfile(ByVal ProfileID As Integer, ByVal DepartmentID As Integer, ByVal UserID As Integer, ByVal Username As String, ByVal CloneFrom As IDashboardProfile) As IDashboardProfile

    Function CurrentUserProfile(ByVal Profile As eUserAccessLevel) As IDashboardProfile
    Function UserProfile(ByVal Profile As eUserAccessLevel, ByVal DepartmentID As Integer, ByVal UserId As Integer, ByVal AllowDefault As Boolean) As IDashboardProfile

    ReadOnly Property Widgets() As List(Of IListItem)

End Interface

Public Interface IDashboardProfile
    Inherits ISingleBase
    ReadOnly Property ProfileID() As eUserAccessLevel
    ReadOnly Property UserID() As Integer
    ReadOnly Property DepartmentID() As Integer
    ReadOnly Property Username() As String
    ReadOnly Property Department() As IDepartment


    Property WidgetTop1() As IDashboardWidget
    Property WidgetTop2() As IDashboardWidget
    Property WidgetTop3() As IDashboardWidget
    Property WidgetTop4() As IDashboardWidget

    Property WidgetBottom1() As IDashboardWidget
    Property WidgetBottom2() As IDashboardWidget
    Property WidgetBottom3() As IDashboardWidget
    Property WidgetBottom4() As IDashboardWidget

    Property Row1Height() As Integer
    ''' <summary>
    ''' Takes the widget ID as an Integer, the same type as IDashboardWidget.ID.
    ''' </summary>
    Function IsWidgetUsed(ByVal WidgetID As Integer) As Boolean
End Interface

Public Interface IDashboardWidget
    Property ID() As Integer
    Property Name() As String
End Interface
