' Models one condition of a mail rule: which part of a message it looks at (address, subject or
' body), the operator and the value to test against, plus an ID and a previous ID. Setting any of
' the three condition parts marks the object modified, while the IDs and Parent do not. WriteTo
' and ReadFrom share a fixed field order (detail byte, ID, old ID, object type byte, operator
' byte, value string, status Int32) and must be changed together. ToString builds a display line
' from two private lookups that turn the enums into words.
Imports System
Imports System.Runtime
Imports System.IO
Imports System.Collections.Generic
Imports System.Data.Sql
Imports BELRAVEL
Imports BELRAVEL.BELRAVELInterfaces


Namespace Email
    <Serializable()> _
    Public Class MailRuleCondition
        Inherits SingleBaseValidator
        Implements IMailRuleCondition


        Public Sub New()
        End Sub

        ''' <summary>
        ''' The key is the ID as text; the setter goes through ID with CInt, so a non-numeric key
        ''' throws and the status is not changed.
        ''' </summary>
        Public Overrides Property UniqueKey() As String Implements IMailRuleCondition.UniqueKey
            Get
                Return _id.ToString
            End Get
            Set(value As String)
                Me.ID = CInt(value)
            End Set
        End Property

#Region "object declaration"
        'object property
        Private _objectType As eEmailObjectType
        Private _conditionalOperator As eEmailMarketingCondition
        Private _conditionalValue As String
        Private _id As Integer
        Private _parent As IMailRuleConditionList
#End Region


