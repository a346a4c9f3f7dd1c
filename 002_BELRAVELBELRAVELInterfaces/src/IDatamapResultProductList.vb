Public Interface IDatamapResultProductList

    Function Count() As Long
    ''' <summary>
    ''' This overload narrows the count to one Integer group.
    ''' </summary>
    Function ApplicationCount() As Long
    Function ApplicationCount(ByVal Group As Integer) As Long

    ReadOnly Property Item(ByVal AnchorText As String) As IDatamapResultProduct

    ''' <summary>
    ''' Parse and CleanData take the same column list and file name.
    ''' </summary>
    Function Parse(ByVal Columns As IDatamapColumnList, ByVal Filename As String) As Boolean
    Function CleanData(ByVal Columns As IDatamapColumnList, ByVal Filename As String) As Boolean

    Function GetList() As ArrayList

    ''' <summary>
    ''' Both undo targets are offered: the original data, or the last checkpoint.
    ''' </summary>
    Function SetCheckPoint() As Boolean

    Function UndoToOriginal() As Boolean
    Function UndoToCheckPoint() As Boolean

    'Rules
    Function ApplyRule(ByVal Rule As IDatamapRule) As IDatamapColumn()
    Function ApplyAction(ByVal Action As IDatamapAction) As IDatamapColumn()

    ''' <summary>
    ''' Make, model and year each take a source and a target. Submodel and errors take targets
    ''' only. RemoveFoundContent is a Boolean.
    ''' </summary>
    Function SeparateCarData(ByVal MakeCol As IDatamapColumn, ByVal MakeColTarget As IDatamapColumn, ByVal ModelCol As IDatamapColumn, ByVal ModelColTarget As IDatamapColumn, ByVal YearCol As IDatamapColumn, ByVal YearColTarget As IDatamapColumn, ByVal SubModelColTarget As IDatamapColumn, ByVal ErrorColTarget As IDatamapColumn, ByVal RemoveFoundContent As Boolean) As IDatamapColumn()
    'Checke if the car data is not separated in four coloumn like Make Model Year and Submodel. It identifies the unseparated car data and separates it to four coloumns

    Function InjectAliases(ByVal MakeCol As IDatamapColumn, ByVal ModelCol As IDatamapColumn, ByVal AliasCol As IDatamapColumn, ByVal RemoveFoundContent As Boolean) As IDatamapColumn()
    'Reads aliases from all applications and appends them to make/model fields

    Function TransferLookupData(ByVal SourceCol As IDatamapColumn, ByVal Data() As eDataColumnLookup, ByVal RemoveFoundContent As Boolean) As IDatamapColumn()
    'Moves data from the SourceCol to any specified lookup column

    Function RemoveDuplicate(ByVal UniqueCols() As IDatamapColumn) As IDatamapResultApp()

    'Validation
    ReadOnly Property InvalidColumns() As IDatamapColumn()
    ''' <summary>
    ''' CautionColumns is separate from InvalidColumns.
    ''' </summary>
    ReadOnly Property CautionColumns() As IDatamapColumn()
    ReadOnly Property NewApplications() As IDatamapResultApp()

    'Save
    Function SaveToCSV(ByVal Columns As IDatamapColumnList, ByVal Filename As String) As Boolean
    ''' <summary>
    ''' alreadyCreated is a reference-type Dictionary, so any entries the implementation adds
    ''' are visible to the caller afterwards.
    ''' </summary>
    Function SaveToBinary(ByVal Columns As IDatamapColumnList, ByVal Filename As String, alreadyCreated As Dictionary(Of String, IDatamapResultProduct)) As Boolean

    ''' <summary>
    ''' Returns an ArrayList, not an IDatamapResultProductList.
    ''' </summary>
    Function Clone() As ArrayList

    Function AddEmptyProduct() As IDatamapResultProduct

    Sub RefreshApplicationIDs()

    'old part numbers merger
    Function CombineProducts(ByVal List() As IDatamapResultProduct) As IDatamapResultProduct

End Interface
