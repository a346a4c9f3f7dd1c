' Holds one rule of an email-marketing research segment and tests whether a research website
' record satisfies it, with a text summary and binary round-tripping. IsValidWebsite checks the
' six highlight conditions against the website's HightLight number. Every other condition finds
' the column whose ID equals ColumnID, reads that column's property by reflection, and passes it
' to CheckCondition once per line of Value, joining the results with LogicalOperator. WriteTo and
' ReadFrom share one field order, and Duplicate copies a rule by sending it through both over a
' memory stream. Most setters mark Status as IsChanged, but ID, OldID and Parent do not.
Imports BELRAVEL

Namespace EmailMarketing


    <Serializable>
    Public Class ResearchSegmentRule
        Inherits SingleBaseValidator
        Implements BELRAVEL.BELRAVELInterfaces.IResearchSegmentRule, IComparable

        Public Sub New()

        End Sub

        ''' <summary>
        ''' _id and _oldID are always serialized, even at the CascadingLookupsOnly detail level;
        ''' _displayOrder is the sort key used by CompareTo.
        ''' </summary>
        Private _id, _oldID, _columnId, _displayOrder As Integer
        Private _condition As BELRAVEL.eEmailMarketingCondition
        Private _LogicalOperator As BELRAVEL.eEmailMarketingLogicalLinkType
        ''' <summary>
        ''' May hold several values, one per line; ToString and IsValidWebsite split it on CR and
        ''' LF.
        ''' </summary>
        Private _value As String
        ''' <summary>
        ''' Set by ReadFrom or the Parent setter; Duplicate calls Parent.NewRule, so this must be
        ''' assigned before Duplicate is used.
        ''' </summary>
        Private _parent As BELRAVEL.BELRAVELInterfaces.IResearchSegmentRuleList

        ''' <summary>
        ''' Text form of ID. The setter ignores text that is not an integer: "42" sets ID to 42,
        ''' while "abc" leaves ID unchanged.
        ''' </summary>
        Public Overrides Property UniqueKey() As String
            Get
                Return ID.ToString()
            End Get
            Set(value As String)
                Dim newId As Integer
                If Integer.TryParse(value, newId) Then ID = newId
            End Set
        End Property


        ''' <summary>
        ''' Always True, so no combination of column, condition and value is rejected at this level.
        ''' </summary>
        Public Overrides Function Validate() As Boolean
            Return True
        End Function


        ''' <summary>
        ''' Matched against the integer values of a name-to-ID Columns map in ToString and
        ''' IsValidWebsite; an ID with no entry gives an empty column name and an empty field value.
        ''' </summary>
        Public Property ColumnID As Integer Implements BELRAVEL.BELRAVELInterfaces.IResearchSegmentRule.ColumnID
            Get
                Return _columnId
            End Get
            Set(value As Integer)
                _columnId = value
                Status = BELRAVEL.eStatus.IsChanged
            End Set
        End Property

        Public Property Condition As BELRAVEL.eEmailMarketingCondition Implements BELRAVEL.BELRAVELInterfaces.IResearchSegmentRule.Condition
            Get
                Return _condition
            End Get
            Set(value As BELRAVEL.eEmailMarketingCondition)
                _condition = value
                Status = BELRAVEL.eStatus.IsChanged
            End Set
        End Property


        ''' <summary>
        ''' Unlike the data properties, assigning ID (including through UniqueKey) leaves Status
        ''' unchanged.
        ''' </summary>
        Public Property ID As Integer Implements BELRAVEL.BELRAVELInterfaces.IResearchSegmentRule.ID
            Get
                Return _id
            End Get
            Set(value As Integer)
                _id = value
            End Set
        End Property


        Public Property LogicalOperator As BELRAVEL.eEmailMarketingLogicalLinkType Implements BELRAVEL.BELRAVELInterfaces.IResearchSegmentRule.LogicalOperator
            Get
                Return _LogicalOperator
            End Get
            Set(value As BELRAVEL.eEmailMarketingLogicalLinkType)
                _LogicalOperator = value
                Status = BELRAVEL.eStatus.IsChanged
            End Set
        End Property

        Public Property OldID As Integer Implements BELRAVEL.BELRAVELInterfaces.IResearchSegmentRule.OldID
            Get
                Return _oldID
            End Get
            Set(value As Integer)
                _oldID = value
            End Set
        End Property

        Public Property Parent As BELRAVEL.BELRAVELInterfaces.IResearchSegmentRuleList Implements BELRAVEL.BELRAVELInterfaces.IResearchSegmentRule.Parent
            Get
                Return _parent
            End Get
            Set(value As BELRAVEL.BELRAVELInterfaces.IResearchSegmentRuleList)
                _parent = value
            End Set
        End Property


        ''' <summary>
        ''' Shadows a base member of the same name. The getter turns Nothing into "", so callers can
        ''' split it without a null check.
        ''' </summary>
        Public Shadows Property Value As String Implements BELRAVEL.BELRAVELInterfaces.IResearchSegmentRule.Value
            Get
                If String.IsNullOrEmpty(_value) Then Return ""
                Return _value
            End Get
            Set(value As String)
                _value = value
                Status = BELRAVEL.eStatus.IsChanged
            End Set
        End Property


        ''' <summary>
        ''' Builds a one-line summary. Highlight conditions have no column or value, e.g. "OR
        ''' Highlighted Blue". Otherwise the column name is found by scanning a new
        ''' ResearchWebsite's Columns for ColumnID. With AndLink, a column named City, Contains and
        ''' Value "a" &amp; vbCrLf &amp; "b", the result is "AND City Contains &lt;multiple
        ''' values&gt;"; with Value " x " it is "AND City Contains [x]".
        ''' </summary>
        Public Overrides Function ToString() As String
            If Condition = BELRAVEL.eEmailMarketingCondition.HighlightedBiege OrElse Condition = BELRAVEL.eEmailMarketingCondition.HighlightedBlue OrElse Condition = BELRAVEL.eEmailMarketingCondition.HighlightedLime OrElse Condition = BELRAVEL.eEmailMarketingCondition.HighlightedOrange OrElse Condition = BELRAVEL.eEmailMarketingCondition.HighlightedPink OrElse Condition = BELRAVEL.eEmailMarketingCondition.HighlightedYellow Then
                Return LogicalOperatorString() & " " & ConditionString()
            Else
                Dim K1 As New ResearchWebsite()
                Dim K As String = ""
                For Each kvp As KeyValuePair(Of String, Integer) In K1.Columns
                    If kvp.Value = ColumnID Then
                        K = kvp.Key
                        Exit For
                    End If
                Next
                If Not Value Is Nothing Then
                    ' RemoveEmptyEntries makes a CR LF pair count as one break. An empty Value
                    ' yields zero entries and falls to the single-value branch, which renders "
                    ' []".
                    Dim KA() As String = Value.Split(New String() {vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
                    If KA.Length > 1 Then
                        Return LogicalOperatorString() & " " & K & " " & ConditionString() & " <multiple values>"
                    Else
                        Return LogicalOperatorString() & " " & K & " " & ConditionString() & " [" & Value.Trim() & "]"
                    End If
                Else
                    Return LogicalOperatorString() & " " & K & " " & ConditionString() & " []"
                End If
            End If
        End Function

        ''' <summary>
        ''' Any operator other than AndLink, including an unset or unknown value, is shown as "OR".
        ''' </summary>
        Private Function LogicalOperatorString() As String Implements BELRAVEL.BELRAVELInterfaces.IResearchSegmentRule.LogicalOperatorString
            If LogicalOperator = BELRAVEL.eEmailMarketingLogicalLinkType.AndLink Then Return "AND"
            Return "OR"
        End Function

        ''' <summary>
        ''' Conditions not listed give "", which leaves a double space in the ToString output.
        ''' </summary>
        Private Function ConditionString() As String Implements BELRAVEL.BELRAVELInterfaces.IResearchSegmentRule.ConditionString
            Select Case Condition
                Case BELRAVEL.eEmailMarketingCondition.Equals
                    Return "Is"
                Case eEmailMarketingCondition.Contains
                    Return "Contains"
                Case eEmailMarketingCondition.DoesNotContain
                    Return "Doesn't Contain"
                Case eEmailMarketingCondition.DoesNotEqual
                    Return "Is Not"
                Case eEmailMarketingCondition.Empty
                    Return "Empty"
                Case eEmailMarketingCondition.EndsWith
                    Return "Ends With"
                Case eEmailMarketingCondition.EqualOrGreaterThan
                    Return "Equal/Greater Than"
                Case eEmailMarketingCondition.EqualOrLessThan
                    Return "Equal/Less Than"
                Case eEmailMarketingCondition.GreaterThan
                    Return "Greater Than"
                Case eEmailMarketingCondition.HighlightedBiege
                    Return "Highlighted Biege"
                Case eEmailMarketingCondition.HighlightedBlue
                    Return "Highlighted Blue"
                Case eEmailMarketingCondition.HighlightedLime
                    Return "Highlighted Lime"
                Case eEmailMarketingCondition.HighlightedOrange
                    Return "Highlighted Orange"
                Case eEmailMarketingCondition.HighlightedPink
                    Return "Highlighted Pink"
                Case eEmailMarketingCondition.HighlightedYellow
                    Return "Highlighted Yellow"
                Case eEmailMarketingCondition.LessThan
                    Return "Less Than"
                Case eEmailMarketingCondition.NotEmpty
                    Return "Not Empty"
                Case eEmailMarketingCondition.StartsWith
                    Return "Starts With"
                Case Else
                    Return ""
            End Select
        End Function

        ''' <summary>
        ''' Must read in exactly the order WriteTo writes: the detail-level byte, ID, OldID, then,
        ''' unless the level is CascadingLookupsOnly, the column, condition byte, operator byte,
        ''' value, display order and status. At the partial level, the other fields keep whatever
        ''' they held before and LoadState becomes Partial.
        ''' </summary>
        Public Sub ReadFrom(br As System.IO.BinaryReader, parent As BELRAVEL.BELRAVELInterfaces.IResearchSegmentRuleList) Implements BELRAVEL.BELRAVELInterfaces.IResearchSegmentRule.ReadFrom
            _parent = parent
            Dim dl As eDetailLevel = br.ReadByte()
            _id = br.ReadInt32()
            _oldID = br.ReadInt32()
            If dl <> BELRAVEL.eDetailLevel.CascadingLookupsOnly Then
                ' Fields are assigned directly rather than through the property setters, so
                ' loading does not set Status to IsChanged; Status is then restored from the
                ' stream.
                _columnId = br.ReadInt32()
                _condition = br.ReadByte()
                _LogicalOperator = br.ReadByte()
                _value = br.ReadString()
                _displayOrder = br.ReadInt32()
                Status = br.ReadInt32()
                LoadState = eState.FullyLoaded
            Else
                LoadState = eState.Partial
            End If
        End Sub


        Public Sub WriteTo(bw As System.IO.BinaryWriter, DetailLevel As BELRAVEL.eDetailLevel) Implements BELRAVEL.BELRAVELInterfaces.IResearchSegmentRule.WriteTo
            ' The condition and operator are written below as single bytes, so their enum values
            ' must fit in 0 to 255 to survive a round trip.
            bw.Write(CByte(DetailLevel))
            bw.Write(_id)
            bw.Write(_oldID)
            If DetailLevel <> eDetailLevel.CascadingLookupsOnly Then
                bw.Write(_columnId)
                bw.Write(CByte(_condition))
                bw.Write(CByte(_LogicalOperator))
                ' BinaryWriter.Write(String) rejects Nothing, so a missing value is written as ""
                ' and reads back as "", not Nothing.
                If String.IsNullOrEmpty(_value) Then
                    bw.Write("")
                Else
                    bw.Write(_value)
                End If
                bw.Write(_displayOrder)
                ' Written as Int32 to match the ReadInt32 in ReadFrom.
                bw.Write(CInt(Status))
            End If
        End Sub


        Public Function Clone() As BELRAVEL.BELRAVELInterfaces.IResearchSegmentRule Implements BELRAVEL.BELRAVELInterfaces.IResearchSegmentRule.Clone
            ' MemberwiseClone makes a shallow copy: the clone shares the same Parent reference and
            ' keeps ID, OldID and Status.
            Return CType(Me.MemberwiseClone(), BELRAVEL.BELRAVELInterfaces.IResearchSegmentRule)
        End Function

        ''' <summary>
        ''' Returns True when fieldValue satisfies Condition against condValue. Text tests ignore
        ''' case. The ordering tests try a numeric comparison with Val first, then a date
        ''' comparison, then a text comparison. Empty and NotEmpty ignore condValue. Highlight and
        ''' unlisted conditions return False. Both arguments must be non-Nothing because ToString is
        ''' called on them, and IsValidWebsite returns early for a Nothing field.
        ''' </summary>
        Protected Function CheckCondition(fieldValue As Object, condValue As Object) As Boolean
            Select Case Condition
                Case eEmailMarketingCondition.Contains
                    If fieldValue.ToString().ToLower().Contains(condValue.ToString().ToLower()) Then
                        Return True
                    End If
                Case eEmailMarketingCondition.Empty
                    If fieldValue.ToString() = "" Then
                        Return True
                    End If
                Case eEmailMarketingCondition.EndsWith
                    If fieldValue.ToString().ToLower().EndsWith(condValue.ToString().ToLower()) Then
                        Return True
                    End If
                Case eEmailMarketingCondition.GreaterThan
                    ' A numeric comparison avoids text ordering: "10" > "9" is True here, whereas
                    ' comparing them as text would put "10" first.
                    If IsNumeric(fieldValue) AndAlso IsNumeric(condValue) Then
                        If Microsoft.VisualBasic.Val(fieldValue) > Microsoft.VisualBasic.Val(condValue) Then
                            Return True
                        End If
                    ElseIf IsDate(fieldValue) AndAlso IsDate(condValue) Then
                        If System.Convert.ToDateTime(fieldValue) > System.Convert.ToDateTime(condValue) Then
                            Return True
                        End If
                    Else
                        ' In the text fallback, an empty value ranks below any non-empty one: a
                        ' non-empty field beats an empty condition, and an empty field never beats
                        ' a non-empty condition.
                        If Not String.IsNullOrEmpty(fieldValue.ToString()) AndAlso String.IsNullOrEmpty(condValue.ToString()) Then
                            Return True
                        End If
                        If String.IsNullOrEmpty(fieldValue.ToString()) AndAlso Not String.IsNullOrEmpty(condValue.ToString()) Then
                            Return False
                        End If
                        ' Both sides are lowered first, so "Apple" and "apple" compare as equal
                        ' here.
                        If fieldValue.ToString().ToLower() > condValue.ToString().ToLower() Then
                            Return True
                        End If
                    End If
                Case eEmailMarketingCondition.EqualOrGreaterThan
                    If IsNumeric(fieldValue) AndAlso IsNumeric(condValue) Then
                        If Microsoft.VisualBasic.Val(fieldValue) >= Microsoft.VisualBasic.Val(condValue) Then
                            Return True
                        End If
                    ElseIf IsDate(fieldValue) AndAlso IsDate(condValue) Then
                        If System.Convert.ToDateTime(fieldValue) >= System.Convert.ToDateTime(condValue) Then
                            Return True
                        End If
                    Else
                        If Not String.IsNullOrEmpty(fieldValue.ToString()) AndAlso String.IsNullOrEmpty(condValue.ToString()) Then
                            Return True
                        End If
                        If String.IsNullOrEmpty(fieldValue.ToString()) AndAlso Not String.IsNullOrEmpty(condValue.ToString()) Then
                            Return False
                        End If
                        If fieldValue.ToString().ToLower() >= condValue.ToString().ToLower() Then
                            Return True
                        End If
                    End If
                Case eEmailMarketingCondition.Equals
                    If fieldValue.ToString().ToLower() = condValue.ToString().ToLower() Then
                        Return True
                    End If
                Case eEmailMarketingCondition.DoesNotEqual
                    If fieldValue.ToString().ToLower() <> condValue.ToString().ToLower() Then
                        Return True
                    End If
                Case eEmailMarketingCondition.LessThan
                    If IsNumeric(fieldValue) AndAlso IsNumeric(condValue) Then
                        If Microsoft.VisualBasic.Val(fieldValue) < Microsoft.VisualBasic.Val(condValue) Then
                            Return True
                        End If
                    ElseIf IsDate(fieldValue) AndAlso IsDate(condValue) Then
                        If System.Convert.ToDateTime(fieldValue) < System.Convert.ToDateTime(condValue) Then
                            Return True
                        End If
                    Else
                        ' The same empty-ranks-lowest rule, mirrored for less-than: an empty field
                        ' is below any non-empty condition.
                        If String.IsNullOrEmpty(fieldValue.ToString()) AndAlso Not String.IsNullOrEmpty(condValue.ToString()) Then
                            Return True
                        End If
                        If Not String.IsNullOrEmpty(fieldValue.ToString()) AndAlso String.IsNullOrEmpty(condValue.ToString()) Then
                            Return False
                        End If
                        ' With both sides non-empty, this is a plain text comparison of the
                        ' lowered strings.
                        If fieldValue.ToString().ToLower() < condValue.ToString().ToLower() Then
                            Return True
                        End If
                    End If
                Case eEmailMarketingCondition.EqualOrLessThan
                    If IsNumeric(fieldValue) AndAlso IsNumeric(condValue) Then
                        If Microsoft.VisualBasic.Val(fieldValue) <= Microsoft.VisualBasic.Val(condValue) Then
                            Return True
                        End If
                    ElseIf IsDate(fieldValue) AndAlso IsDate(condValue) Then
                        If System.Convert.ToDateTime(fieldValue) <= System.Convert.ToDateTime(condValue) Then
                            Return True
                        End If
                    Else
                        If String.IsNullOrEmpty(fieldValue.ToString()) AndAlso Not String.IsNullOrEmpty(condValue.ToString()) Then
                            Return True
                        End If
                        If Not String.IsNullOrEmpty(fieldValue.ToString()) AndAlso String.IsNullOrEmpty(condValue.ToString()) Then
                            Return False
                        End If
                        If fieldValue.ToString().ToLower() <= condValue.ToString().ToLower() Then
                            Return True
                        End If
                    End If
                Case eEmailMarketingCondition.DoesNotContain
                    If Not (fieldValue.ToString().ToLower().Contains(condValue.ToString().ToLower())) Then
                        Return True
                    End If
                Case eEmailMarketingCondition.NotEmpty
                    If fieldValue.ToString() <> "" Then
                        Return True
                    End If
                Case eEmailMarketingCondition.StartsWith
                    If fieldValue.ToString().ToLower().StartsWith(condValue.ToString().ToLower()) Then
                        Return True
                    End If
                Case Else
                    Return False
            End Select

            ' Reached when a listed condition's test fails, because those branches only return on
            ' success.
            Return False
        End Function

        ''' <summary>
        ''' Highlight conditions pass only when W.HightLight equals the number paired with that
        ''' color below, e.g. HighlightedOrange needs 1 and HighlightedBlue needs 6. All other
        ''' conditions are evaluated against one column of W.
        ''' </summary>
        Public Function IsValidWebsite(W As BELRAVEL.BELRAVELInterfaces.IResearchWebsite) As Boolean Implements BELRAVEL.BELRAVELInterfaces.IResearchSegmentRule.IsValidWebsite
            Select Case Condition
                Case eEmailMarketingCondition.HighlightedOrange
                    If W.HightLight = 1 Then Return True
                Case eEmailMarketingCondition.HighlightedLime
                    If W.HightLight = 2 Then Return True
                Case eEmailMarketingCondition.HighlightedYellow
                    If W.HightLight = 3 Then Return True
                Case eEmailMarketingCondition.HighlightedBiege
                    If W.HightLight = 4 Then Return True
                Case eEmailMarketingCondition.HighlightedPink
                    If W.HightLight = 5 Then Return True
                Case eEmailMarketingCondition.HighlightedBlue
                    If W.HightLight = 6 Then Return True
                Case Else
                    ' Starts as "" so that, when no column matches ColumnID, the test runs against
                    ' an empty string; an Empty condition would then pass.
                    Dim Val As Object = ""
                    For Each kvp As KeyValuePair(Of String, Integer) In W.Columns
                        If kvp.Value = ColumnID Then
                            ' Owner columns are read from W.Owner and others from W itself. In
                            ' both cases the property name comes from DataColumns, keyed by the
                            ' column name.
                            If W.IsOwnerColumn(ColumnID) Then
                                Dim t = CObj(W.Owner).[GetType]().GetProperty(W.DataColumns(kvp.Key)).GetValue(W.Owner, Nothing)
                                If t Is Nothing Then
                                    Val = Nothing
                                Else
                                    Val = t.ToString()
                                End If
                            Else
                                Dim t = CObj(W).[GetType]().GetProperty(W.DataColumns(kvp.Key)).GetValue(W, Nothing)
                                If t Is Nothing Then
                                    Val = Nothing
                                ElseIf IsDate(t) Then
                                    Val = t
                                Else
                                    Val = t.ToString()
                                End If
                            End If
                            Exit For
                        End If
                    Next

                    ' A property that returns Nothing never matches, even for the Empty condition.
                    If Val Is Nothing Then Return False
                    ' With several lines, AndLink requires every line to satisfy the condition and
                    ' any other operator needs just one. For Contains with lines "a" and "b":
                    ' field "cab" passes under OR at "a", while field "ax" fails under AND at "b".
                    Dim KA() As String = Me.Value.Split(New String() {vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
                    If KA.Length > 1 Then
                        For Each K1 As String In KA
                            Select Case LogicalOperator
                                Case eEmailMarketingLogicalLinkType.AndLink
                                    If Not CheckCondition(Val, K1) Then Return False
                                Case Else
                                    If CheckCondition(Val, K1) Then Return True
                            End Select

                        Next
                        ' Reached only when the loop did not return: under AndLink every line
                        ' passed, and under OrLink none did. Other operator values fall through to
                        ' the final Return False.
                        Select Case LogicalOperator
                            Case eEmailMarketingLogicalLinkType.AndLink
                                Return True
                            Case eEmailMarketingLogicalLinkType.OrLink
                                Return False
                        End Select
                    Else
                        ' With one line or none, the whole Value string is the operand, not the
                        ' split entry.
                        Return CheckCondition(Val, Me.Value)
                    End If
            End Select


            Return False
        End Function


        ''' <summary>
        ''' The setter marks Status as IsChanged, so reordering rules counts as a change.
        ''' </summary>
        Public Property DisplayOrder As Integer Implements BELRAVEL.BELRAVELInterfaces.IResearchSegmentRule.DisplayOrder
            Get
                Return _displayOrder
            End Get

            Set(value As Integer)
                _displayOrder = value
                Status = BELRAVEL.eStatus.IsChanged
            End Set
        End Property

        ''' <summary>
        ''' Orders rules by ascending DisplayOrder; equal orders return 0. obj must be a
        ''' ResearchSegmentRule, or DirectCast throws.
        ''' </summary>
        Public Function CompareTo(obj As Object) As Integer Implements IComparable.CompareTo
            Dim Rule As ResearchSegmentRule = DirectCast(obj, ResearchSegmentRule)
            If (DisplayOrder < Rule.DisplayOrder) Then
                Return -1
            ElseIf (DisplayOrder > Rule.DisplayOrder) Then
                Return 1
            Else
                Return 0
            End If
        End Function


        ''' <summary>
        ''' Makes an independent copy by writing this rule at FullWithCascadingLookups and reading
        ''' it back. The new instance comes from this rule's own Parent.NewRule, but its parent
        ''' becomes parentList. The copy keeps the same ID, OldID, DisplayOrder and Status.
        ''' </summary>
        Public Function Duplicate(parentList As BELRAVEL.BELRAVELInterfaces.IResearchSegmentRuleList) As BELRAVEL.BELRAVELInterfaces.IResearchSegmentRule Implements BELRAVEL.BELRAVELInterfaces.IResearchSegmentRule.Duplicate

            Dim br As System.IO.BinaryReader
            Dim bw As System.IO.BinaryWriter
            Dim Rule As BELRAVEL.BELRAVELInterfaces.IResearchSegmentRule

            Dim strm As New System.IO.MemoryStream
            bw = New System.IO.BinaryWriter(strm)
            WriteTo(bw, eDetailLevel.FullWithCascadingLookups)
            bw.Flush()

            ' The stream must be rewound after writing, or ReadFrom would start at the end and
            ' fail.
            strm.Position = 0
            br = New System.IO.BinaryReader(strm)

            Rule = Parent.NewRule()
            Rule.ReadFrom(br, parentList)
            ' The reader has already consumed everything, so the stream can be released before the
            ' copy is returned.
            strm.Dispose()

            Return Rule
        End Function

    End Class
End Namespace
