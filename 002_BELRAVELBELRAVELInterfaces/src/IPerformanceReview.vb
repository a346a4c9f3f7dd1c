''' <summary>
''' One dated review by a user, with an eEmotion evaluation, a raise and a bonus as Single, and a
''' comment.
''' </summary>
Public Interface IPerformanceReview
    Inherits ISingleBase
    Property ID() As Integer
    Property CreateBy() As IUser
    Property CreateDate() As Date
    Property Evaluation() As eEmotion
    Property Raise() As Single
    Property Bonus() As Single
    Property Comment() As String
End Interface
