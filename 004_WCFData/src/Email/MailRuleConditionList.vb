' Holds the conditions of one mail action rule, marks them deleted, reports whether any changed,
' and writes or reads them as a 4-byte count followed by each condition's record. NewCondition
' links a condition to this list and gives it a negative ID from GetNewID. ReadFrom then has the
' condition fill itself from the stream and appends it.
Imports BELRAVEL

Namespace Email
    <Serializable()> _
    Public Class MailRuleConditionList
        Implements BELRAVELInterfaces.IMailRuleConditionList

        Protected all As New ArrayList
        ''' <summary>
        ''' Kept out of binary and XML serialization; ReadFrom sets it again from its argument.
        ''' </summary>
        <NonSerialized(), Xml.Serialization.XmlIgnore()> Protected _parent As BELRAVELInterfaces.IMailActionRule

        Public Function Count() As Long Implements BELRAVELInterfaces.IMailRuleConditionList.Count
            Return all.Count
        End Function

        Public Function Delete(ByVal Action As BELRAVELInterfaces.IMailRuleCondition) As Boolean Implements BELRAVELInterfaces.IMailRuleConditionList.Delete
            ' Marks the condition Deleted without removing it, so it still counts and a full
            ' WriteTo still writes it.
            CType(Action, SingleBase).Status = eStatus.Deleted
            Return True
        End Function

        Public Function GetList() As System.Collections.ArrayList Implements BELRAVELInterfaces.IMailRuleConditionList.GetList
            Return all
        End Function

        Public ReadOnly Property IsDirty() As Boolean Implements BELRAVELInterfaces.IMailRuleConditionList.IsDirty
            Get
                For Each o As BELRAVELInterfaces.IMailRuleCondition In all
                    ' Stops at the first dirty condition; an empty list is not dirty.
                    If CType(o, ISingleBase).IsDirty Then Return True
                Next
                Return False
            End Get
        End Property

        Public ReadOnly Property Item(ByVal id As Long) As BELRAVELInterfaces.IMailRuleCondition Implements BELRAVELInterfaces.IMailRuleConditionList.Item
            Get
                For Each o As BELRAVELInterfaces.IMailRuleCondition In all
                    ' The first condition in list order with this ID is returned.
                    If o.ID = id Then Return o
                Next
            End Get
        End Property

        Public Overridable Function NewCondition() As BELRAVELInterfaces.IMailRuleCondition Implements BELRAVELInterfaces.IMailRuleConditionList.NewCondition
            NewCondition = New MailRuleCondition
            ' The new condition is not in the list until the caller adds it, so two calls without
            ' an add in between yield the same ID.
            NewCondition.Parent = Me
            NewCondition.ID = GetNewID()
        End Function

        Protected Function GetNewID() As Integer
            ' The minimum starts at 0, so IDs {3, -1} give -2 and an empty list gives -1.
            Dim Min As Integer = 0
            For Each sig As BELRAVELInterfaces.IMailRuleCondition In Me.GetList
                If sig.ID < Min Then Min = sig.ID
            Next
            Min -= 1
            Return Min
        End Function

        Public Property Parent() As BELRAVELInterfaces.IMailActionRule Implements BELRAVELInterfaces.IMailRuleConditionList.Parent
            Get
                Return _parent
            End Get
            Set(ByVal value As BELRAVELInterfaces.IMailActionRule)
                _parent = value
            End Set
        End Property

        Public Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As eDetailLevel) Implements BELRAVELInterfaces.IMailRuleConditionList.WriteTo
            Dim al As ArrayList
            Dim bc As BELRAVELInterfaces.IMailRuleCondition

            ' Modified narrows the output to dirty conditions; any other level writes the whole
            ' list, including conditions marked Deleted.
            If DetailLevel = eDetailLevel.Modified Then
                al = New ArrayList
                For Each bc In all
                    If CType(bc, ISingleBase).IsDirty Then al.Add(bc)
                Next
            Else
                al = Me.all
            End If

            bw.Write(al.Count)

            For Each bc In al
                bc.WriteTo(bw, DetailLevel)
            Next
        End Sub

        Public Sub ReadFrom(ByVal br As System.IO.BinaryReader, ByVal parent As BELRAVELInterfaces.IMailActionRule) Implements BELRAVELInterfaces.IMailRuleConditionList.ReadFrom
            Dim bc As BELRAVELInterfaces.IMailRuleCondition
            Me._parent = parent
            Dim count As Integer = br.ReadInt32
            ' Existing conditions are not cleared first, so reading into a populated list appends
            ' after them.
            For i As Integer = 0 To count - 1
                bc = NewCondition()
                bc.ReadFrom(br, Me)
                all.Add(bc)
            Next
        End Sub
    End Class

End Namespace
