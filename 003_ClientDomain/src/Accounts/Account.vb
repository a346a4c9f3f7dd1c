' Holds an account's theme, sort style, group IDs, type and lifetime sales as a serializable
' contact object exposed through IAccount. Every property setter stores the new value and then
' sets the inherited Status to Modified, which marks the object as changed. LifetimeSales has no
' setter here, so this class never changes it.
#Region " Imports "
Imports System.Data.SqlClient
Imports SciTech.DataAccess
Imports ClientDomain.Data
Imports BELRAVEL.BELRAVELInterfaces
Imports CartInterfaces
Imports CartInterfaces.Data
Imports CartInterfaces.Business
Imports CartInterfaces.Business.Catalogs
Imports BELRAVEL
Imports BELRAVEL.CartUtil
Imports ClientDomain.Data.Accounts
Imports System.Runtime.CompilerServices


#End Region
Namespace Business.Accounts

    <System.Serializable()> Public Class Account
        Inherits ContactBase
        Implements IAccount

#Region " Declarations "
        Private _active As Boolean
        Private _typeID As Integer
        Private _insert() As SqlParameter


#End Region

#Region "Properties"
        Private _themeID As Integer
        Public Property ThemeID() As Integer Implements IAccount.ThemeID
            Get
                Return _themeID
            End Get
            Set(ByVal value As Integer)
                _themeID = value
                ' The status is set on every assignment, even when the new value equals the old
                ' one, because the setter does no comparison.
                Me.Status = eStatus.Modified
            End Set
        End Property

        Private _sortStyle As String
        Public Property SortStyle() As String Implements IAccount.SortStyle
            Get
                Return _sortStyle
            End Get
            Set(ByVal value As String)
                _sortStyle = value
                Me.Status = eStatus.Modified
            End Set
        End Property

        Private _lifeTimeSales As Double
        Public ReadOnly Property LifetimeSales() As Double Implements IAccount.LifetimeSales
            Get
                Return _lifeTimeSales
            End Get
        End Property

        Private _groupIDs As HashSet(Of Integer)
        Public Property GroupIDs() As HashSet(Of Integer) Implements IAccount.GroupIDs
            Get
                ' The set is created on first read, so a get never returns Nothing, even after
                ' Nothing was assigned. Adding or removing IDs on the returned set changes it in
                ' place without setting Status to Modified; only assigning a whole new set does
                ' that.
                If _groupIDs Is Nothing Then
                    _groupIDs = New HashSet(Of Integer)
                End If
                Return _groupIDs
            End Get
            Set(ByVal value As HashSet(Of Integer))
                _groupIDs = value
                Me.Status = eStatus.Modified
            End Set
        End Property


        Public Property TypeID() As Integer Implements IAccount.TypeID
            Get
                Return _typeID
            End Get
            Set(ByVal Value As Integer)
                _typeID = Value
                Status = eStatus.Modified
            End Set
        End Property

#End Region


    End Class

End Namespace
