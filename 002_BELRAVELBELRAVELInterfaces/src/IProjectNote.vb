''' <summary>
''' Declares a dated note written by an IUser, with a Boolean StatusNote flag.
''' </summary>
Public Interface IProjectNote
    Inherits ISingleBase

#Region "Properties"
    Property ID() As Integer
    Property CreateDate() As DateTime
    Property CreateBy() As IUser
    Property Note() As String
    Property StatusNote() As Boolean
#End Region

End Interface
