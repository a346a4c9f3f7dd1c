Option Explicit On

Imports BI = BELRAVEL.BELRAVELInterfaces
Imports Utils = BELRAVEL

Namespace Email

    ''' <summary>
    ''' A mail rule made of a list of conditions and a LogicalOperator, plus delete, forward and
    ''' save-to-folder actions.
    ''' </summary>
    <Serializable()> _
    Public Class MailActionRule
        Inherits SingleBaseValidator
        Implements BI.IMailActionRule
        Implements IComparable

#Region " Private Variables "

        ''' <summary>
        ''' Created here so that Conditions is never Nothing on a new rule.
        ''' </summary>
        Private _conditions As New MailRuleConditionList
        Private _id As Integer
        Private _oldID As Integer
        Private _name As String
        Private _deleteAction As Boolean
        Private _forwardAction As Boolean
        Private _forwardEmailList As String
        Private _saveToFolderAction As Boolean
        Private _folder As BI.IMailFolder
        Private _logicalOperator As Utils.eEmailMarketingLogicalLinkType
        Private _parent As BI.IMailActionRuleList

#End Region

#Region " Constructor "

        ''' <summary>
        ''' Default constructor
        ''' </summary>
        Public Sub New()
            'no Implementation
        End Sub

#End Region

#Region " Interface Functions "

        ''' <summary>
        ''' Creates a unique key to the object
        ''' </summary>
        Public Overrides Property UniqueKey() As String
            Get
                Return Me.ID.ToString
            End Get
            Set(ByVal Value As String)
                ' Goes through ID, so the key must be numeric text or CInt throws
                ' InvalidCastException.
                Me.ID = CInt(Value)
            End Set
        End Property

        ''' <summary>
        ''' Gets whether the object is dirty including child objects.
        ''' </summary>
        Public Overrides ReadOnly Property IsDirty() As Boolean
            Get
                'return true if self is dirty
                If MyBase.IsDirty Then Return True
                'return true if any of the child objects are dirty
                If Me._conditions IsNot Nothing AndAlso Me._conditions.IsDirty Then Return True
                ' Clean only when the rule itself and its condition list are both clean. An edited
                ' condition makes the whole rule dirty.
                Return False
            End Get
        End Property


#End Region

