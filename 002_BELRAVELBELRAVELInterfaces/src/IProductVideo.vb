''' <summary>
''' Declares one video entry of a product, with its source string, name, eProductVideo type and
''' display order. It links to an IProductVideoList parent and has the same dirty tracking, status
''' resets and cloning as the other product child items.
''' </summary>
Public Interface IProductVideo
Inherits ISingleBaseValidator, IComparable

#Region "Properties"
    Property ID() As Integer
    Property Source() As String
    Property Name() As String
    Property Type() As eProductVideo
    Property DisplayOrder() As Integer

    Property Parent() As IProductVideoList

    ReadOnly Property IsDirtyLocal() As Boolean
    Function ResetLocalStatus(ByVal NewState As eStatus, ByVal Parent As IProductVideoList) As Boolean
    Function ResetStatus(ByVal NewState As eStatus, ByVal Parent As IProductVideoList) As Boolean

    Function Clone() As IProductVideo
#End Region

End Interface
