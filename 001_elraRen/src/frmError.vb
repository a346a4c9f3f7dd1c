''' <summary>
''' Shows an error dialog: each constructor fills the summary label, exception overloads also fill
''' the full-text box, and each flips the detail toggle once; the toggle reads its own button
''' caption to collapse or expand, and Continue returns OK while Exit sets Cancel and ends the
''' application.
''' </summary>
Public Class frmError
    Public Sub New()
        InitializeComponent()
    End Sub
    Public Sub New(ByVal Ex As Exception)
        Me.New()
        lblError.Text = Ex.Message
        txtError.Text = Ex.ToString()
        ' Flips the panel from whatever state the current caption implies.
        butDetails_Click(Me, System.EventArgs.Empty)
    End Sub
    Public Sub New(ByVal Message As String)
        Me.New()
        lblError.Text = Message
        butDetails_Click(Me, System.EventArgs.Empty)
        ' A plain message has no exception text, so details stay unavailable.
        butDetails.Enabled = False
    End Sub
    Public Sub New(ByVal Message As String, ByVal Ex As Exception)
        ' Reuses the exception constructor for details and toggling, then replaces only the
        ' summary text.
        Me.New(Ex)
        lblError.Text = Message
    End Sub

    Private Sub butDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butDetails.Click

        ' "Detail <<" has "<" at index 7, so it collapses; "Detail >>" yields -1, so it expands.
        If butDetails.Text.IndexOf("<") > 1 Then
            Me.Height = 188
            txtError.Visible = False
            lbl.Visible = False
            butDetails.Text = "Detail >>"
        Else
            Me.Height = 300
            txtError.Visible = True
            lbl.Visible = True
            butDetails.Text = "Detail <<"
        End If

    End Sub

    Private Sub butExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butExit.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        ' Exits the whole application, not just this dialog.
        Application.Exit()
    End Sub

    Private Sub butContinue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butContinue.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