#Region " Public Properties "

        ''' <summary>
        ''' Gets the conditional logic for the Action
        ''' </summary>
        Public ReadOnly Property Conditions() As BI.IMailRuleConditionList Implements BI.IMailActionRule.Conditions
            Get
                Return Me._conditions
            End Get
        End Property

        ''' <summary>
        ''' Gets / Sets the database Identifier
        ''' </summary>
        Public Property ID() As Integer Implements BI.IMailActionRule.ID
            Get
                Return _id
            End Get
            Set(ByVal Value As Integer)
                ' Changing the ID does not mark the rule dirty.
                _id = Value
            End Set
        End Property

        ''' <summary>
        ''' Gets / Sets the rule name.
        ''' </summary>
        Public Property Name() As String Implements BI.IMailActionRule.Name
            Get
                Return _name
            End Get
            Set(ByVal Value As String)
                _name = Value
                MyBase.Status = Utils.eStatus.dirty
            End Set
        End Property

        ''' <summary>
        ''' Gets / Sets if the message must be deleted.
        ''' </summary>
        Public Property DeleteAction() As Boolean Implements BI.IMailActionRule.DeleteAction
            Get
                Return Me._deleteAction
            End Get
            Set(ByVal Value As Boolean)
                Me._deleteAction = Value
                MyBase.Status = Utils.eStatus.dirty
            End Set
        End Property

        ''' <summary>
        ''' Gets / Sets if the message should be forwarded to a list of emails
        ''' </summary>
        Public Property ForwardAction() As Boolean Implements BI.IMailActionRule.ForwardAction
            Get
                Return _forwardAction
            End Get
            Set(ByVal Value As Boolean)
                _forwardAction = Value
                MyBase.Status = Utils.eStatus.dirty
            End Set
        End Property

        ''' <summary>
        ''' Gets / Sets the list of emails to send the message to.
        ''' </summary>
        Public Property ForwardEmailList() As String Implements BI.IMailActionRule.ForwardEmailList
            Get
                Return _forwardEmailList
            End Get
            Set(ByVal Value As String)
                _forwardEmailList = Value
                MyBase.Status = Utils.eStatus.dirty
            End Set
        End Property

        ''' <summary>
        ''' Gets / Sets if the message should be copied to the selected Folder
        ''' </summary>
        Public Property SaveToFolderAction() As Boolean Implements BI.IMailActionRule.SaveToFolderAction
            Get
                Return _saveToFolderAction
            End Get
            Set(ByVal Value As Boolean)
                _saveToFolderAction = Value
                MyBase.Status = Utils.eStatus.dirty
            End Set
        End Property

        ''' <summary>
        ''' Gets / Sets the destination Folder when the SaveToFolderAction is True
        ''' </summary>
        Public Property Folder() As BI.IMailFolder Implements BI.IMailActionRule.Folder
            Get
                Return _folder
            End Get
            Set(ByVal Value As BI.IMailFolder)
                _folder = Value
                MyBase.Status = Utils.eStatus.dirty
            End Set
        End Property

        ''' <summary>
        ''' Gets / Sets the logical Join operator
        ''' </summary>
        Public Property LogicalOperator() As Utils.eEmailMarketingLogicalLinkType Implements BI.IMailActionRule.LogicalOperator
            Get
                Return _logicalOperator
            End Get
            Set(ByVal Value As Utils.eEmailMarketingLogicalLinkType)
                _logicalOperator = Value
                MyBase.Status = Utils.eStatus.dirty
            End Set
        End Property

        ''' <summary>
        ''' Gets / Sets the back up pointer to the Parent Collection
        ''' </summary>
        Public Property Parent() As BI.IMailActionRuleList Implements BI.IMailActionRule.Parent
            Get
                Return _parent
            End Get
            Set(ByVal Value As BI.IMailActionRuleList)
                _parent = Value
            End Set
        End Property

        ''' <summary>
        ''' Validates the data of the object.
        ''' </summary>
        ''' <returns>True if the data is valid.</returns>
        Public Overrides Function Validate() As Boolean
            Me.Errors.Clear()
            Me.Warnings.Clear()

            ' Errors accumulate, so one call can report several missing items at once.
            If Me.Name Is Nothing OrElse Me.Name.Trim = "" Then
                Me.Errors.Add(New ValidationError("Rule name is required"))
            End If

            If Me.ForwardAction Then
                ' The forward list is required only when ForwardAction is on. It is checked for
                ' Nothing before Trim.
                If Me.ForwardEmailList Is Nothing OrElse Me.ForwardEmailList.Trim = "" Then
                    Me.Errors.Add(New ValidationError("Email's list is required"))
                End If
            End If

            If Me.SaveToFolderAction Then
                ' A destination folder is required only when SaveToFolderAction is on.
                If Me.Folder Is Nothing Then Me.Errors.Add(New ValidationError("Folder is required"))
            End If

            ' At least one of the three actions must be on. And evaluates all three, which is
            ' harmless for plain flags.
            If Me.DeleteAction = False And Me.ForwardAction = False And Me.SaveToFolderAction = False Then
                Me.Errors.Add(New ValidationError("Actions are required"))
            End If

            ' A warning fails validation just as an error does.
            If Me.Errors.Count > 0 OrElse Me.Warnings.Count > 0 Then
                Me._isValidated = False
                Return False
            End If
            Me._isValidated = True
            Return True
        End Function

#End Region

