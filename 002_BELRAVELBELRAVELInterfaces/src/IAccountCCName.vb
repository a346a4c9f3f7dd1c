''' <summary>
''' Read-only card name record: an eAccountCCId, a display name, a mask, a pattern and an HTML name.
''' </summary>
Public Interface IAccountCCName
    ReadOnly Property ID() As eAccountCCId
    ReadOnly Property CCName() As String
    ReadOnly Property Mask() As String
    ReadOnly Property Pattern() As String
    ReadOnly Property HTMLName() As String
End Interface
