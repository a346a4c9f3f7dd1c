Imports BELRAVEL
Imports System.Text.RegularExpressions

''' <summary>
''' A tracked item that validates itself: Validate fills Errors and Warnings, and only errors make it invalid.
''' </summary>
<Serializable()> _
Public MustInherit Class SingleBaseValidator
    Inherits SingleBase
    Implements BELRAVELInterfaces.ISingleBaseValidator

    ''' <summary>
    ''' ResetErrors sets this back to False when it clears both lists.
    ''' </summary>
    Protected _isValidated As Boolean
    Private ReadOnly _errors As New ArrayList
    Private ReadOnly _warnings As New ArrayList

    Public MustOverride Function Validate() As Boolean Implements BELRAVELInterfaces.ISingleBaseValidator.Validate

    ''' <summary>
    ''' The AllowHTML argument is not passed on, so a subclass that needs it must override this
    ''' overload.
    ''' </summary>
    Public Overridable Function Validate(ByVal AllowHTML As Int16) As Boolean
        Return Validate()
    End Function

    ''' <summary>
    ''' This is the live list, not a copy. Entries added through it by any caller count toward
    ''' IsValid at once.
    ''' </summary>
    Public ReadOnly Property Errors() As ArrayList Implements BELRAVELInterfaces.ISingleBaseValidator.Errors
        Get
            Return _errors
        End Get
    End Property

    Public ReadOnly Property Warnings() As ArrayList Implements BELRAVELInterfaces.ISingleBaseValidator.Warnings
        Get
            Return _warnings
        End Get
    End Property

    ''' <summary>
    ''' Warnings never count: an item with only warnings is valid. Before anything is added, both
    ''' lists are empty, so IsValid is True.
    ''' </summary>
    Public ReadOnly Property IsValid() As Boolean Implements BELRAVELInterfaces.ISingleBaseValidator.IsValid
        Get
            Return _errors.Count = 0
        End Get
    End Property

    Public Sub ResetErrors()
        _errors.Clear()
        _warnings.Clear()
        _isValidated = False
    End Sub

    Public Shared Function isValidEmail(ByVal Email As String) As Boolean
        If Email Is Nothing Then Return False
        Return Regex.IsMatch(Email.Trim, "^[\w.+'-]+@[\w-]+(\.[\w-]+)+$")
    End Function
End Class
