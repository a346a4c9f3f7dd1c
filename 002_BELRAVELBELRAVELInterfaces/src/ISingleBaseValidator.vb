''' <summary>
''' A data item that validates itself into lists of errors and warnings; valid means no errors.
''' </summary>
Public Interface ISingleBaseValidator
    Inherits ISingleBase
    Function Validate() As Boolean
    ReadOnly Property IsValid() As Boolean
    ReadOnly Property Errors() As ArrayList
    ReadOnly Property Warnings() As ArrayList
End Interface

Public Interface IListItem
End Interface

Public Interface IProductReviewList
End Interface

Public Interface IProductReviewCommentList
End Interface

Public Interface IFeaturesContainerList
End Interface

Public Interface IUserBreakList
End Interface

Public Interface IAccountAGService
End Interface

Public Interface IAccountAGServiceList
End Interface

Public Interface ICarrier
End Interface

Namespace Dealer
    ''' <summary>
    ''' What a new store is for, as the request wizard offers it.
    ''' </summary>
    Public Enum enumPurpose
        Website = 1
        Marketplace = 2
        WebsiteAndMarketplace = 3
        Tea = 4
    End Enum
End Namespace
