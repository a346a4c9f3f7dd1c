' Stand-in for the Infragistics controls, written from this program's calls (namespace Infragistics.Win):
' appearances, value list items, the embedded editor text box and the shared enums.
Namespace Win

    Public Enum DefaultableBoolean
        [Default]
        [True]
        [False]
    End Enum

    Public Enum EmbeddableElementDisplayStyle
        [Default]
        Office2007
    End Enum

    Public Enum DropDownStyle
        [Default]
        DropDown
        DropDownList
    End Enum

    Public Enum UIElementButtonStyle
        [Default]
        Borderless80
        ButtonSoft
        Office2007Button
        Office2007RibbonButton
        WindowsVista
    End Enum

    Public Enum UIElementBorderStyle
        [Default]
        None
        Rounded1
        Rounded3
    End Enum

    Public Enum HAlign
        [Default]
        Right
    End Enum

    Public Enum GradientStyle
        [Default]
        ForwardDiagonal
    End Enum

    Public Enum ButtonDisplayStyle
        [Default]
        Never
    End Enum

    ''' <summary>Look of a control or part of it; assigning it to a control restyles the control, and later changes follow.</summary>
    Public Class Appearance
        Friend Event Changed As EventHandler

        Private _backColor, _foreColor, _borderColor As Color
        Private _image As Image

        Public Sub New()
            FontData = New FontData(Me)
        End Sub

        Public Sub New(key As String, id As Integer)
            Me.New()
            Me.Key = key
        End Sub

        Public ReadOnly Property Key As String
        Public ReadOnly Property FontData As FontData
        ''' <summary>
        ''' In this stub, BackColor2 and BackGradientStyle are only stored and never raise Changed
        ''' or restyle a control, unlike Infragistics, which paints a gradient background from them.
        ''' </summary>
        Public Property BackColor2 As Color
        Public Property BorderColor2 As Color
        Public Property BorderColor3DBase As Color
        Public Property BackGradientStyle As GradientStyle
        Public Property ImageHAlign As HAlign
        Public Property TextHAlignAsString As String
        Public Property TextVAlignAsString As String

        Public Property BackColor As Color
            Get
                Return _backColor
            End Get
            Set(value As Color)
                _backColor = value
                Notify()
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return _foreColor
            End Get
            Set(value As Color)
                _foreColor = value
                Notify()
            End Set
        End Property

        Public Property BorderColor As Color
            Get
                Return _borderColor
            End Get
            Set(value As Color)
                _borderColor = value
                Notify()
            End Set
        End Property

        Public Property Image As Image
            Get
                Return _image
            End Get
            Set(value As Image)
                _image = value
                Notify()
            End Set
        End Property

        Friend Sub Notify()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Colours and font that every control takes the same way.</summary>
        Friend Sub ApplyTo(target As Control)
            If Not BackColor.IsEmpty Then target.BackColor = BackColor
            If Not ForeColor.IsEmpty Then target.ForeColor = ForeColor
            Dim f As Font = FontFor(target.Font)
            If f IsNot target.Font Then target.Font = f
        End Sub

        ''' <summary>The given font made bold and/or resized as FontData asks; the same font when it asks nothing new.</summary>
        Friend Function FontFor(current As Font) As Font
            ' Only "True" changes the style here, in any letter case: "False" or any other text
            ' keeps the current style, so an already bold font stays bold in this stub, whereas in
            ' Infragistics False shows the text not bold.
            Dim bold As Boolean = String.Equals(FontData.BoldAsString, "True", StringComparison.OrdinalIgnoreCase)
            Dim style As FontStyle = If(bold, current.Style Or FontStyle.Bold, current.Style)
            Dim size As Single = If(FontData.SizeInPoints > 0, FontData.SizeInPoints, current.SizeInPoints)
            If style = current.Style AndAlso size = current.SizeInPoints Then Return current
            Return New Font(current.FontFamily, size, style)
        End Function

        ''' <summary>Text and image placement for labels and buttons.</summary>
        Friend Function TextAlign(current As ContentAlignment) As ContentAlignment
            Dim v As Integer = If(current >= ContentAlignment.BottomLeft, 256, If(current >= ContentAlignment.MiddleLeft, 16, 1))
            Dim h As Integer = CInt(current) \ v
            ' This stub acts only on "Center" and "Middle", so other values such as "Right" or
            ' "Bottom" keep the current placement, unlike Infragistics, which honours each
            ' horizontal and vertical alignment.
            If TextHAlignAsString = "Center" Then h = 2
            If TextVAlignAsString = "Middle" Then v = 16
            Return CType(h * v, ContentAlignment)
        End Function
    End Class

    Public Class FontData
        Private ReadOnly owner As Appearance
        Private _bold As String
        Private _size As Single

        Friend Sub New(owner As Appearance)
            Me.owner = owner
        End Sub

        Public Property BoldAsString As String
            Get
                Return _bold
            End Get
            Set(value As String)
                _bold = value
                owner.Notify()
            End Set
        End Property

        Public Property SizeInPoints As Single
            Get
                Return _size
            End Get
            Set(value As Single)
                _size = value
                owner.Notify()
            End Set
        End Property
    End Class

    ''' <summary>Appearances of an editor, found by their key.</summary>
    Public Class AppearancesCollection
        Inherits System.Collections.ObjectModel.KeyedCollection(Of String, Appearance)

        Protected Overrides Function GetKeyForItem(item As Appearance) As String
            Return item.Key
        End Function
    End Class

    ''' <summary>Holds the appearance a control shows, restyling the control when it is set or changed
    ''' and again once the control is created, after the designer has set its font.</summary>
    Friend Class AppearanceSlot
        Private ReadOnly apply As Action(Of Appearance)
        Private _value As Appearance

        Friend Sub New(target As Control, apply As Action(Of Appearance))
            Me.apply = apply
            If target IsNot Nothing Then AddHandler target.HandleCreated, AddressOf OnChanged
        End Sub

        Friend Property Value As Appearance
            Get
                Return _value
            End Get
            Set(value As Appearance)
                If _value IsNot Nothing Then RemoveHandler _value.Changed, AddressOf OnChanged
                _value = value
                If value IsNot Nothing Then AddHandler value.Changed, AddressOf OnChanged
                OnChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Private Sub OnChanged(sender As Object, e As EventArgs)
            If _value IsNot Nothing Then apply(_value)
        End Sub
    End Class

    Public Class ValueListItem
        Public Property DataValue As Object
        Public Property DisplayText As String

        Public Overrides Function ToString() As String
            Return If(DisplayText, Convert.ToString(DataValue))
        End Function
    End Class

    ''' <summary>Items of a combo or option set, kept in the owner's own list.</summary>
    Public Class ValueListItemsCollection
        Implements IEnumerable

        Private ReadOnly store As IList
        Private ReadOnly changed As Action

        Friend Sub New(store As IList, Optional changed As Action = Nothing)
            Me.store = store
            Me.changed = changed
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return store.Count
            End Get
        End Property

        Public Function Add(dataValue As Object) As ValueListItem
            Return Add(dataValue, Nothing)
        End Function

        Public Function Add(dataValue As Object, displayText As String) As ValueListItem
            Dim item As New ValueListItem With {.DataValue = dataValue, .DisplayText = displayText}
            AddRange({item})
            Return item
        End Function

        Public Sub AddRange(items As ValueListItem())
            For Each item As ValueListItem In items
                store.Add(item)
            Next
            changed?.Invoke()
        End Sub

        Public Sub RemoveAt(index As Integer)
            store.RemoveAt(index)
            changed?.Invoke()
        End Sub

        Public Sub Clear()
            store.Clear()
            changed?.Invoke()
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return store.GetEnumerator()
        End Function
    End Class

    ''' <summary>The text box a text editor edits in; it is added to the editor's controls when the editor is created.
    ''' With ShortcutsEnabled off it refuses the clipboard keys itself, since Mono's text box keeps that setting
    ''' without acting on it.</summary>
    Public Class EmbeddableTextBoxWithUIPermissions
        Inherits TextBox

        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
            Select Case keyData
                Case Keys.Control Or Keys.C, Keys.Control Or Keys.V, Keys.Control Or Keys.X,
                     Keys.Control Or Keys.Insert, Keys.Shift Or Keys.Insert, Keys.Shift Or Keys.Delete
                    If Not ShortcutsEnabled Then Return True
            End Select
            Return MyBase.ProcessCmdKey(msg, keyData)
        End Function
    End Class

End Namespace
