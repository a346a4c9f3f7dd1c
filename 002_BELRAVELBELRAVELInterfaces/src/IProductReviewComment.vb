''' <summary>
''' Defines a comment on an IProductReview with helpful, hidden and spam markings, plus the
''' GetAccount and GetReviewedByUser lookups.
''' </summary>
Public Interface IProductReviewComment
    Property Review() As IProductReview
    Property CreateDate() As Date
    Property IsHelpful() As Boolean
    Property Comment() As String
    Property IsHidden() As Boolean
    Property MarkedSpamDate() As Date
    Property MarkedSpamBy() As IAccount
    Function GetAccount() As IAccount
    Function GetReviewedByUser() As IUser

End Interface
