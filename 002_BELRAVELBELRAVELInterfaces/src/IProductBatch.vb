''' <summary>
''' Declares an import batch built from a local file. It exposes read-only counters and DataRow
''' views of errors, warnings, info messages and image errors, flags for pending, processing,
''' uploading and processed states, and upload sizes and image scan progress. IProductBatchList
''' below creates batches from a local path and loads, saves and deletes them.
''' </summary>
Public Interface IProductBatch
    Inherits ISingleBase

    Property ID() As Integer
    Property Filename() As String
    Property Name() As String
    Property ProcessImages() As Boolean
    Property CreateDate() As Date

    ReadOnly Property ProcessDate() As Date

    ReadOnly Property TotalProducts() As Integer
    ReadOnly Property TotalApps() As Integer
    ReadOnly Property ProcessedApps() As Integer
    ReadOnly Property SkippedApps() As Integer
    ReadOnly Property ErrorsCount() As Integer
    ReadOnly Property WarningsCount() As Integer
    ReadOnly Property MessagesCount() As Integer

    ReadOnly Property ErrorsAndWarnings() As DataTable
    ReadOnly Property DataErrors() As DataRow()
    ReadOnly Property Warnings() As DataRow()
    ReadOnly Property InfoMessages() As DataRow()
    ReadOnly Property ImageErrors() As DataRow()

    ReadOnly Property IsProcessed() As Boolean
    ReadOnly Property IsPending() As Boolean
    ReadOnly Property IsProcessing() As Boolean
    ReadOnly Property IsErrorsLoaded() As Boolean
    ReadOnly Property IsUploading() As Boolean

    ReadOnly Property UploadSize As Long
    ReadOnly Property UploadedSize As Long

    ReadOnly Property LastImageScanStart() As Date
    ReadOnly Property LastImageScanEnd() As Date

    ReadOnly Property TotalImages() As Integer
    ReadOnly Property ProcessedImages() As Integer

    ''' <summary>
    ''' The two overloads return different types: the three-argument form returns a Boolean, and the
    ''' form that also takes a Source string array returns a String.
    ''' </summary>
    Function GetErrorsFile(ByVal NewFilename As String, ByVal IncludeData As Boolean, ByVal IncludeWarnings As Boolean) As Boolean
    Function GetErrorsFile(ByVal NewFilename As String, ByVal IncludeData As Boolean, ByVal Source() As String, ByVal IncludeWarnings As Boolean) As String

    Function Remove() As Boolean
End Interface

Public Interface IProductBatchList
    Function Count() As Long
    ReadOnly Property Item(ByVal Filename As String) As IProductBatch
    ReadOnly Property Item(ByVal id As Long) As IProductBatch
    Function Save() As Boolean
    Function Load() As Boolean
    Function GetList() As ArrayList

    ReadOnly Property IsDirty() As Boolean

    ''' <summary>
    ''' Takes the local file path plus Sample and ProcessImages flags, and ProcessImages matches the
    ''' settable property on IProductBatch.
    ''' </summary>
    Function NewBatch(ByVal localFile As String, ByVal Sample As Boolean, ByVal ProcessImages As Boolean) As IProductBatch
    Function Delete(ByVal Batch As IProductBatch) As Boolean
End Interface
