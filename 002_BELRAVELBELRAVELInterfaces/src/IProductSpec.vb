''' <summary>
''' Defines one named specification value within an IProductSpecList, optionally tied to an
''' IProductFilter, with a display order and visibility. Both reset methods take the owning list, so
''' the Parent link is set along with the status.
''' </summary>
Public Interface IProductSpec
    Inherits ISingleBase, System.IComparable

    Property Name() As String
    Property Value() As String
    Property ID() As Integer
    Property Parent() As BELRAVELInterfaces.IProductSpecList
    Property Filter() As BELRAVELInterfaces.IProductFilter
    Property DisplayOrder() As Integer
    Property Visible() As Boolean

    Function ResetLocalStatus(ByVal NewState As eStatus, ByVal Parent As IProductSpecList) As Boolean
    Function ResetStatus(ByVal NewState As eStatus, ByVal Parent As IProductSpecList) As Boolean
    ReadOnly Property IsDirtyLocal() As Boolean

    Function Clone() As IProductSpec

End Interface
