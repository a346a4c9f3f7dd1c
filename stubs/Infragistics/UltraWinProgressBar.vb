' Stand-in for the Infragistics controls, written from this program's calls (namespace Infragistics.Win.UltraWinProgressBar).
Namespace Win.UltraWinProgressBar

    Public Class UltraProgressBar
        Inherits ProgressBar

        Public Property FillAppearance As Appearance
    End Class

End Namespace
