' Describes one back-office menu entry that is rebuilt from a binary stream. Its children and
' shortcuts are nested entries of the same type. ReadFrom fills every field in one fixed order,
' attaching children to this entry and to the shared root list. Category entries and shortcuts are
' read with no parent or root. IsDirty walks the child tree, and CompareTo orders sibling entries.
' Image and LocalVersion read files found relative to the application directory and Path.
Imports System.Drawing
Imports BELRAVEL

Namespace Users

    <Serializable()> Public Class UserMenu
        Inherits SingleBase
        Implements BELRAVELInterfaces.IUserMenu, IComparable

        Public Property Category1 As BELRAVELInterfaces.IUserMenu Implements BELRAVELInterfaces.IUserMenu.Category1
        Public Property Category2 As BELRAVELInterfaces.IUserMenu Implements BELRAVELInterfaces.IUserMenu.Category2
        Public Property DefaultAccessLevel As BELRAVELInterfaces.IUserAccessLevel Implements BELRAVELInterfaces.IUserMenu.DefaultAccessLevel
        Public Property DisplayOrder As Integer Implements BELRAVELInterfaces.IUserMenu.DisplayOrder
        Public Property ID As String Implements BELRAVELInterfaces.IUserMenu.ID
        ''' <summary>
        ''' Backed by _Img, the field that ReadFrom fills.
        ''' </summary>
        Public Property ImgPath As String Implements BELRAVELInterfaces.IUserMenu.ImgPath
            Get
                Return _Img
            End Get
            Set(value As String)
                _Img = value
            End Set
        End Property
        Private _Img As String
        Public Property Level As BELRAVEL.eBackOfficeMenu Implements BELRAVELInterfaces.IUserMenu.Level
        Public Property Name As String Implements BELRAVELInterfaces.IUserMenu.Name
        Public Property Parent As BELRAVELInterfaces.IUserMenu Implements BELRAVELInterfaces.IUserMenu.Parent
        Public Property Path As String Implements BELRAVELInterfaces.IUserMenu.Path
        Public Property RootParent As BELRAVELInterfaces.IUserMenuList Implements BELRAVELInterfaces.IUserMenu.RootParent
        ''' <summary>
        ''' Filled only by ReadFrom; callers get the live list, not a copy.
        ''' </summary>
        Public ReadOnly Property ChildMenus As System.Collections.ArrayList Implements BELRAVELInterfaces.IUserMenu.ChildMenus
            Get
                Return _ChildMenus
            End Get
        End Property

        Private _ChildMenus As New ArrayList

        ''' <summary>
        ''' Joins the names that are present, so categories A and B on entry C give "A - B - C".
        ''' Without Category1, Category2 is ignored even if set.
        ''' </summary>
        Public Overrides Function ToString() As String
            If Category1 Is Nothing Then
                Return Name
            ElseIf Category2 Is Nothing Then
                Return Category1.Name & " - " & Name
            Else
                Return Category1.Name & " - " & Category2.Name & " - " & Name
            End If
        End Function


        ''' <summary>
        ''' obj must be castable to IUserMenu. Lower DisplayOrder sorts first, so 2 against 5
        ''' returns -1. Ties fall back to an ordinal-culture string comparison of the ToString
        ''' labels, which makes entries in the same category group by name.
        ''' </summary>
        Public Function CompareTo(obj As Object) As Integer Implements System.IComparable.CompareTo
            Dim o As BELRAVELInterfaces.IUserMenu = obj
            If DisplayOrder < o.DisplayOrder Then Return -1
            If DisplayOrder > o.DisplayOrder Then Return 1

            Return String.Compare(ToString, o.ToString)
        End Function

        Public Property EntryClass As String Implements BELRAVELInterfaces.IUserMenu.EntryClass
        Public Property LatestVersion As String Implements BELRAVELInterfaces.IUserMenu.LatestVersion
        Public Property RequiredNewestVersion As Boolean Implements BELRAVELInterfaces.IUserMenu.RequiredNewestVersion
        ''' <summary>
        ''' Keyed by ID, so setting UniqueKey rewrites ID.
        ''' </summary>
        Public Overrides Property UniqueKey As String Implements BELRAVELInterfaces.IUserMenu.UniqueKey
            Get
                Return ID
            End Get
            Set(value As String)
                ID = value
            End Set
        End Property
        Public Property DownloadPath As String Implements BELRAVELInterfaces.IUserMenu.DownloadPath
        ''' <summary>
        ''' Loaded once and cached in _Image. An image already read from the stream is returned
        ''' without touching disk.
        ''' </summary>
        Public ReadOnly Property Image As System.Drawing.Bitmap Implements BELRAVELInterfaces.IUserMenu.Image
            Get
                ' An empty ImgPath or no file at Path skips loading and returns the cached value,
                ' which may be Nothing.
                If _Image Is Nothing AndAlso ImgPath <> "" AndAlso IO.File.Exists(My.Application.Info.DirectoryPath & "\" & Path) Then
                    Dim b As Bitmap = Nothing
                    Try
                        ' The icon is expected in the same folder as the module at Path.
                        b = New Bitmap(My.Application.Info.DirectoryPath & "\" & IO.Path.GetDirectoryName(Path) & "\" & ImgPath)
                    Catch ex As Exception
                        Throw New Exception(Name & " Module Icon is missing")
                    End Try

                    Dim cloned As Bitmap = Nothing
                    Try
                        ' Only the clone is kept, so the file-backed bitmap can be disposed below
                        ' and the file is not held open.
                        cloned = b.Clone
                    Finally
                    End Try
                    _Image = cloned
                    b.Dispose()
                    b = Nothing

                End If
                Return _Image
            End Get
        End Property
        Private _Image As System.Drawing.Bitmap
        ''' <summary>
        ''' A clean entry still reports dirty if any descendant does, because the check recurses
        ''' through ChildMenus.
        ''' </summary>
        Public Overrides ReadOnly Property IsDirty As Boolean
            Get
                If MyBase.IsDirty Then Return True

                For Each o As WCFData.Users.UserMenu In ChildMenus
                    If o.IsDirty Then Return True
                Next
                Return False
            End Get
        End Property
        Public Overridable Function Clone() As BELRAVELInterfaces.IUserMenu Implements BELRAVELInterfaces.IUserMenu.Clone
            Return Nothing
        End Function

        ''' <summary>
        ''' Reads the assembly version of the module at the application directory plus Path. Any
        ''' failure, such as a missing file or a non-assembly file, yields "".
        ''' </summary>
        Public Overridable ReadOnly Property LocalVersion As String Implements BELRAVELInterfaces.IUserMenu.LocalVersion
            Get
                Try
                    Dim name As Reflection.AssemblyName
                    name = Reflection.AssemblyName.GetAssemblyName(My.Application.Info.DirectoryPath & "\" & Path)
                    Return name.Version.ToString
                Catch ex As Exception
                    Return ""
                End Try
            End Get
        End Property
        ''' <summary>
        ''' With Path "Modules\Sales.dll" and EntryFolder "C:\Apps\Sales", the folder contains
        ''' "Sales" past index 0, so "C:\Apps\Sales\Sales.dll" is read. Otherwise the full Path is
        ''' appended to EntryFolder. A match at index 0 takes the second branch.
        ''' </summary>
        Public Overridable ReadOnly Property LocalVersion(ByVal EntryFolder As String) As String Implements BELRAVELInterfaces.IUserMenu.LocalVersion
            Get
                Try
                    Dim name As Reflection.AssemblyName
                    If EntryFolder.IndexOf(IO.Path.GetFileNameWithoutExtension(Path)) > 0 Then
                        name = Reflection.AssemblyName.GetAssemblyName(EntryFolder & "\" & IO.Path.GetFileName(Path))
                        Return name.Version.ToString
                    Else
                        name = Reflection.AssemblyName.GetAssemblyName(EntryFolder & "\" & Path)
                        Return name.Version.ToString
                    End If
                Catch ex As Exception
                    Return ""
                End Try
            End Get
        End Property

        Public Property DataObject As String Implements BELRAVELInterfaces.IUserMenu.DataObject
        Public ReadOnly Property Shortcuts As System.Collections.ArrayList Implements BELRAVELInterfaces.IUserMenu.Shortcuts
            Get
                Return _shortcuts
            End Get
        End Property
        Private _shortcuts As New ArrayList

        Public Sub WriteTo(bw As System.IO.BinaryWriter, DetatilLevel As BELRAVEL.eDetailLevel) Implements BELRAVELInterfaces.IUserMenu.WriteTo
            Throw New NotSupportedException
        End Sub

        ''' <summary>
        ''' Field order here must match the writer exactly, since nothing in the stream marks field
        ''' boundaries.
        ''' </summary>
        Public Sub ReadFrom(br As System.IO.BinaryReader, parent As BELRAVELInterfaces.IUserMenu, root As BELRAVELInterfaces.IUserMenuList) Implements BELRAVELInterfaces.IUserMenu.ReadFrom
            _Parent = parent
            _RootParent = root
            Dim lvl As BELRAVEL.eDetailLevel = br.ReadByte
            ' Bit flags mark optional parts. For example, 5 means Category1 and DefaultAccessLevel
            ' follow, while Category2 and the image are absent. Bit 8 is checked later, after
            ' DownloadPath.
            Dim nulls As Byte = br.ReadByte
            If nulls And 1 Then
                _Category1 = New UserMenu
                ' Category entries are detached: they have no parent or root.
                _Category1.ReadFrom(br, Nothing, Nothing)
            End If
            If nulls And 2 Then
                _Category2 = New UserMenu
                _Category2.ReadFrom(br, Nothing, Nothing)
            End If
            If nulls And 4 Then
                _DefaultAccessLevel = New UserAccessLevel
                _DefaultAccessLevel.ReadFrom(br)
            End If
            _DisplayOrder = br.ReadInt32
            _ID = br.ReadString
            _Img = br.ReadString
            _Level = br.ReadByte
            _Name = br.ReadString
            _Path = br.ReadString

            ' When the detail level read is 1, the child count and children are absent; the same
            ' rule applies to shortcuts below.
            If lvl <> 1 Then
                Dim c As Integer = br.ReadInt32
                For i = 0 To c - 1
                    Dim m As New UserMenu
                    ' Each child recurses with this entry as parent and inherits the same root
                    ' list.
                    m.ReadFrom(br, Me, _RootParent)
                    _ChildMenus.Add(m)
                Next
            End If
            _EntryClass = br.ReadString
            _LatestVersion = br.ReadString
            _RequiredNewestVersion = br.ReadBoolean
            _DownloadPath = br.ReadString

            If nulls And 8 Then
                Dim ln As Integer = br.ReadInt32
                ' Rejects a negative length, or one longer than the bytes left on a seekable
                ' stream, before allocating the buffer.
                If ln < 0 OrElse (br.BaseStream.CanSeek AndAlso ln > br.BaseStream.Length - br.BaseStream.Position) Then
                    Throw New IO.EndOfStreamException()
                End If
                ' The MemoryStream is left open because GDI+ images may keep reading their source
                ' stream.
                Dim ms As New IO.MemoryStream(br.ReadBytes(ln))
                _Image = System.Drawing.Image.FromStream(ms)
            End If

            _dataObject = br.ReadString

            ' The second counted list holds the shortcuts.
            If lvl <> 1 Then
                Dim c As Integer = br.ReadInt32
                For i = 0 To c - 1
                    Dim m As New UserMenu
                    m.ReadFrom(br, Nothing, Nothing)
                    _shortcuts.Add(m)
                Next
            End If

            ' Stored with Date.ToBinary, which keeps the DateTimeKind.
            _allowedUntil = Date.FromBinary(br.ReadInt64)
            _visited = br.ReadBoolean
            _trialAllowed = br.ReadBoolean
            _tutorialCatID = br.ReadInt32
            ' Status is read last, so the loaded entry takes the saved state.
            Status = br.ReadByte

        End Sub

        Public Property AllowedUntil As Date Implements BELRAVELInterfaces.IUserMenu.AllowedUntil
        Public Property isVisited As Boolean Implements BELRAVELInterfaces.IUserMenu.isVisited
            Get
                Return _visited
            End Get
            Set(value As Boolean)
                _visited = value
            End Set
        End Property
        Private _visited As Boolean
        Public Property TutorialCatID As Integer Implements BELRAVELInterfaces.IUserMenu.TutorialCatID
            Get
                Return _tutorialCatID
            End Get
            Set(value As Integer)
                _tutorialCatID = value
            End Set
        End Property
        Private _tutorialCatID As Integer
        Public Property TrialAllowed As Boolean Implements BELRAVELInterfaces.IUserMenu.TrialAllowed
        Public Overridable Function RequestActivation() As Boolean Implements BELRAVELInterfaces.IUserMenu.RequestActivation
            Return False
        End Function
    End Class
End Namespace
