' Stand-in for the Infragistics controls, written from this program's calls (namespace Infragistics.Win.UltraWinMaskedEdit):
' a masked text box taking its mask from InputMask.
Namespace Win.UltraWinMaskedEdit

    Public Enum EditAsType
        [Default]
        [String]
    End Enum

    Public Class UltraMaskedEdit
        Inherits MaskedTextBox

        Private ReadOnly look As AppearanceSlot

        Public Sub New()
            look = New AppearanceSlot(Me, Sub(a) a.ApplyTo(Me))
        End Sub

        Public Property DisplayStyle As EmbeddableElementDisplayStyle
        Public Property EditAs As EditAsType
        Public Property FormatString As String

        Public Property Appearance As Appearance
            Get
                Return look.Value
            End Get
            Set(value As Appearance)
                look.Value = value
            End Set
        End Property

        Public Property InputMask As String
            Get
                Return Mask
            End Get
            Set(value As String)
                Mask = value
            End Set
        End Property

        ''' <summary>The text as typed, with the mask's literals.</summary>
        Public ReadOnly Property Value As Object
            Get
                Return Text
            End Get
        End Property
    End Class

End Namespace
