' Stand-in for the Infragistics controls, written from this program's calls (namespace Infragistics.Win.UltraWinListView):
' a details list view with a check box and an image per item.
Namespace Win.UltraWinListView

    Public Enum UltraListViewStyle
        [Default]
        Details
    End Enum

    Public Enum SelectionType
        [Default]
        SingleAutoDeselect
    End Enum

    Public Enum CheckBoxStyle
        [Default]
        CheckBox
    End Enum

    ''' <summary>A ListView; the item and view settings the designer sets take effect at EndInit.</summary>
    Public Class UltraListView
        Inherits ListView
        Implements ISupportInitialize

        Public Sub New()
            Items = New UltraListViewItemsCollection(MyBase.Items)
            Columns.Add(New ColumnHeader)
        End Sub

        Public Shadows ReadOnly Property Items As UltraListViewItemsCollection
        Public ReadOnly Property ItemSettings As New UltraListViewItemSettings
        Public ReadOnly Property ViewSettingsDetails As New UltraListViewDetailsSettings
        ''' <summary>
        ''' View, like ItemSettings and ViewSettingsDetails, is read only in EndInit in this stub,
        ''' so a change made after EndInit does not change the list, unlike Infragistics, where the
        ''' list view follows the change at once.
        ''' </summary>
        Public Shadows Property View As UltraListViewStyle

        Public ReadOnly Property MainColumn As ColumnHeader
            Get
                Return Columns(0)
            End Get
        End Property

        ''' <summary>The columns after the main one.</summary>
        Public ReadOnly Property SubItemColumns As ColumnHeaderCollection
            Get
                ' In this stub this is every column, with the main column at index 0, unlike
                ' Infragistics, where SubItemColumns holds only the columns after the main one.
                Return Columns
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            LabelEdit = ItemSettings.AllowEdit = DefaultableBoolean.True
            MultiSelect = ItemSettings.SelectionType <> SelectionType.SingleAutoDeselect
            CheckBoxes = ViewSettingsDetails.CheckBoxStyle = CheckBoxStyle.CheckBox
            FullRowSelect = ViewSettingsDetails.FullRowSelect
            If View = UltraListViewStyle.Details Then MyBase.View = System.Windows.Forms.View.Details
        End Sub
    End Class

    Public Class UltraListViewItemSettings
        Public Property AllowEdit As DefaultableBoolean
        Public Property SelectionType As SelectionType
    End Class

    Public Class UltraListViewDetailsSettings
        Public Property CheckBoxStyle As CheckBoxStyle
        Public Property FullRowSelect As Boolean
    End Class

    Public Class UltraListViewSubItemColumn
        Inherits ColumnHeader

        Public Sub New(key As String)
            Me.Key = key
        End Sub

        Public Property Key As String
            Get
                Return Name
            End Get
            Set(value As String)
                Name = value
            End Set
        End Property
    End Class

    Public Class UltraListViewItemsCollection
        Implements IEnumerable

        Private ReadOnly store As ListView.ListViewItemCollection

        Friend Sub New(store As ListView.ListViewItemCollection)
            Me.store = store
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As UltraListViewItem
            Get
                Return DirectCast(store(index), UltraListViewItem)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return store.Count
            End Get
        End Property

        Public Function Add(key As String, text As String) As UltraListViewItem
            Dim item As New UltraListViewItem(text) With {.Name = key}
            store.Add(item)
            Return item
        End Function

        Public Sub Remove(item As UltraListViewItem)
            store.Remove(item)
        End Sub

        Public Sub RemoveAt(index As Integer)
            store.RemoveAt(index)
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return store.GetEnumerator()
        End Function
    End Class

    ''' <summary>A list item whose sub-items are counted from 0 after the main column and whose
    ''' appearance image is shown beside its check box.</summary>
    Public Class UltraListViewItem
        Inherits ListViewItem

        Friend Sub New(text As String)
            MyBase.New(text)
            AddHandler Appearance.Changed, AddressOf ShowImage
        End Sub

        Public ReadOnly Property Appearance As New Appearance

        Public Property CheckState As CheckState
            Get
                ' This stub keeps only checked or unchecked, so setting Indeterminate reads back
                ' as Unchecked, unlike Infragistics, where an item can hold the Indeterminate
                ' state.
                Return If(Checked, CheckState.Checked, CheckState.Unchecked)
            End Get
            Set(value As CheckState)
                Checked = value = CheckState.Checked
            End Set
        End Property

        Public Shadows ReadOnly Property SubItems(index As Integer) As UltraListViewSubItem
            Get
                While MyBase.SubItems.Count <= index + 1
                    MyBase.SubItems.Add(New UltraListViewSubItem)
                End While
                Return DirectCast(MyBase.SubItems(index + 1), UltraListViewSubItem)
            End Get
        End Property

        Private Sub ShowImage(sender As Object, e As EventArgs)
            If Appearance.Image Is Nothing OrElse ListView Is Nothing Then Return
            If ListView.SmallImageList Is Nothing Then ListView.SmallImageList = New ImageList
            ListView.SmallImageList.Images.Add(Appearance.Image)
            ImageIndex = ListView.SmallImageList.Images.Count - 1
        End Sub
    End Class

    Public Class UltraListViewSubItem
        Inherits ListViewItem.ListViewSubItem

        Private _value As Object

        Public Property Value As Object
            Get
                Return _value
            End Get
            Set(value As Object)
                _value = value
                Text = Convert.ToString(value)
            End Set
        End Property
    End Class

End Namespace
