' Tracks a review of an issue tied to a project or ticket through three stages (request, review
' and closing), each with its own dates and user fields; the review saves itself.
Imports System

Public Interface IIssueReview
    Property ID() As Integer
    Property Description() As String
    Property ProjectID() As Integer
    Property TicketID() As Integer
    Property CreateDate() As DateTime
    Property StatusID() As eIssueStatus
    Property RequestSentDate() As DateTime

    Property Emotion() As eEmotion
    Property Comment() As String
    Property ReviewDate() As DateTime
    Property ReviewBy() As IUser
    Property ReviewSuggestion() As String

    Property CloseDate() As DateTime
    Property CloseBy() As IUser
    Property CloseResolution() As String

    Function Save() As Boolean
End Interface
