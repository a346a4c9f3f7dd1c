''' <summary>
''' Opens the launcher's login window as its start does, pointed at the feeder stand-in: the settings name
''' http://127.0.0.1:8765, and the Remote Server box is unlocked as the /unlock start argument leaves it.
''' </summary>
Public Module LauncherHelp
    Private Declare Function XQueryTree Lib "libX11.so.6" (ByVal Display As IntPtr, ByVal Window As IntPtr, ByRef Root As IntPtr, ByRef Parent As IntPtr, ByRef Children As IntPtr, ByRef Count As Integer) As Integer
    Private Declare Function XFree Lib "libX11.so.6" (ByVal Data As IntPtr) As Integer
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

    ''' <summary>Whether the X server stacks Upper's window above its sibling Lower's, so that Upper shows and takes
    ''' the clicks where they overlap (Mono's Windows Forms gives each control an X window in its parent's).</summary>
    Public Function StackedAbove(ByVal Upper As Control, ByVal Lower As Control) As Boolean
        Dim forms = GetType(Form).Assembly
        Dim hwnd = forms.GetType("System.Windows.Forms.Hwnd")
        Dim display = CType(forms.GetType("System.Windows.Forms.XplatUIX11").GetField("DisplayHandle", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing), IntPtr)
        Dim root, parent, children As IntPtr, count As Integer
        XQueryTree(display, Upper.Parent.Handle, root, parent, children, count)
        Dim order = Enumerable.Range(0, count).Select(Function(i) Runtime.InteropServices.Marshal.ReadIntPtr(children, i * IntPtr.Size)).ToList ' bottom first
        XFree(children)
        Dim index = Function(c As Control) order.IndexOf(CType(hwnd.GetProperty("WholeWindow").GetValue(hwnd.GetMethod("ObjectFromHandle").Invoke(Nothing, {c.Handle})), IntPtr))
        Return index(Upper) > index(Lower)
    End Function
End Module
