' Stand-in for the Infragistics controls, written from this program's calls (namespace Infragistics.Win.UltraWinEditors):
' text, combo, check, option-set and date editors on top of the Windows Forms controls.
Namespace Win.UltraWinEditors

    ''' <summary>A framed editor whose typing happens in an embedded text box. The box is added to the editor's
    ''' controls when the editor's handle is created, so a ControlAdded handler wired by the form sees it.
    ''' NullText shows in grey while the editor is empty and not being edited.</summary>
    Public Class UltraTextEditor
        Inherits Control
        Implements ISupportInitialize

        Private WithEvents box As New EmbeddableTextBoxWithUIPermissions With {.BorderStyle = BorderStyle.None}
        Private ReadOnly look As AppearanceSlot
        Private _nullText As String = ""
        Private _passwordChar As Char
        Private showingNull, switching As Boolean

        Public Event ValueChanged As EventHandler

        Public Sub New()
            look = New AppearanceSlot(Me, AddressOf ApplyLook)
            SetStyle(ControlStyles.Selectable, False)
            SetStyle(ControlStyles.ResizeRedraw, True)
            BackColor = SystemColors.Window
        End Sub

        ''' <summary>
        ''' Appearances, DisplayStyle, StyleLibraryName and StyleSetName are only stored and used
        ''' nowhere in this stub, unlike Infragistics, where they style the editor.
        ''' </summary>
        Public ReadOnly Property Appearances As New AppearancesCollection
        Public Property NullTextAppearance As Appearance
        Public Property DisplayStyle As EmbeddableElementDisplayStyle
        Public Property StyleLibraryName As String
        Public Property StyleSetName As String

        ''' <summary>
        ''' Nothing until set here, unlike Infragistics, where reading an Appearance creates one.
        ''' </summary>
        Public Property Appearance As Appearance
            Get
                Return look.Value
            End Get
            Set(value As Appearance)
                look.Value = value
            End Set
        End Property

        Public Overrides Property Text As String
            Get
                Return If(showingNull, "", box.Text)
            End Get
            Set(value As String)
                ShowNullText(False)
                box.Text = value
                ShowNullText(Not box.Focused)
            End Set
        End Property

        Public Property NullText As String
            Get
                Return _nullText
            End Get
            Set(value As String)
                ShowNullText(False)
                _nullText = If(value, "")
                ShowNullText(Not box.Focused)
            End Set
        End Property

        Public Property PasswordChar As Char
            Get
                Return _passwordChar
            End Get
            Set(value As Char)
                _passwordChar = value
                UpdateBox()
            End Set
        End Property

        Public Property MaxLength As Integer
            Get
                Return box.MaxLength
            End Get
            Set(value As Integer)
                box.MaxLength = value
            End Set
        End Property

        Public Property [ReadOnly] As Boolean
            Get
                Return box.ReadOnly
            End Get
            Set(value As Boolean)
                box.ReadOnly = value
            End Set
        End Property

        Public Property AcceptsReturn As Boolean
            Get
                Return box.AcceptsReturn
            End Get
            Set(value As Boolean)
                box.AcceptsReturn = value
            End Set
        End Property

        ''' <summary>Shows or clears the grey NullText in the box; only called with True it checks that there is
        ''' nothing typed and a NullText to show.</summary>
        Private Sub ShowNullText(show As Boolean)
            show = show AndAlso _nullText <> "" AndAlso (showingNull OrElse box.Text = "")
            If show = showingNull Then Return
            switching = True
            showingNull = show
            box.Text = If(show, _nullText, "")
            switching = False
            UpdateBox()
        End Sub

        Private Sub UpdateBox()
            ' Only the ForeColor of NullTextAppearance is taken here, grey when it is unset, while
            ' Infragistics applies the whole appearance to the null text.
            Dim nullColor As Color = If(NullTextAppearance Is Nothing OrElse NullTextAppearance.ForeColor.IsEmpty, Color.Gray, NullTextAppearance.ForeColor)
            box.ForeColor = If(showingNull, nullColor, ForeColor)
            box.PasswordChar = If(showingNull, ChrW(0), _passwordChar)
            box.BackColor = BackColor
        End Sub

        Private Sub ApplyLook(a As Appearance)
            a.ApplyTo(Me)
            Invalidate()
        End Sub

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            If box.Parent Is Nothing Then Controls.Add(box)
        End Sub

        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            box.SetBounds(3, Math.Max(0, (Height - box.Height) \ 2), Math.Max(0, Width - 6), box.Height)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim a As Appearance = look.Value
            Using p As New Pen(If(a Is Nothing OrElse a.BorderColor.IsEmpty, SystemColors.ControlDark, a.BorderColor))
                e.Graphics.DrawRectangle(p, 0, 0, Width - 1, Height - 1)
            End Using
        End Sub

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            box.Focus()
        End Sub

        Protected Overrides Sub OnBackColorChanged(e As EventArgs)
            MyBase.OnBackColorChanged(e)
            UpdateBox()
        End Sub

        Protected Overrides Sub OnForeColorChanged(e As EventArgs)
            MyBase.OnForeColorChanged(e)
            UpdateBox()
        End Sub

        Protected Overrides Sub OnTabStopChanged(e As EventArgs)
            MyBase.OnTabStopChanged(e)
            box.TabStop = TabStop
        End Sub

        Protected Overrides Sub OnContextMenuChanged(e As EventArgs)
            MyBase.OnContextMenuChanged(e)
            box.ContextMenu = ContextMenu
        End Sub

        Private Sub box_TextChanged(sender As Object, e As EventArgs) Handles box.TextChanged
            If Not switching Then RaiseEvent ValueChanged(Me, EventArgs.Empty)
        End Sub

        Private Sub box_Enter(sender As Object, e As EventArgs) Handles box.Enter
            ShowNullText(False)
        End Sub

        Private Sub box_Leave(sender As Object, e As EventArgs) Handles box.Leave
            ShowNullText(True)
        End Sub

        Private Sub box_KeyDown(sender As Object, e As KeyEventArgs) Handles box.KeyDown
            OnKeyDown(e)
        End Sub

        Private Sub box_KeyUp(sender As Object, e As KeyEventArgs) Handles box.KeyUp
            OnKeyUp(e)
        End Sub

        Private Sub box_KeyPress(sender As Object, e As KeyPressEventArgs) Handles box.KeyPress
            OnKeyPress(e)
        End Sub

        Private Sub box_MouseDown(sender As Object, e As MouseEventArgs) Handles box.MouseDown
            OnMouseDown(e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A combo box whose items are ValueListItems; ValueChanged follows every change of the selection.
    ''' NullText shows in grey over the box, on the box's background, while it is empty and not being typed in; a click on it focuses the box (and opens a fixed list).</summary>
    Public Class UltraComboEditor
        Inherits ComboBox
        Implements ISupportInitialize

        Private ReadOnly look As AppearanceSlot
        Private WithEvents cue As New Label With {.TextAlign = ContentAlignment.MiddleLeft, .Visible = False}
        Private _nullText As String

        Public Event ValueChanged As EventHandler
        Public Event EditorButtonClick As EventHandler(Of EditorButtonEventArgs)

        Public Sub New()
            look = New AppearanceSlot(Me, Sub(a) a.ApplyTo(Me))
            Items = New ValueListItemsCollection(MyBase.Items)
            ButtonsLeft = New EditorButtonsCollection(Me)
        End Sub

        Public Shadows ReadOnly Property Items As ValueListItemsCollection
        Public ReadOnly Property ButtonsLeft As EditorButtonsCollection
        ''' <summary>
        ''' DisplayStyle and DropDownButtonDisplayStyle are only stored and change nothing drawn
        ''' here, unlike Infragistics, where they set the look of the editor and of its drop-down
        ''' button.
        ''' </summary>
        Public Property DisplayStyle As EmbeddableElementDisplayStyle
        Public Property NullTextAppearance As Appearance
        Public Property DropDownButtonDisplayStyle As ButtonDisplayStyle

        Public Property NullText As String
            Get
                Return _nullText
            End Get
            Set(value As String)
                _nullText = value
                ShowNullText()
            End Set
        End Property

        Private Sub ShowNullText()
            cue.Text = _nullText
            cue.ForeColor = If(NullTextAppearance Is Nothing OrElse NullTextAppearance.ForeColor.IsEmpty, Color.Gray, NullTextAppearance.ForeColor)
            cue.BackColor = BackColor
            cue.SetBounds(2, 2, Math.Max(0, Width - SystemInformation.VerticalScrollBarWidth - 4), Math.Max(0, Height - 4))
            cue.Visible = _nullText <> "" AndAlso Text = "" AndAlso Not (MyBase.DropDownStyle = ComboBoxStyle.DropDown AndAlso ContainsFocus)
            If cue.Visible Then cue.BringToFront()
        End Sub

        Private Sub cue_MouseDown(sender As Object, e As MouseEventArgs) Handles cue.MouseDown
            Focus()
            DroppedDown = MyBase.DropDownStyle = ComboBoxStyle.DropDownList
        End Sub

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            If cue.Parent Is Nothing Then Controls.Add(cue)
            ShowNullText()
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            ShowNullText()
        End Sub

        Protected Overrides Sub OnEnter(e As EventArgs)
            MyBase.OnEnter(e)
            ShowNullText()
        End Sub

        Protected Overrides Sub OnLeave(e As EventArgs)
            MyBase.OnLeave(e)
            ShowNullText()
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            ShowNullText()
        End Sub

        Protected Overrides Sub OnBackColorChanged(e As EventArgs)
            MyBase.OnBackColorChanged(e)
            ShowNullText()
        End Sub

        Public Property Appearance As Appearance
            Get
                Return look.Value
            End Get
            Set(value As Appearance)
                look.Value = value
            End Set
        End Property

        Public Shadows Property SelectedItem As ValueListItem
            Get
                Return TryCast(MyBase.SelectedItem, ValueListItem)
            End Get
            Set(value As ValueListItem)
                MyBase.SelectedItem = value
            End Set
        End Property

        Public Shadows Property DropDownStyle As DropDownStyle
            Get
                Return If(MyBase.DropDownStyle = ComboBoxStyle.DropDownList, DropDownStyle.DropDownList, DropDownStyle.DropDown)
            End Get
            Set(value As DropDownStyle)
                MyBase.DropDownStyle = If(value = DropDownStyle.DropDownList, ComboBoxStyle.DropDownList, ComboBoxStyle.DropDown)
            End Set
        End Property

        Public Property DropDownListWidth As Integer
            Get
                Return DropDownWidth
            End Get
            Set(value As Integer)
                DropDownWidth = value
            End Set
        End Property

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            ShowNullText()
            RaiseEvent ValueChanged(Me, EventArgs.Empty)
        End Sub

        Friend Sub OnEditorButtonClick()
            RaiseEvent EditorButtonClick(Me, New EditorButtonEventArgs)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A small image button placed at the left inside a combo editor.</summary>
    Public Class EditorButton
        Inherits Button

        Private ReadOnly look As AppearanceSlot

        Public Sub New()
            look = New AppearanceSlot(Me, Sub(a) Image = a.Image)
            FlatStyle = FlatStyle.Flat
            FlatAppearance.BorderSize = 0
            TabStop = False
            Dock = DockStyle.Left
            Width = 18
        End Sub

        Public Property Appearance As Appearance
            Get
                Return look.Value
            End Get
            Set(value As Appearance)
                look.Value = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Carries no button here, unlike Infragistics, whose arguments name the editor button that was
    ''' clicked.
    ''' </summary>
    Public Class EditorButtonEventArgs
        Inherits EventArgs
    End Class

    Public Class EditorButtonsCollection
        Private ReadOnly owner As UltraComboEditor

        Friend Sub New(owner As UltraComboEditor)
            Me.owner = owner
        End Sub

        Public Sub Add(button As EditorButton)
            owner.Controls.Add(button)
            AddHandler button.Click, Sub() owner.OnEditorButtonClick()
        End Sub
    End Class

    ''' <summary>A check box showing its text as written ("Wheels &amp; Tires").</summary>
    Public Class UltraCheckEditor
        Inherits CheckBox
        Implements ISupportInitialize

        Public Sub New()
            UseMnemonic = False
        End Sub

        Public Property BackColorInternal As Color

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A row of radio buttons, one per item, wrapping as the width requires.</summary>
    Public Class UltraOptionSet
        Inherits FlowLayoutPanel
        Implements ISupportInitialize

        Private ReadOnly store As New ArrayList
        Private _spacingH, _spacingV As Integer

        Public Event ValueChanged As EventHandler

        Public Sub New()
            Items = New ValueListItemsCollection(store, AddressOf Rebuild)
        End Sub

        Public ReadOnly Property Items As ValueListItemsCollection
        Public Property BackColorInternal As Color
        ''' <summary>
        ''' Only stored, and no border is drawn for it in this stub, unlike Infragistics, which
        ''' frames the option set in this style.
        ''' </summary>
        Public Shadows Property BorderStyle As UIElementBorderStyle

        Public Property ItemSpacingHorizontal As Integer
            Get
                Return _spacingH
            End Get
            Set(value As Integer)
                _spacingH = value
                Space()
            End Set
        End Property

        Public Property ItemSpacingVertical As Integer
            Get
                Return _spacingV
            End Get
            Set(value As Integer)
                _spacingV = value
                Space()
            End Set
        End Property

        Public ReadOnly Property CheckedItem As ValueListItem
            Get
                For Each r As RadioButton In Controls
                    If r.Checked Then Return DirectCast(r.Tag, ValueListItem)
                Next
                Return Nothing
            End Get
        End Property

        Private Sub Rebuild()
            Controls.Clear()
            For Each item As ValueListItem In store
                Dim r As New RadioButton With {.Text = item.ToString(), .Tag = item, .AutoSize = True, .UseMnemonic = False}
                AddHandler r.CheckedChanged, AddressOf Radio_CheckedChanged
                Controls.Add(r)
            Next
            Space()
        End Sub

        Private Sub Space()
            For Each r As RadioButton In Controls
                r.Margin = New Padding(0, 0, _spacingH, _spacingV)
            Next
        End Sub

        Private Sub Radio_CheckedChanged(sender As Object, e As EventArgs)
            If DirectCast(sender, RadioButton).Checked Then RaiseEvent ValueChanged(Me, EventArgs.Empty)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A date picker whose Value is an Object holding the date, shown through MaskInput.</summary>
    Public Class UltraDateTimeEditor
        Inherits DateTimePicker
        Implements ISupportInitialize

        Private ReadOnly look As AppearanceSlot
        Private _maskInput As String

        Public Sub New()
            look = New AppearanceSlot(Me, Sub(a) a.ApplyTo(Me))
        End Sub

        ''' <summary>
        ''' DisplayStyle is only stored here, unlike Infragistics, where it sets how the editor is
        ''' drawn.
        ''' </summary>
        Public Property DisplayStyle As EmbeddableElementDisplayStyle

        Public Property Appearance As Appearance
            Get
                Return look.Value
            End Get
            Set(value As Appearance)
                look.Value = value
            End Set
        End Property

        ''' <summary>
        ''' Setting Nothing passes through CDate as the zero date, which is below the
        ''' DateTimePicker's MinDate, so the base setter throws and the getter never gives Nothing,
        ''' unlike Infragistics, whose editor can hold a null Value.
        ''' </summary>
        Public Shadows Property Value As Object
            Get
                Return MyBase.Value
            End Get
            Set(value As Object)
                MyBase.Value = CDate(value)
            End Set
        End Property

        ''' <summary>"mm" stands for the month here.</summary>
        Public Property MaskInput As String
            Get
                Return _maskInput
            End Get
            Set(value As String)
                _maskInput = value
                CustomFormat = value.Replace("mm", "MM")
                Format = DateTimePickerFormat.Custom
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
