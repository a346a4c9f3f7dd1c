''' <summary>
''' Two numeric code sets: a three-level severity and a four-value subcategory.
''' </summary>
Public Enum eExceptionType
	[Critical] = 0
	[Warning] = 1
	Information = 2
End Enum

Public Enum eExceptionSubType
	None = 0
	Login = 1
	Validation = 2
	Security = 3
End Enum
