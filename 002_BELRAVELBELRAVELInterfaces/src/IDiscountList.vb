Public Interface IDiscountList

    Function Count() As Long
    Function Delete(ByVal Discount As IDiscount) As Boolean
    ''' <summary>
    ''' Discounts are looked up by their String code, not by ID.
    ''' </summary>
    ReadOnly Property Item(ByVal Code As String) As IDiscount
    ''' <summary>
    ''' This returns a single read-only discount rather than a list.
    ''' </summary>
    ReadOnly Property NotCombinableItem() As IDiscount
    ReadOnly Property Website() As IWebsite
    ''' <summary>
    ''' One call takes both a search type and a code.
    ''' </summary>
    Function Load(ByVal Type As eDiscountSearchType, ByVal Code As String) As Boolean
    Function GetList() As ArrayList
    ''' <summary>
    ''' This overload filters by eStatus.
    ''' </summary>
    Function GetList(ByVal Status As eStatus) As ArrayList
    Function NewDiscount() As IDiscount
    ReadOnly Property IsDirty() As Boolean
    Function Save() As Boolean

    ''' <summary>
    ''' Return the list of validation errors for ordering pre-paid items that cannot be combined (pre-paid delivery cost items are not combinable, just like shipping)
    ''' </summary>
    Function IsValidForOrder(ByVal Order As IOrder) As IValidationError()

    ''' <summary>
    ''' Return the list of invalid discounts for the given order
    ''' </summary>
    ''' <param name="Order">Current order or Nothing to use CurrentUser's cart</param>
    ''' <param name="CameTo">HTTP_REFERER</param>
    ''' <param name="RefererURL">HTTP_REFERER</param>
    ''' <param name="InitialReferrerURL">HTTP_REFERER from the inital visit</param>
    ''' <param name="InitialVisit">Date of inital visit</param>
    ''' <param name="PostalCode">Shipping postal code</param>
    Function InvalidDiscountsForOrder(ByVal Order As IOrder, ByVal CameTo As String, ByVal RefererURL As String, ByVal InitialReferrerURL As String, ByVal InitialVisit As DateTime, ByVal PostalCode As String) As IDiscount()

    ''' <summary>
    ''' Returns a new IDiscountList.
    ''' </summary>
    Function Clone() As IDiscountList

End Interface
