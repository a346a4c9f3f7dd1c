''' <summary>
''' Defines a customer review of one IProduct by one IAccount, with a hidden flag and fourteen
''' ratings stored as Int16 values, from EaseOfUse through Recommend. GetComments fetches the
''' review's IProductReviewCommentList.
''' </summary>
Public Interface IProductReview
    Property ID() As Integer
    Property CreateDate() As Date
    Property IsHidden() As Boolean
    Property Product() As IProduct
    Property Account() As IAccount

    'Reviews
    Property EaseOfUse() As Int16
    Property Durability() As Int16
    Property EaseOfCleaning() As Int16
    Property Styling() As Int16
    Property EaseOfOrdering() As Int16
    Property CustomerService() As Int16
    Property OnTimeDelivery() As Int16
    Property NotificationService() As Int16
    Property SearchNavigation() As Int16
    Property SenceOfCommunity() As Int16
    Property TrustWorthiness() As Int16
    Property Selection() As Int16
    Property Overall() As Int16
    Property Recommend() As Int16

    Function GetComments() As IProductReviewCommentList
End Interface
