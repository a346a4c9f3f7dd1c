' Declares a continent with a Code and a Name, comparable through IComparable and written and read
' through BinaryWriter and BinaryReader.
Imports System.Data.SqlClient
Imports BELRAVEL.DBCommon.DBCommon
Public Interface IContinent
    Inherits ISingleBase, IComparable

    Property Code() As String
    Property Name() As String

    Sub WriteTo(ByVal bw As IO.BinaryWriter, ByVal DetailLevel As eDetailLevel)
    Sub ReadFrom(ByVal br As System.IO.BinaryReader)
End Interface
