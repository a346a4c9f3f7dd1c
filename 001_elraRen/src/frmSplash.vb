''' <summary>
''' Closes itself on Timer1's first tick after CloseForm enables that timer.
''' </summary>
Public Class frmSplash

    Public Sub CloseForm()
        Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Me.Close()
    End Sub


End Class
