Imports System.IO
Imports System.Net
Imports System.Threading

Imports ICSharpCode.SharpZipLib
Imports ICSharpCode.SharpZipLib.Zip
Imports Microsoft.VisualBasic

''' <summary>
''' Represent a structure to reporting the current state of
''' the download. To recieve progress notification subscribe
''' to the CurrentProgressChanged event.
''' </summary>
Public Class DownloadProcessor

    ''' <summary>
    ''' Gets or sets the URL.
    ''' </summary>
    ''' <value>The URL.</value>

    Public URL As String

    ''' <summary>
    ''' Gets or sets the file.
    ''' </summary>
    ''' <value>The file.</value>

    Public File As String

    ''' <summary>
    ''' Gets or sets the destination.
    ''' </summary>
    ''' <value>The destination.</value>

    Public Destination As String

    Private _Complete As Boolean = False
    Private _Cancel As Boolean = False
    Private _LastException As Exception

    Private lock As String = "abc"

    Private _CurrentProgress As Double

    ' Local Define Event
    Public Event CurrentProgressChanged As CurrentProgressChangedEventHandler
    Public Delegate Sub CurrentProgressChangedEventHandler(ByVal NewProgress As Double)

    Public Sub New(ByVal URL As String, ByVal File As String, ByVal Destination As String)
        Me.URL = URL
        Me.File = File
        Me.Destination = Destination

        _Complete = False
        _Cancel = False
    End Sub

    ''' <summary>
    ''' Gets the progress.
    ''' </summary>
    ''' <value>The progress.</value>

    Public ReadOnly Property CurrentProgress() As Double
        Get
            SyncLock [lock]
                Return _CurrentProgress
            End SyncLock
        End Get
    End Property

    ''' <summary>
    ''' Gets the complete.
    ''' </summary>
    ''' <value>The complete.</value>

    Public ReadOnly Property IsComplete() As Boolean
        Get
            SyncLock [lock]
                Return _Complete
            End SyncLock
        End Get
    End Property

    ''' <summary>
    ''' Gets the exception.
    ''' </summary>
    ''' <value>The exception.</value>

    Public ReadOnly Property LastException() As Exception
        Get
            SyncLock [lock]
                Return _LastException
            End SyncLock
        End Get
    End Property

    ''' <summary>
    ''' Function to unzip our content from the root file
    ''' after it has been downloaded on our client machine
    ''' </summary>

    Public Sub Process()
        ' Runs on a new foreground thread and returns at once, so callers poll IsComplete. The
        ' application stays open until this thread ends.
        Dim t As New Thread(New ThreadStart(AddressOf DoWork))
        t.Start()

    End Sub

    ''' <summary>
    ''' Aborts the download.
    ''' </summary>

    Public Sub AbortDownload()
        ' Only requests a stop. It is checked between 1024-byte reads and between zip entries,
        ' never inside the copy of one entry.
        If Not Me.IsComplete Then
            _Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Datas the download.
    ''' </summary>
    ''' <param name="URL">The URL.</param>
    ''' <param name="Destination">The destination.</param>

    Private Function DownloadData(ByVal URL As String, ByVal Destination As String) As Boolean
        Dim b(1024 - 1) As Byte
        Dim r As WebRequest = WebRequest.Create(URL)

        r.Proxy = ClientDomain.CurrentConfiguration.ProxyObject
        r.Headers.Set("pragma", "no-cache")
        r.Headers.Set("cache-control", "no-cache")
        ' Bypasses every cache so each run fetches the current package.
        r.CachePolicy = New System.Net.Cache.RequestCachePolicy(System.Net.Cache.RequestCacheLevel.NoCacheNoStore)
        r.Timeout = 30000

        Dim re As WebResponse = r.GetResponse()

        ' Read the response into a Stream object.
        Dim s As Stream = re.GetResponseStream()
        'Now Robustly read the total data

        Dim pos As Integer = 0
        Dim fs As Stream = System.IO.File.Create(Destination)

        Try

        Do
            SyncLock [lock]
                If _Cancel Then
                    Exit Do
                End If
            End SyncLock

            ' Read the data...
            Dim len As Integer = s.Read(b, 0, 1024)

            ' Terminate
            If len <= 0 Then Exit Do

            ' Write to the file
            fs.Write(b, 0, len)

            ' Update the write position
            pos += 1024
            SyncLock [lock]
                ' For 512,000 of 2,048,000 bytes this gives 25. Math.Round rounds halves to even,
                ' so 12.5 gives 12.
                If re.ContentLength > 0 Then _CurrentProgress = Math.Round((fs.Length * 100) / re.ContentLength)
                If _CurrentProgress > 100 Then
                    _CurrentProgress = 100
                End If
                ' Handlers run on the worker thread with the lock held, so Windows Forms handlers
                ' must marshal to the UI thread.
                RaiseEvent CurrentProgressChanged(_CurrentProgress)
            End SyncLock

        Loop

        Finally
        s.Close()
        fs.Close()
        End Try

        SyncLock [lock]
            ' Progress returns to 0 once the download loop ends, and extraction raises no further
            ' progress.
            _CurrentProgress = 0
            RaiseEvent CurrentProgressChanged(_CurrentProgress)
        End SyncLock

        Return True
    End Function

    ''' <summary>
    ''' Dos the work.
    ''' </summary>

    Private Sub DoWork()
        Dim oStream As ZipInputStream = Nothing
        Dim os As FileStream = Nothing
        Try

            ' A cancel requested before the worker reaches this point is cleared here.
            SyncLock [lock]
                _Complete = False
                _Cancel = False
            End SyncLock

            ' Firstly Download the Data
            DownloadData(URL, My.Application.Info.DirectoryPath & "\" & File)
            SyncLock [lock]
                If _Cancel Then Throw New OperationCanceledException()
            End SyncLock
            ' Reached only if the download did not throw, so a failed request leaves the old
            ' content in place. From here on the old content is gone even if extraction fails.
            If System.IO.Directory.Exists(Destination) Then
                DeleteFiles(Destination)
            Else
                System.IO.Directory.CreateDirectory(Destination)
            End If

            ' The first pass only creates folders and the second only writes files. The file pass
            ' never creates parent folders, so each folder a file lands in must exist as a
            ' directory entry or be Destination itself.
            oStream = New ZipInputStream(System.IO.File.OpenRead(My.Application.Info.DirectoryPath & "\" & Me.File))
            Dim zEnt As ZipEntry

            Do
                SyncLock [lock]
                    If _Cancel Then
                        Exit Do
                    End If
                End SyncLock

                zEnt = oStream.GetNextEntry()
                If zEnt Is Nothing Then Exit Do
                If zEnt.IsDirectory Then
                    Dim dirPath As String = ResolveEntryPath(zEnt.Name)
                    If dirPath Is Nothing Then Continue Do

                    If Not Directory.Exists(dirPath) Then
                        Directory.CreateDirectory(dirPath)
                    End If

                End If
            Loop
            oStream.Close()

            oStream = New ZipInputStream(System.IO.File.OpenRead(My.Application.Info.DirectoryPath & "\" & Me.File))
            Dim blocklen As Integer

            Do
                SyncLock [lock]
                    If _Cancel Then
                        Exit Do
                    End If
                End SyncLock
                zEnt = oStream.GetNextEntry()
                If zEnt Is Nothing Then Exit Do

                If Not zEnt.IsDirectory Then
                    Dim filePath As String = ResolveEntryPath(zEnt.Name)
                    If filePath Is Nothing Then Continue Do

                    blocklen = 2048
                    ' VB declares the upper bound, so this buffer holds 2049 bytes. The read uses
                    ' b.Length.
                    Dim b(blocklen) As Byte

                    os = New FileStream(filePath, FileMode.Create)

                    Do
                        ' Returns data of the current entry only and 0 at its end.
                        blocklen = oStream.Read(b, 0, b.Length)

                        If blocklen > 0 Then
                            os.Write(b, 0, blocklen)
                        End If
                    Loop While (blocklen > 0)

                    os.Close()
                End If
            Loop
            oStream.Close()

            ' Skipped when an exception occurs, which leaves the archive in the application
            ' folder.
            System.IO.File.Delete(My.Application.Info.DirectoryPath & "\" & Me.File)


            SyncLock [lock]
                _Complete = True
                _LastException = Nothing
                _Cancel = False
            End SyncLock

        Catch ex As Exception
            SyncLock [lock]
                ' Also set on failure, so callers must check LastException to tell success from
                ' failure.
                _Complete = True
                _Cancel = False
                _LastException = ex
            End SyncLock
        Finally
            If os IsNot Nothing Then os.Close()
            If oStream IsNot Nothing Then oStream.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Returns the full path of an archive entry below Destination,
    ''' or Nothing when the entry would land outside of it.
    ''' </summary>
    ''' <param name="Name">The entry name.</param>
    Private Function ResolveEntryPath(ByVal Name As String) As String
        Dim root As String = Path.GetFullPath(Destination).TrimEnd(Path.DirectorySeparatorChar)
        Dim target As String = Path.GetFullPath(Destination & "\" & Name)
        ' The root is trimmed and a separator appended, so Destination "C:\Data\" and "C:\Data"
        ' both accept "C:\Data\a.txt" and reject "C:\DataX\a.txt" or any "..\" escape.
        If target.StartsWith(root & Path.DirectorySeparatorChar, StringComparison.OrdinalIgnoreCase) Then
            Return target
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Deletes the files.
    ''' </summary>
    ''' <param name="Directory">The directory.</param>
    Private Sub DeleteFiles(ByVal Directory As String)
        ' Subfolders are emptied depth first because Directory.Delete needs an empty folder. The
        ' top folder itself is kept.
        For Each i As String In System.IO.Directory.GetDirectories(Directory)
            DeleteFiles(i)
            System.IO.Directory.Delete(i)
        Next
        For Each s As String In System.IO.Directory.GetFiles(Directory)
            System.IO.File.Delete(s)
        Next
    End Sub

End Class
