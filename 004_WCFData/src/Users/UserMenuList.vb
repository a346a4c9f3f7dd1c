' Holds a user's menu tree. The top-level entries live in _Menus, and each entry carries
' ChildMenus and Shortcuts lists, with IDs compared as strings. The lookups search different
' depths: the integer and enum indexers look only at the children of top-level entries, the string
' indexer looks only at the top level, and FindItem and FindItemByID search the whole ChildMenus
' tree depth first. FindItemByID also understands a two-part "parent-shortcut" ID. Load and Save
' return False in this class.
Imports BELRAVEL

Namespace Users

    <Serializable()> _
    Public Class UserMenuList
        Implements BELRAVELInterfaces.IUserMenuList

        ''' <summary>
        ''' The top level of the menu tree. Deeper levels sit inside each entry's ChildMenus.
        ''' </summary>
        Protected _Menus As New ArrayList
        Protected _MenuLevel As eBackOfficeMEnuType
        Protected _Parent As BELRAVELInterfaces.IUser

        Function Count() As System.Int64 Implements BELRAVELInterfaces.IUserMenuList.Count
            Return _Menus.Count
        End Function

        Function GetList() As System.Collections.ArrayList Implements BELRAVELInterfaces.IUserMenuList.GetList
            Return _Menus
        End Function

        Default Public ReadOnly Property Item(ByVal id As eMenuItem) As BELRAVELInterfaces.IUserMenu Implements BELRAVELInterfaces.IUserMenuList.Item
            Get
                ' The enum value is converted to its integer and handled by the Int32 indexer.
                Return Item(CInt(id))
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal id As Int32) As BELRAVELInterfaces.IUserMenu Implements BELRAVELInterfaces.IUserMenuList.Item
            Get
                Try
                    ' Only second-level entries are checked, against id.ToString. Any exception
                    ' during the walk, such as an entry that is not an IUserMenu, yields Nothing.
                    For Each mnu As BELRAVELInterfaces.IUserMenu In _Menus
                        For Each child As BELRAVELInterfaces.IUserMenu In mnu.ChildMenus
                            If child.ID = id.ToString Then Return child
                        Next
                    Next
                Catch
                    Return Nothing
                End Try
                Return Nothing
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal name As String) As BELRAVELInterfaces.IUserMenu Implements BELRAVELInterfaces.IUserMenuList.Item
            Get
                Try
                    ' Top-level entries only, matched by Name. A non-UserMenu entry throws inside
                    ' the Try and gives Nothing.
                    For Each mnu As UserMenu In _Menus
                        If mnu.Name = name Then
                            Return mnu
                        End If
                    Next
                    Return Nothing
                Catch ex As Exception
                    Return Nothing
                End Try
            End Get
        End Property

        ''' <summary>
        ''' Returns False without loading anything unless a subclass overrides it.
        ''' </summary>
        Overridable Function Load(ByVal MenuType As eBackOfficeMEnuType, ByVal UserID As Integer) As Boolean Implements BELRAVELInterfaces.IUserMenuList.Load
            Return False
        End Function

        Public ReadOnly Property MenuType() As eBackOfficeMEnuType Implements BELRAVELInterfaces.IUserMenuList.MenuType
            Get
                Return _MenuLevel
            End Get
        End Property

        Function Save() As Boolean Implements BELRAVELInterfaces.IUserMenuList.Save
            Return False
        End Function

        Public Property Parent() As BELRAVELInterfaces.IUser Implements BELRAVELInterfaces.IUserMenuList.Parent
            Get
                Return _Parent
            End Get
            Set(ByVal Value As BELRAVELInterfaces.IUser)
                _Parent = Value
            End Set
        End Property

        Public ReadOnly Property IsDirty() As Boolean Implements BELRAVELInterfaces.IUserMenuList.IsDirty
            Get
                ' Checks the top-level entries only. Whether children count as well depends on
                ' UserMenu.IsDirty.
                For Each Menu As UserMenu In GetList()
                    If Menu.IsDirty Then Return True
                Next
                Return False
            End Get
        End Property

        Public ReadOnly Property FindItem(ByVal Name As String) As BELRAVELInterfaces.IUserMenu Implements BELRAVELInterfaces.IUserMenuList.FindItem
            Get
                Return GetItem(_Menus, Name)
            End Get
        End Property

        Private Function GetItem(ByVal Containter As ArrayList, ByVal Name As String) As UserMenu
            ' Pre-order depth-first search: each entry is tested before its ChildMenus are
            ' searched, so the first match in that order wins.
            For Each item As UserMenu In Containter
                If item.Name = Name Then  'привел в соответствие с принятой моделью GetList()- дерево, все айди текстом.
                    Return item
                End If

                If item.ChildMenus.Count > 0 Then
                    Dim res As UserMenu = GetItem(item.ChildMenus, Name)
                    If Not res Is Nothing Then Return res
                End If
            Next
            Return Nothing
        End Function

        Private Function GetItemByID(ByVal Containter As ArrayList, ByVal ID As String) As UserMenu
            For Each item As UserMenu In Containter
                ' An ID of the form "12-7" first finds the entry with ID "12" anywhere in the
                ' ChildMenus tree, then searches that entry's Shortcuts (and their children) for
                ' "7".
                Dim sp As String() = Split(ID, "-")
                If item.ID = sp(0) Then  'Тяжелая заплатка для дерева. анализирую ИДЭ1-ИД2 ?
                    If sp.Length > 1 Then
                        ' Once the first segment matches, this result is returned even if it is
                        ' Nothing, so other entries with the same first ID are never tried.
                        ' Segments after the second are ignored.
                        Return GetItemByID(item.Shortcuts, sp(1))
                    End If
                    Return item
                End If

                If item.ChildMenus.Count > 0 Then
                    Dim res As UserMenu = GetItemByID(item.ChildMenus, ID)
                    If Not res Is Nothing Then Return res
                End If
            Next
            Return Nothing
        End Function


        Public ReadOnly Property FindItemByID(ByVal ID As String) As BELRAVELInterfaces.IUserMenu Implements BELRAVELInterfaces.IUserMenuList.FindItemByID
            Get
                ' The search starts from the top-level list and follows ChildMenus downward.
                Return GetItemByID(_Menus, ID)
            End Get
        End Property
    End Class
End Namespace