#Region "property list"
        Public Property ObjectType() As eEmailObjectType Implements IMailRuleCondition.ObjectType
            Get
                Return _objectType
            End Get
            Set(ByVal value As eEmailObjectType)
                _objectType = value
                Status = eStatus.Modified
            End Set
        End Property

        Public Property ConditionalOperator() As eEmailMarketingCondition Implements IMailRuleCondition.ConditionalOperator
            Get
                Return _conditionalOperator
            End Get
            Set(ByVal value As eEmailMarketingCondition)
                _conditionalOperator = value
                Status = eStatus.Modified
            End Set
        End Property

        Public Property ConditionalValue() As String Implements IMailRuleCondition.ConditionalValue
            Get
                Return _conditionalValue
            End Get
            Set(ByVal value As String)
                _conditionalValue = value
                Status = eStatus.Modified
            End Set
        End Property

        Public Property ID() As Integer Implements IMailRuleCondition.ID
            Get
                Return _id
            End Get
            Set(ByVal value As Integer)
                _id = value
            End Set
        End Property

        Public Property Parent() As BELRAVELInterfaces.IMailRuleConditionList Implements IMailRuleCondition.Parent
            Get
                Return _parent
            End Get
            Set(ByVal value As BELRAVELInterfaces.IMailRuleConditionList)
                _parent = value
            End Set
        End Property

        ''' <summary>
        ''' No rules are checked, so every condition passes validation whatever its values.
        ''' </summary>
        Public Overrides Function Validate() As Boolean

            Return True

        End Function

        Public Function Clone() As IMailRuleCondition Implements IMailRuleCondition.Clone
            ' MemberwiseClone copies every field, including those of the base class, into a
            ' shallow copy, so the copy keeps the same IDs and shares the same Parent reference as
            ' the source.
            Return DirectCast(MemberwiseClone, IMailRuleCondition)
        End Function

        Public Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As eDetailLevel) Implements IMailRuleCondition.WriteTo
            bw.Write(CByte(DetailLevel))
            bw.Write(_id)
            bw.Write(_oldID)

            ' Both enums are narrowed to a single byte, so their values must lie between 0 and 255
            ' or CByte throws an overflow error; ReadFrom widens the same bytes back.
            bw.Write(CByte(_objectType))
            bw.Write(CByte(_conditionalOperator))
            ' A null or empty value is written as an empty string, so after a round trip a null
            ' ConditionalValue comes back as "" rather than Nothing.
            If String.IsNullOrEmpty(_conditionalValue) Then
                bw.Write("")
            Else
                bw.Write(_conditionalValue)
            End If

            bw.Write(CInt(Status))
        End Sub

        Public Sub ReadFrom(ByVal br As System.IO.BinaryReader, ByVal parent As BELRAVELInterfaces.IMailRuleConditionList) Implements BELRAVELInterfaces.IMailRuleCondition.ReadFrom
            Dim DetailLevel As eDetailLevel = CType(br.ReadByte, eDetailLevel)
            _id = br.ReadInt32
            _oldID = br.ReadInt32
            _objectType = CType(br.ReadByte, eEmailObjectType)
            _conditionalOperator = CType(br.ReadByte, eEmailMarketingCondition)
            _conditionalValue = br.ReadString
            ' Fields are set directly rather than through the properties, so reading does not flag
            ' the condition as modified; the stored status is restored instead.
            Status = CType(br.ReadInt32, eStatus)
        End Sub

#End Region

        Public Overrides Function ToString() As String
            Dim Tval As String = ObjectTypeString()
            If ConditionalValue IsNot Nothing Then
                ' Splits on CR and LF with empty entries removed: "abc" followed by CRLF gives one
                ' entry and shows as "[abc]", while "a", CRLF, "b" gives two, so a
                ' Subject/Contains condition displays as "Subject Contains <multiple values>".
                Dim temp() As String = ConditionalValue.Split(New String() {ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
                If temp.Length > 1 Then
                    Return Tval + " " + ConditionString() + " " + "<multiple values>"
                Else
                    ' An empty string yields no entries and also lands here, giving "[]"; a single
                    ' value is trimmed, so " x " shows as "[x]".
                    Return Tval + " " + ConditionString() + " " + "[" + ConditionalValue.Trim + "]"
                End If
            Else
                Return Tval + " " + ConditionString() + " " + "[]"
            End If

        End Function

        Private Function ObjectTypeString() As String
            Select Case ObjectType
                Case eEmailObjectType.Address
                    Return "Address"
                Case eEmailObjectType.Subject
                    Return "Subject"
                Case eEmailObjectType.Body
                    Return "Body"
                Case Else
                    ' Any other object type gives an empty word, so the text then starts with a
                    ' space, as in " Is [x]".
                    Return ""
            End Select
        End Function

        Private Function ConditionString() As String
            Select Case ConditionalOperator
                Case eEmailMarketingCondition.Is
                    Return "Is"
                Case eEmailMarketingCondition.IsNot
                    Return "Is Not"
                Case eEmailMarketingCondition.Contains
                    Return "Contains"
                Case eEmailMarketingCondition.NotEquals
                    Return "Doesn't Contain"

                Case eEmailMarketingCondition.StartsWith
                    Return "Starts With"
                Case eEmailMarketingCondition.EndsWith
                    Return "Ends With"
                Case eEmailMarketingCondition.GreaterThan
                    Return "Greater Than"
                Case eEmailMarketingCondition.LessThan
                    Return "Less Than"

                Case eEmailMarketingCondition.IsEmpty
                    Return "Empty"
                Case eEmailMarketingCondition.IsNotEmpty
                    Return "Not Empty"
                Case eEmailMarketingCondition.EqualGreaterThan
                    Return "Equal/Greater Than"
                Case eEmailMarketingCondition.EqualLessThan
                    Return "Equal/Less Than"

                Case eEmailMarketingCondition.HighlightOrange
                    Return "Highlighted Orange"
                Case eEmailMarketingCondition.HighlightLime
                    Return "Highlighted Lime"
                Case eEmailMarketingCondition.HighlightYellow
                    Return "Highlighted Yellow"
                Case eEmailMarketingCondition.HighlightBiege
                    Return "Highlighted Biege"
                Case eEmailMarketingCondition.HighlightPink
                    Return "Highlighted Pink"
                Case eEmailMarketingCondition.HighlightBlue
                    Return "Highlighted Blue"

                Case Else
                    ' Operators not listed give an empty word, leaving two spaces between the
                    ' object type and the value, as in "Body  [x]".
                    Return ""
            End Select
        End Function

        Private _oldID As Integer
        Public Property OldID() As Integer Implements IMailRuleCondition.OldID
            Get
                Return _oldID
            End Get
            Set(ByVal value As Integer)
                _oldID = value
            End Set
        End Property

    End Class

End Namespace
