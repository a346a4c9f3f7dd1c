''' <summary>
''' Defines one selectable option of a product. It holds a caption, display and choice styles, a
''' display order, and the IProductOptionChoiceList held in Choices, plus a Parent link back to the
''' owning IProductOptionList. Objects are comparable and validated through ISingleBaseValidator.
''' Local edits show in IsDirtyLocal, and ResetLocalStatus receives both the new eStatus and the
''' parent list to attach. Read-only Min and Max pairs expose price, cost, Jobber and MSRP figures,
''' and AllPartNumbers returns part numbers as a string array.
''' </summary>
Public Interface IProductOption
    Inherits System.IComparable, ISingleBaseValidator

    Property Choices() As IProductOptionChoiceList
    Property DeletedBy() As IUser
    Property DeletedDate() As Date
    Property PrimaryOption() As Boolean
    Property SideNotes() As String
    Property CustomTextLength() As Integer
    Property DisplayOrder() As Integer
    Property OptionType() As eOptionDisplay
    Property ChoiceStyle() As eOptionChoiceStyle
    Property Caption() As String
    Property ID() As Integer
    Property Parent() As IProductOptionList

    'Tracks local changes
    ReadOnly Property IsDirtyLocal() As Boolean

    'Sets local unchanged flags
    Function ResetLocalStatus(ByVal NewState As eStatus, ByVal Parent As IProductOptionList) As Boolean

    Function Clone() As IProductOption
    Function Duplicate() As IProductOption

    ' Added to pick up price info when this option has children options
    ReadOnly Property MinPrice() As Double
    ReadOnly Property MaxPrice() As Double
    ReadOnly Property MinCost() As Double
    ReadOnly Property MaxCost() As Double
    ReadOnly Property MinJobber() As Double
    ReadOnly Property MaxJobber() As Double
    ReadOnly Property MinMSRP() As Double
    ReadOnly Property MaxMSRP() As Double

    ReadOnly Property AllPartNumbers() As String()

    Property HostStoreID() As String
    Property HostOptionID() As Integer

End Interface
