' Holds one responder email's delivery and engagement figures for a template, filled from a
' DataRow through the inherited DBNull conversion helpers. The parameterless constructor leaves
' every field at its default value.
Namespace Responder
    <Serializable()> _
    Public Class ResponderEmailStats
        Inherits clsDBNullConvert
        Public templateID As Integer
        Public sentDate As Date
        Public smsDate As Date
        Public callDate As Date
        Public openedDate As Date
        Public clickCount As Integer
        Public engagement As Double
        Public isSkipped As Boolean
        Public clientIP As String

        Public Sub New()

        End Sub

        ''' <summary>
        ''' Each named column must exist in the row, otherwise the DataRow indexer throws
        ''' ArgumentException.
        ''' </summary>
        Public Sub New(ByVal R As DataRow)
            templateID = ConvertNumeric(R("templateID"))
            sentDate = ConvertDate2(R("sentDate"))
            smsDate = ConvertDate2(R("smsDate"))
            callDate = ConvertDate2(R("callDate"))
            openedDate = ConvertDate2(R("openedDate"))
            clickCount = ConvertNumeric(R("clickCount"))
            engagement = ConvertNumeric(R("engagement"))
            isSkipped = ConvertBoolean(R("isSkipped"))
            clientIP = ConvertString(R("clientIP"))
        End Sub

    End Class
End Namespace
