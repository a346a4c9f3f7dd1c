' Stand-in for the framework the launcher starts once a user has logged in (Modules\Framework\Framework.exe, the user's
' menu "Framework"): reads the two files it is handed on its command line - the user, then the settings, each written
' with the BinaryFormatter - and shows the user's name and store in a window.
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Windows.Forms
Imports BELRAVEL.BELRAVELInterfaces

Module Program
    Sub Main(ByVal args As String())
        Dim user As IUser = Read(args(0))
        Dim settings As IConfigMgr = Read(args(1))
        Dim f As New Form With {.Text = "Framework - " & user.Username, .Width = 400, .Height = 150}
        f.Controls.Add(New Label With {.Text = user.Username & " on store " & settings.StoreID, .Dock = DockStyle.Fill, .TextAlign = Drawing.ContentAlignment.MiddleCenter})
        Application.Run(f)
    End Sub

    Private Function Read(ByVal FileName As String) As Object
        Using fs As IO.FileStream = IO.File.OpenRead(FileName)
            Return New BinaryFormatter().Deserialize(fs)
        End Using
    End Function
End Module
