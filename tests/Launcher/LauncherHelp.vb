''' <summary>
''' Opens the launcher's login window as its start does, pointed at the feeder stand-in: the settings name
''' http://127.0.0.1:8765, and the Remote Server box is unlocked as the /unlock start argument leaves it.
''' </summary>
Public Module LauncherHelp
    Public Const Feeder As String = "http://127.0.0.1:8765"
    Public ReadOnly AppDir As String = IO.Path.GetDirectoryName(GetType(elraRen.frmLogin).Assembly.Location)

    Public Function OpenLogin(Optional ByVal Licences() As String = Nothing) As elraRen.frmLogin
        For Each old As String In IO.Directory.GetFiles(AppDir, "lic-*.belravel")
            IO.File.Delete(old)
        Next
        For Each name As String In If(Licences, {"lic-test"})
            IO.File.WriteAllText(IO.Path.Combine(AppDir, name & ".belravel"), "not a licence")
        Next
        Dim config As New ClientDomain.Business.Config.ConfigManager
        config.SetValue("webservice", Feeder)
        Dim f As New elraRen.frmLogin
        f.Config = config
        f.txtWebservice.Enabled = True
        f.Show()
        Application.DoEvents()
        Return f
    End Function
End Module
