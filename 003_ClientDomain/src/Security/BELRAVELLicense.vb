''' <summary>
''' A store's licence file: the launcher reads it with the BinaryFormatter and decrypts LicenseNumber
''' into the store's ID.
''' </summary>
<Serializable()> _
Public Class BELRAVELLicense
    Public LicenseNumber As String
End Class
