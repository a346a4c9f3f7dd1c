Imports System.Threading
Imports System.IO


''' <summary>
''' Lists the pending component updates, lets the user pick which to install, and downloads each
''' chosen one into the application's entry folder. The constructor supplies the update list and
''' temp path, Load fills the list view from that list, and butUpdate_Click downloads each checked
''' item in turn through DownloadZip. DownloadZip waits on a DownloadProcessor stored in Dp, and a
''' timer moves its reported progress onto a bar. Items that install are removed from the view, so
''' FormClosing sees only what is left and uses RequiredNewestVersion to decide whether to let the
''' form close, set its result or end the application.
''' </summary>
Public Class frmUpdate
    Inherits System.Windows.Forms.Form

    Private TempPath As String
    Private List As ArrayList

    ''' <summary>
    ''' Kept as a field, not a local, so FormClosing can abort a download that is still running.
    ''' </summary>
    Private WithEvents Dp As DownloadProcessor
    Private CurrentDownloadProgress As Double


    ''' <summary>
    ''' Drag state for moving the form by pressing on any part of its background.
    ''' </summary>
    Private IsDragging As Boolean
    Private ClickedPoint As Point

    Private Sub frmUpdate_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        IsDragging = True
        ClickedPoint = New Point(e.X, e.Y)
    End Sub

    Private Sub frmUpdate_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        If IsDragging Then
            Dim OurPoint As Point
            ' The form is placed so the point first pressed stays under the cursor: pressed at
            ' (10,5) with the cursor at screen (300,200) puts the form at (290,195).
            OurPoint = PointToScreen(New Point(e.X, e.Y))
            OurPoint.Offset(ClickedPoint.X * -1, ClickedPoint.Y * -1)
            Location = OurPoint
        End If
    End Sub

    Private Sub frmUpdate_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
        IsDragging = False
    End Sub

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' UpdateList holds the IUserMenu objects that Load reads, and TempPath is the folder that gets
    ''' a "\temp" subfolder during an update.
    ''' </summary>
    Public Sub New(ByVal UpdateList As ArrayList, ByVal TempPath As String)
        Me.New()
        List = UpdateList
        Me.TempPath = TempPath
    End Sub

    ''' <summary>
    ''' Only stores the value; the tmrProgressUpdate tick copies it to the bar, so this handler
    ''' never touches a control itself.
    ''' </summary>
    Private Sub DownloadProgressChanged(ByVal NewProgress As Double)
        CurrentDownloadProgress = NewProgress
    End Sub

    Private Sub tmrProgressUpdate_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrProgressUpdate.Tick
        ProgressDownload.Value = CurrentDownloadProgress
    End Sub

    ''' <summary>
    ''' Returns True once the download finishes without a stored exception and False after showing
    ''' an error, so the caller can go on to the next item either way.
    ''' </summary>
    Private Function DownloadZip(ByVal URL As String, ByVal File As String, ByVal Destination As String) As Boolean
        Try
            Dp = New DownloadProcessor(URL, File, Destination)
            AddHandler Dp.CurrentProgressChanged, AddressOf DownloadProgressChanged
            Dp.Process()
            ' Polls every 300 ms and calls DoEvents so the form keeps painting and the timer keeps
            ' ticking while the download runs.
            While True
                Application.DoEvents()
                If Dp.IsComplete Then
                    Exit While
                End If
                System.Threading.Thread.Sleep(300)
            End While

            ' An error recorded by the processor is rethrown here so it reaches the same error
            ' messages as one thrown directly.
            If Not Dp.LastException Is Nothing Then
                Throw Dp.LastException
            End If

            Return True
        Catch Ex As Exception
            ' Any error whose text contains "404" after the first character gets a short "not
            ' available" message; every other error shows its full text.
            If Ex.ToString.IndexOf("404") > 0 Then
                MessageBox.Show(URL & " is not available for download. Please contact your account manager", _
                                 "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show(Ex.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Return False
        Finally
            RemoveHandler Dp.CurrentProgressChanged, AddressOf DownloadProgressChanged
        End Try
    End Function

    ''' <summary>
    ''' Deletes only the files directly in the folder; subfolders are left in place.
    ''' </summary>
    Private Sub DeleteFiles(ByVal Directory As String)
        Dim File As String
        For Each File In IO.Directory.GetFiles(Directory)
            IO.File.Delete(File)
        Next
    End Sub

    Private Sub butUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butUpdate.Click
        Try
            If lvList.CheckedItems.Count = 0 Then
                ' OK is never DialogResult.None, so closing this warning always leaves the method.
                If MessageBox.Show("Please choose at least one update before continue", "Shopping Cart Elite", _
                       MessageBoxButtons.OK, _
                       MessageBoxIcon.Warning) <> Windows.Forms.DialogResult.None Then
                    Exit Sub
                End If
            End If

            Dim BlockingComponents As String = ""
            Dim Item As Infragistics.Win.UltraWinListView.UltraListViewItem
            Dim Component As BELRAVEL.BELRAVELInterfaces.IUserMenu
            ' Any critical component left unchecked blocks the whole update, so nothing is
            ' downloaded until all critical ones are selected.
            For Each Item In lvList.Items
                Component = CType(Item.Tag, BELRAVEL.BELRAVELInterfaces.IUserMenu)
                If Component.RequiredNewestVersion And Item.CheckState <> CheckState.Checked Then
                    BlockingComponents = BlockingComponents & vbNewLine & Component.Name
                End If
            Next

            If BlockingComponents <> "" Then
                MessageBox.Show("The following components require critical updates and need to be installed before starting the application: " & BlockingComponents, "Shopping Cart Elite", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If


            ' The temp folder starts empty: it is created if missing, otherwise its files are
            ' cleared, and it is deleted again after the downloads.
            Dim TempDir As String = TempPath + "\temp"
            If Not IO.Directory.Exists(TempDir) Then
                IO.Directory.CreateDirectory(TempDir)
            Else
                DeleteFiles(TempDir)
            End If

            Dim IsSuccess As Boolean = True

            'DISABLE CONTROLS
            lvList.Enabled = False
            lnkCheck.Enabled = False
            lnkUncheck.Enabled = False
            ' Detached because DoEvents inside DownloadZip still handles clicks, and a second
            ' click would start another update in the middle of this one.
            RemoveHandler butUpdate.Click, AddressOf butUpdate_Click

            ' The checked items are copied first, because the loop below removes items from the
            ' view while they are still needed here.
            Dim CheckedListViewItems As New ArrayList
            For Each Item In lvList.CheckedItems
                CheckedListViewItems.Add(Item)
            Next

            ' Removes the unchecked rows from the view. For the states checked, unchecked,
            ' checked: index 0 stays and the index goes to 1; the unchecked row is removed; the
            ' next row then sits at index 1, stays, and the index goes to 2, which equals the
            ' count, so the loop stops. The earlier check guarantees at least one row.
            Dim ItemIndex As Integer = 0
            Do
                If lvList.Items(ItemIndex).CheckState = CheckState.Unchecked Then
                    lvList.Items.RemoveAt(ItemIndex)
                Else
                    ItemIndex += 1
                End If
            Loop Until lvList.Items.Count = ItemIndex

            'DOWNLOAD AND UPDATE USERMENUS
            If lvList.CheckedItems.Count > 0 Then
                Progress.Minimum = 0
                ' Each item moves the bar twice, once before and once after its download, so three
                ' items give a maximum of 6.
                Progress.Maximum = lvList.CheckedItems.Count * 2
                Progress.Value = 0
                Progress.Visible = True
                Label1.Visible = False
                ProgressDownload.Visible = True
                tmrProgressUpdate.Start()

                Dim Reader As New Configuration.AppSettingsReader
                For Each Item In CheckedListViewItems
                    Progress.Value += 1

                    Component = CType(Item.Tag, BELRAVEL.BELRAVELInterfaces.IUserMenu)
                    Dim EntryPath As String = Component.Path
                    ' When the entryRelationship setting is a prefix of the component path, it is
                    ' cut off, so a path of "srv/a/b.dll" with the setting "srv/" becomes
                    ' "a/b.dll".
                    Dim ServerPath As String = Reader.GetValue("entryRelationship", GetType(System.String))
                    If ServerPath.Length > 0 Then
                        If EntryPath.StartsWith(ServerPath, StringComparison.Ordinal) Then
                            EntryPath = EntryPath.Substring(ServerPath.Length)
                        End If
                    End If

                    ' The target is the folder holding the component, under the application
                    ' directory and the entryFolder setting.
                    Dim DestinationPath As String = System.IO.Path.GetDirectoryName(My.Application.Info.DirectoryPath & _
                                                     "\" & Reader.GetValue("entryFolder", GetType(System.String)) & "\" & _
                                                     EntryPath)

                    If DownloadZip(Component.DownloadPath, "patch.zip", DestinationPath) Then
                        Progress.Value += 1
                        ' Only successful items leave the view; failed ones stay, so FormClosing
                        ' can still warn about critical ones among them.
                        lvList.Items.Remove(Item)
                    Else
                        Progress.Value += 1
                        IsSuccess = False
                    End If
                Next

                'BACK TO NORMAL
                lvList.Enabled = True
                lnkCheck.Enabled = True
                lnkUncheck.Enabled = True
                AddHandler butUpdate.Click, AddressOf butUpdate_Click
            End If

            If System.IO.Directory.Exists(TempDir) Then System.IO.Directory.Delete(TempDir, True)

            If IsSuccess Then
                MessageBox.Show("All components were updated successfully", "Shopping Cart Elite", _
                                 MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("One or more componenets were not updated. Application may produce unexpected results", "Shopping Cart Elite", _
                                 MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            ' Close raises FormClosing, which keeps this OK result unless failed critical items
            ' are still listed.
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch Ex As Exception
            'HIDE PROGRESS BAR
            Progress.Visible = False
            ProgressDownload.Visible = False
            Label1.Visible = True
            tmrProgressUpdate.Stop()
            lvList.Enabled = True
            lnkCheck.Enabled = True
            lnkUncheck.Enabled = True

            'BACK TO NORMAL
            RemoveHandler butUpdate.Click, AddressOf butUpdate_Click
            AddHandler butUpdate.Click, AddressOf butUpdate_Click
            MessageBox.Show("Unexpecter error occured" & vbNewLine & Ex.ToString, "Shopping Cart Elite", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub frmUpdate_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Only user or owner closes are checked, so Application.Exit below does not trigger these
        ' prompts again.
        If e.CloseReason = CloseReason.UserClosing Or e.CloseReason = CloseReason.FormOwnerClosing Then
            Dim Item As Infragistics.Win.UltraWinListView.UltraListViewItem
            Dim Component As BELRAVEL.BELRAVELInterfaces.IUserMenu
            Dim WarnMessage As Windows.Forms.DialogResult
            Dim BlockingComponents As String = ""

            ' Every row still in the view counts here; after an update run, only items that failed
            ' or were not selected remain.
            For Each Item In lvList.Items
                Component = CType(Item.Tag, BELRAVEL.BELRAVELInterfaces.IUserMenu)
                If Component.RequiredNewestVersion Then
                    BlockingComponents = BlockingComponents & vbNewLine & Component.Name
                End If
            Next

            If BlockingComponents <> "" Then

                'Ask question whether to continue or not
                WarnMessage = MessageBox.Show("The following components require critical updates and need to be installed before starting the application: " & BlockingComponents & vbNewLine & vbNewLine & _
                                              "Are you sure you want to continue?", "Shopping Cart Elite", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
                If WarnMessage = Windows.Forms.DialogResult.Cancel Then
                    e.Cancel = True
                Else
                    ' Choosing OK stops any running download, then sets Abort and ends the whole
                    ' application.
                    If Not Dp Is Nothing Then Dp.AbortDownload()
                    'Terminate app
                    MessageBox.Show("One or more critical updates were not installed.  Application will be terminated", "Shopping Cart Elite", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    DialogResult = DialogResult.Abort
                    Windows.Forms.Application.Exit()
                End If
            Else
                ' Keeps OK from a finished update; any other close becomes Cancel.
                If DialogResult <> DialogResult.OK Then DialogResult = DialogResult.Cancel
            End If
        End If
    End Sub

    Private Sub frmUpdate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Menu As BELRAVEL.BELRAVELInterfaces.IUserMenu
        Dim LVI As Infragistics.Win.UltraWinListView.UltraListViewItem

        ' Each component starts checked, and its local version is read from the entryFolder and
        ' entryPointFolder settings under the application directory.
        Dim Reader As New Configuration.AppSettingsReader
        For Each Menu In List
            LVI = lvList.Items.Add(Menu.ID, Menu.Name)
            LVI.CheckState = CheckState.Checked
            LVI.Tag = Menu
            LVI.SubItems(0).Value = Menu.LocalVersion(My.Application.Info.DirectoryPath & "\" & _
                                                      Reader.GetValue("entryFolder", GetType(System.String)) & "\" & _
                                                          Reader.GetValue("entryPointFolder", GetType(System.String)))
            LVI.SubItems(1).Value = Menu.LatestVersion

            If Menu.RequiredNewestVersion Then
                ' A red bullet marks the components that must be updated before the application
                ' can start.
                LVI.Appearance.Image = My.Resources.section_bullet_red
            Else
                LVI.Appearance.Image = My.Resources.section_bullet
            End If
        Next
    End Sub

    Private Sub butClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Sets every row to checked; lnkUncheck_LinkClicked below does the reverse.
    ''' </summary>
    Private Sub lnkCheck_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCheck.LinkClicked
        Dim Item As Infragistics.Win.UltraWinListView.UltraListViewItem
        For Each Item In lvList.Items
            Item.CheckState = CheckState.Checked
        Next
    End Sub

    Private Sub lnkUncheck_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkUncheck.LinkClicked
        Dim Item As Infragistics.Win.UltraWinListView.UltraListViewItem
        For Each Item In lvList.Items
            Item.CheckState = CheckState.Unchecked
        Next
    End Sub

End Class
