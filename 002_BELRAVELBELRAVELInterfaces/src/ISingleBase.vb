Namespace Global.BELRAVEL
    ''' <summary>
    ''' Status tracking and the text helpers every data item shares (WCFData.SingleBase implements it).
    ''' </summary>
    Public Interface ISingleBase
        ''' <summary>
        ''' Handlers receive the status from before the change first and the new status second.
        ''' </summary>
        Event StatusChanged(ByVal PrevStatus As eStatus, ByVal NewStatus As eStatus)
        Property UniqueKey() As String
        Property LoadState() As eState
        Property Status() As eStatus
        ReadOnly Property IsDirty() As Boolean
        Property LocalStatus() As eStatus
        ReadOnly Property PreviousStatus() As eStatus
        ReadOnly Property LastStatusChange() As Date
        Sub ForceStatusChange(ByVal NewStatus As eStatus)
        Function FormatPhoneNumber(ByVal Phone As String, ByVal Mask As String) As String
        Function ValidatePhoneNumber(ByVal Phone As String) As Boolean
        Function EncodeHTML(ByVal Text As String) As String
        Function DecodeHTML(ByVal Text As String) As String
    End Interface

    ''' <summary>
    ''' One validation message (WCFData.ValidationError implements it); ordered through IComparable.
    ''' </summary>
    Public Interface IValidationError
        Inherits IComparable
        ''' <summary>
        ''' Because the interface inherits IComparable, each implementer also supplies
        ''' CompareTo(Object). Array.Sort and ArrayList.Sort use that method to order a set of
        ''' errors.
        ''' </summary>
        ReadOnly Property Description() As String
        ''' <summary>
        ''' The member name is ShortDesciption as written, and implementers must match that spelling
        ''' exactly.
        ''' </summary>
        ReadOnly Property ShortDesciption() As String
        ReadOnly Property TargetControl() As String
        ReadOnly Property Critical() As Boolean
        ''' <summary>
        ''' SubControl is typed Object, unlike the String-typed TargetControl and ContainerControl,
        ''' so callers cast it before use.
        ''' </summary>
        ReadOnly Property SubControl() As Object
        ReadOnly Property ContainerControl() As String
    End Interface
End Namespace
