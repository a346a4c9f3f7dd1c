''' <summary>
''' Makes the current user pick a new password before going on, and lets the window be dragged with
''' the mouse. The save button checks the two entries, writes the new password into the shared
''' current-user object and saves it through a user list. A validation failure rolls that object
''' back. PasswordChanged is set only after a successful save, so closing then skips the quit
''' prompt. Mouse down, move and up share IsDragging and ClickedPoint.
''' </summary>
Public Class frmPassword
    ''' <summary>
    ''' While False, every close asks for confirmation.
    ''' </summary>
    Dim PasswordChanged As Boolean = False
    Dim IsDragging As Boolean
    Dim ClickedPoint As Point

    Public Sub New()
        InitializeComponent()
        ' MouseDown is wired here instead of with Handles; without it dragging never starts.
        AddHandler Me.MouseDown, AddressOf frmPassword_MouseDown
    End Sub

    Private Sub butClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butClose.Click
        Me.Close()
    End Sub

    Private Sub frmPassword_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Runs for every close path, including butClose; Cancel keeps the form open.
        If PasswordChanged = False Then
            If MessageBox.Show("You are required to change your password. Are you sure you want to quit?", "Shopping Cart Elite", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Cancel Then e.Cancel = True
        End If
    End Sub

    Private Sub butLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butLogin.Click
        If txtPass.Text.Trim = "" Then
            MessageBox.Show("Password can't be blank", "Shopping Cart Elite", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Compared untrimmed, so a trailing space in only one box counts as a mismatch.
        If txtPass.Text <> txtPass2.Text Then
            MessageBox.Show("Password was misspelled. Please confirm your password", "Shopping Cart Elite", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If txtPass.Text = ClientDomain.CurrentConfiguration.CurrentUser.Password Then
            MessageBox.Show("New password can't be the same as your current password", "Shopping Cart Elite", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Kept so a failed save can restore the flag.
        Dim wasTempPasswordChanged As Boolean = ClientDomain.CurrentConfiguration.CurrentUser.TempPasswordChanged
        ' PrevPassword holds the old password for the rollback in the catch.
        ClientDomain.CurrentConfiguration.CurrentUser.PrevPassword = ClientDomain.CurrentConfiguration.CurrentUser.Password
        ClientDomain.CurrentConfiguration.CurrentUser.Password = txtPass.Text
        ClientDomain.CurrentConfiguration.CurrentUser.TempPasswordChanged = True

        ' A new list holding only the current user, so Save sends just that user.
        Dim u As BELRAVEL.BELRAVELInterfaces.IUserList = New ClientDomain.Business.Users.UserList

        u.GetList.Add(ClientDomain.CurrentConfiguration.CurrentUser)

        Try
            u.Save()
            PasswordChanged = True
            ClientDomain.CurrentConfiguration.CurrentUser.PrevPassword = ""
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As ClientDomain.ValidationException
            ' Restores the password and flag; PrevPassword keeps the old value.
            ClientDomain.CurrentConfiguration.CurrentUser.Password = ClientDomain.CurrentConfiguration.CurrentUser.PrevPassword
            ClientDomain.CurrentConfiguration.CurrentUser.TempPasswordChanged = wasTempPasswordChanged
            MessageBox.Show(ex.Message, "Shopping Cart Elite", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try
    End Sub

    Private Sub frmPassword_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        IsDragging = True
        ClickedPoint = New Point(e.X, e.Y)
    End Sub

    Private Sub frmPassword_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If IsDragging = True Then
            Dim cpt As Point = Me.PointToScreen(New Point(e.X, e.Y))
            ' Pressed at client (10,5), cursor now at screen (300,200): Location becomes
            ' (290,195).
            cpt.Offset(ClickedPoint.X * -1, ClickedPoint.Y * -1)
            Me.Location = cpt
        End If
    End Sub

    Private Sub frmPassword_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        IsDragging = False
    End Sub
End Class