#Region " Public Functions "

        ''' <summary>
        ''' Creates a copy of the Action Rule
        ''' </summary>
        Public Function Clone() As BI.IMailActionRule Implements BI.IMailActionRule.Clone
            ' Shallow copy: the copy shares the same Conditions list, Folder and Parent. Editing
            ' conditions on the copy also changes the original.
            Return CType(Me.MemberwiseClone, BI.IMailActionRule)
        End Function

        ''' <summary>
        ''' Serializes the object data into a binary writer
        ''' </summary>
        Public Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As Utils.eDetailLevel) Implements BI.IMailActionRule.WriteTo
            ' Layout: detail byte, IDs, name, action flags, forward list, folder flag with
            ' optional folder record, operator byte, conditions (skipped in minimal mode), then
            ' status.
            bw.Write(CByte(DetailLevel))
            bw.Write(Me._id)
            bw.Write(Me._oldID)
            If String.IsNullOrEmpty(Me._name) Then
                bw.Write("")
            Else
                bw.Write(Me._name)
            End If
            bw.Write(Me._deleteAction)
            bw.Write(Me._forwardAction)
            If String.IsNullOrEmpty(Me._forwardEmailList) Then
                bw.Write("")
            Else
                bw.Write(Me._forwardEmailList)
            End If
            bw.Write(Me._saveToFolderAction)
            ' The folder record is present only when the flag just written is True, and ReadFrom
            ' reads that flag to decide. Folder must be set whenever SaveToFolderAction is True,
            ' which Validate requires.
            If Me._saveToFolderAction Then Me._folder.WriteTo(bw, DetailLevel)
            ' CByte throws OverflowException above 255, so link-type values must stay within 0 to
            ' 255.
            bw.Write(CByte(Me._logicalOperator))
            ' Ensures a list exists before it is written.
            If Me._conditions Is Nothing Then Me._conditions = New MailRuleConditionList
            ' minimal omits the conditions entirely. ReadFrom applies the same test, so both must
            ' change together.
            If DetailLevel <> Utils.eDetailLevel.minimal Then
                Me._conditions.WriteTo(bw, DetailLevel)
            End If
            bw.Write(CInt(Me.Status))
        End Sub

        ''' <summary>
        ''' Deserializes the object data from a binary reader
        ''' </summary>
        Public Sub ReadFrom(ByVal br As System.IO.BinaryReader, ByVal parent As BI.IMailActionRuleList) Implements BI.IMailActionRule.ReadFrom
            Dim DetailLevel As Utils.eDetailLevel = CType(br.ReadByte, Utils.eDetailLevel)
            If parent IsNot Nothing Then Me._parent = parent
            Me._id = br.ReadInt32
            Me._oldID = br.ReadInt32
            Me._name = br.ReadString
            Me._deleteAction = br.ReadBoolean
            Me._forwardAction = br.ReadBoolean
            Me._forwardEmailList = br.ReadString
            Me._saveToFolderAction = br.ReadBoolean
            If Me._saveToFolderAction Then
                ' A new MailFolder replaces any held folder. When the flag is False, the
                ' previously held Folder is kept.
                Me._folder = New MailFolder
                ' Uses this rule's Parent, taken from the parent argument when one is given.
                ' Parent, and its own Parent, must therefore be set whenever a folder is on the
                ' stream.
                Me._folder.ReadFrom(br, Me._parent.Parent.Folders)
            End If
            Me._logicalOperator = CType(br.ReadByte, Utils.eEmailMarketingLogicalLinkType)
            If DetailLevel <> Utils.eDetailLevel.minimal Then
                ' Clearing an existing list before loading keeps repeated reads from adding the
                ' same conditions twice.
                If Me._conditions Is Nothing Then
                    Me._conditions = New MailRuleConditionList
                Else
                    'clear out the current list before loading
                    Me._conditions.GetList.Clear()
                End If
                Me._conditions.ReadFrom(br, Me)
            End If
            ' Status comes last and replaces any dirty state left by the property paths above.
            Me.Status = CType(br.ReadInt32, Utils.eStatus)
        End Sub
#End Region

#Region " Comparable Interface Implementation "

        ''' <summary>
        ''' Compares this object to another
        ''' </summary>
        ''' <remarks>  Use the IComparable interface so it can be sorted 
        ''' by the base class's Sort method
        ''' </remarks>
        Public Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
            ' Orders rules by Name, and a null Name sorts first. Any IMailActionRule is accepted;
            ' any other type throws InvalidCastException.
            Return String.Compare(Me.Name, DirectCast(obj, BI.IMailActionRule).Name)
        End Function

#End Region

#Region " IOldIDField Implementation "

        ''' <summary>
        ''' Gets / Sets OldID used in synchronization data
        ''' </summary>
        Public Property OldID() As Integer Implements BI.IMailActionRule.OldID
            Get
                Return _oldID
            End Get
            Set(ByVal Value As Integer)
                _oldID = Value
            End Set
        End Property

#End Region

    End Class

End Namespace
