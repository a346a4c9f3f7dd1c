' Describes one feedback question and its display type; Clone copies it, and WriteTo and ReadFrom
' serialize it, with ReadFrom reattaching it to the given list.
Imports System.IO

Public Interface IFeedbackQuestion
    Inherits ISingleBaseValidator

    Property Parent() As IFeedbackQuestionList
    Property ID() As Integer
    Property Name() As String
    Property Type() As eOptionDisplay

    Function Clone() As IFeedbackQuestion
    Sub WriteTo(ByVal bw As BinaryWriter, ByVal DetailLevel As eDetailLevel)
    Sub ReadFrom(ByVal br As BinaryReader, ByVal parent As IFeedbackQuestionList)
End Interface
