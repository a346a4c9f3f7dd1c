''' <summary>
''' Declares the collection of a product's videos, found by name or by integer ID, with creation,
''' deletion, cloning and dirty tracking. The HTML property returns a string and takes whether to
''' include CSS and how many items go in each row.
''' </summary>
Public Interface IProductVideoList
#Region "Properties"

    Function Count() As Int64
    Property Parent() As IProduct

    Function Delete(ByVal Video As IProductVideo) As Boolean
    ReadOnly Property Item(ByVal Name As String) As IProductVideo
    ReadOnly Property Item(ByVal ID As Integer) As IProductVideo

    Function GetList() As ArrayList

    Function NewVideo() As IProductVideo

    ReadOnly Property IsDirty() As Boolean
    ReadOnly Property IsDirtyLocal() As Boolean

    Function Clone() As IProductVideoList
    Function ResetLocalStatus(ByVal NewState As eStatus, ByVal Parent As IProduct) As Boolean

    ReadOnly Property HTML(ByVal IncludeCSS As Boolean, ByVal ItemsPerRow As Integer) As String

#End Region

End Interface
