' Stand-in for the Infragistics controls, written from this program's calls (namespace Infragistics.Win.Misc):
' button, label and group box on top of the Windows Forms ones.
Namespace Win.Misc

    Public Enum GroupBoxViewStyle
        [Default]
        Office2007
    End Enum

    Public Enum GroupBoxCaptionAlignment
        [Default]
        Center
    End Enum

    ''' <summary>A flat button; as a Button it serves as a form's AcceptButton/CancelButton and passes its DialogResult on.</summary>
    Public Class UltraButton
        Inherits Button

        Private ReadOnly look, hotLook, pressedLook As AppearanceSlot

        Public Sub New()
            look = New AppearanceSlot(Me, AddressOf ApplyLook)
            hotLook = New AppearanceSlot(Nothing, Sub(a) If Not a.BackColor.IsEmpty Then FlatAppearance.MouseOverBackColor = a.BackColor)
            pressedLook = New AppearanceSlot(Nothing, Sub(a) If Not a.BackColor.IsEmpty Then FlatAppearance.MouseDownBackColor = a.BackColor)
            FlatStyle = FlatStyle.Flat
        End Sub

        ''' <summary>
        ''' ButtonStyle and UseOsThemes are only stored and change nothing drawn here, unlike
        ''' Infragistics, where they select the button's look.
        ''' </summary>
        Public Property ButtonStyle As UIElementButtonStyle
        Public Property UseOsThemes As DefaultableBoolean
        Public Property ShowFocusRect As Boolean = True

        ''' <summary>
        ''' Appearance, HotTrackAppearance and PressedAppearance are Nothing until set here, unlike
        ''' Infragistics, where reading an Appearance creates one.
        ''' </summary>
        Public Property Appearance As Appearance
            Get
                Return look.Value
            End Get
            Set(value As Appearance)
                look.Value = value
            End Set
        End Property

        Public Property HotTrackAppearance As Appearance
            Get
                Return hotLook.Value
            End Get
            Set(value As Appearance)
                hotLook.Value = value
            End Set
        End Property

        Public Property PressedAppearance As Appearance
            Get
                Return pressedLook.Value
            End Get
            Set(value As Appearance)
                pressedLook.Value = value
            End Set
        End Property

        Protected Overrides ReadOnly Property ShowFocusCues As Boolean
            Get
                Return ShowFocusRect AndAlso MyBase.ShowFocusCues
            End Get
        End Property

        Private Sub ApplyLook(a As Appearance)
            a.ApplyTo(Me)
            If Not a.BorderColor.IsEmpty Then FlatAppearance.BorderColor = a.BorderColor
            If a.Image IsNot Nothing Then
                Image = a.Image
                TextImageRelation = If(a.ImageHAlign = HAlign.Right, TextImageRelation.TextBeforeImage, TextImageRelation.ImageBeforeText)
            End If
            TextAlign = a.TextAlign(TextAlign)
        End Sub
    End Class

    Public Class UltraLabel
        Inherits Label

        Private ReadOnly look As AppearanceSlot
        Private _borderStyleOuter As UIElementBorderStyle

        Public Sub New()
            look = New AppearanceSlot(Me, AddressOf ApplyLook)
        End Sub

        ''' <summary>Never Nothing, so callers can change one colour of it in place.</summary>
        Public Property Appearance As Appearance
            Get
                If look.Value Is Nothing Then look.Value = New Appearance
                Return look.Value
            End Get
            Set(value As Appearance)
                look.Value = value
            End Set
        End Property

        Public Property BorderStyleOuter As UIElementBorderStyle
            Get
                Return _borderStyleOuter
            End Get
            Set(value As UIElementBorderStyle)
                _borderStyleOuter = value
                ' Every style but Default and None becomes one plain single line here, while
                ' Infragistics draws each border style, such as rounded, raised or inset, as
                ' named.
                BorderStyle = If(value = UIElementBorderStyle.Default OrElse value = UIElementBorderStyle.None, BorderStyle.None, BorderStyle.FixedSingle)
            End Set
        End Property

        Private Sub ApplyLook(a As Appearance)
            a.ApplyTo(Me)
            TextAlign = a.TextAlign(TextAlign)
        End Sub
    End Class

    ''' <summary>A group box; with a coloured header appearance it draws the caption as a filled bar over a framed content area.</summary>
    Public Class UltraGroupBox
        Inherits GroupBox
        Implements ISupportInitialize

        Private ReadOnly look, contentLook, headerLook As AppearanceSlot

        Public Sub New()
            look = New AppearanceSlot(Me, Sub(a) a.ApplyTo(Me))
            contentLook = New AppearanceSlot(Me, Sub(a) If Not a.BackColor.IsEmpty Then BackColor = a.BackColor)
            headerLook = New AppearanceSlot(Nothing, Sub(a) Invalidate())
            SetStyle(ControlStyles.ResizeRedraw, True)
        End Sub

        ''' <summary>
        ''' ViewStyle is only stored and changes nothing drawn here, unlike Infragistics, where it
        ''' selects the group box's look.
        ''' </summary>
        Public Property ViewStyle As GroupBoxViewStyle
        Public Property CaptionAlignment As GroupBoxCaptionAlignment

        Public Property Appearance As Appearance
            Get
                Return look.Value
            End Get
            Set(value As Appearance)
                look.Value = value
            End Set
        End Property

        Public Property ContentAreaAppearance As Appearance
            Get
                Return contentLook.Value
            End Get
            Set(value As Appearance)
                contentLook.Value = value
            End Set
        End Property

        Public Property HeaderAppearance As Appearance
            Get
                Return headerLook.Value
            End Get
            Set(value As Appearance)
                headerLook.Value = value
            End Set
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim header As Appearance = headerLook.Value
            If header Is Nothing OrElse header.BackColor.IsEmpty Then
                MyBase.OnPaint(e)
                Return
            End If
            Dim captionFont As Font = header.FontFor(Font)
            Dim bar As New Rectangle(0, 0, Width, captionFont.Height + 4)
            Using b As New SolidBrush(header.BackColor)
                e.Graphics.FillRectangle(b, bar)
            End Using
            Dim flags As TextFormatFlags = TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine Or TextFormatFlags.NoPrefix Or
                If(CaptionAlignment = GroupBoxCaptionAlignment.Center, TextFormatFlags.HorizontalCenter, TextFormatFlags.Left)
            bar.Inflate(-4, 0)
            TextRenderer.DrawText(e.Graphics, Text, captionFont, bar, If(header.ForeColor.IsEmpty, ForeColor, header.ForeColor), flags)
            Dim frame As Color = If(look.Value Is Nothing OrElse look.Value.BorderColor.IsEmpty, header.BackColor, look.Value.BorderColor)
            Using p As New Pen(frame)
                e.Graphics.DrawRectangle(p, 0, 0, Width - 1, Height - 1)
            End Using
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
