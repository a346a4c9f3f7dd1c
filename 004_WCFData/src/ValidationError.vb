''' <summary>
''' Describes one validation problem through read-only properties: a short text, a longer
''' description, the name of the target control, an optional sub-control object, an optional
''' container name, and a critical flag. Each constructor fills a subset of these. Those without a
''' separate description copy the short text into it, those without a critical argument mark the
''' error critical, and the parameterless one leaves every field Nothing or False. ToString returns
''' the short text, and CompareTo orders by it using String.Compare, so a non-ValidationError
''' argument throws InvalidCastException.
''' </summary>
<Serializable()> _
Public Class ValidationError
	Implements BELRAVEL.IValidationError

	Protected Desc As String
	Protected ShortDesc As String
	Protected Control As String
	Protected CriticalError As Boolean
	Protected SubC As Object
	Protected Container As String

	Public Overrides Function ToString() As String
		Return ShortDesc
	End Function

	Public Sub New()

	End Sub

	Public Sub New(ByVal ShortDesc As String)
		Me.ShortDesc = ShortDesc
		Me.Desc = ShortDesc
		CriticalError = True
	End Sub

	Public Sub New(ByVal ShortDesc As String, ByVal Desc As String)
		Me.ShortDesc = ShortDesc
		Me.Desc = Desc
		CriticalError = True
	End Sub

	Public Sub New(ByVal ShortDesc As String, ByVal Desc As String, ByVal Control As String, ByVal Critical As Boolean)
		Me.Desc = Desc
		Me.ShortDesc = ShortDesc
		Me.Control = Control
		CriticalError = Critical
	End Sub

	Public Sub New(ByVal ShortDesc As String, ByVal Control As String, ByVal Critical As Boolean)
		Me.Desc = ShortDesc
		Me.ShortDesc = ShortDesc
		Me.Control = Control
		CriticalError = Critical
	End Sub

	Public Sub New(ByVal ShortDesc As String, ByVal Control As String, ByVal SubControl As Object, ByVal Critical As Boolean)
		Me.Desc = ShortDesc
		Me.ShortDesc = ShortDesc
		Me.Control = Control
		CriticalError = Critical
		Me.SubC = SubControl
	End Sub

	Public Sub New(ByVal ShortDesc As String, ByVal Control As String, ByVal SubControl As Object, ByVal Container As String, ByVal Critical As Boolean)
		Me.Desc = ShortDesc
		Me.ShortDesc = ShortDesc
		Me.Control = Control
		CriticalError = Critical
		Me.SubC = SubControl
		Me.Container = Container
	End Sub

	Public ReadOnly Property Description() As String Implements BELRAVEL.IValidationError.Description
		Get
			Return Desc
		End Get
	End Property

	Public ReadOnly Property ShortDesciption() As String Implements BELRAVEL.IValidationError.ShortDesciption
		Get
			Return ShortDesc
		End Get
	End Property

	Public ReadOnly Property TargetControl() As String Implements BELRAVEL.IValidationError.TargetControl
		Get
			Return Control
		End Get
	End Property

	Public ReadOnly Property Critical() As Boolean Implements BELRAVEL.IValidationError.Critical
		Get
			Return CriticalError
		End Get
	End Property


	Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
		Dim c As Integer = String.Compare(Me.ShortDesc, (CType(obj, ValidationError).ShortDesc))
		Return c
	End Function

	Public ReadOnly Property SubControl() As Object Implements BELRAVEL.IValidationError.SubControl
		Get
			Return SubC
		End Get
	End Property

	Public ReadOnly Property ContainerControl() As String Implements BELRAVEL.IValidationError.ContainerControl
		Get
			Return Container
		End Get
	End Property

End Class
