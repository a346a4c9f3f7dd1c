' Holds a user's hourly rates and the date they took effect. Setters mark the object Dirty, while
' ReadFrom loads the fields directly with no side effects and then restores the saved Status.
Imports BELRAVEL

Namespace Users
    <Serializable()> Public Class UserSalary
        Inherits SingleBase
        Implements BELRAVEL.BELRAVELInterfaces.IUserSalary

        Public Property HourlyRate As Single Implements BELRAVELInterfaces.IUserSalary.HourlyRate
            Get
                Return _HourlyRate
            End Get
            Set(value As Single)
                _HourlyRate = value
                ' Changing the rate restamps StartDate to the current time, which also sets Dirty
                ' through the StartDate setter.
                StartDate = Now
                Status = eStatus.Dirty
            End Set
        End Property
        Private _HourlyRate As Single
        Public Property HourlyWorkRate As Single Implements BELRAVELInterfaces.IUserSalary.HourlyWorkRate
            Get
                Return _hourlyWorkRate
            End Get
            Set(value As Single)
                _hourlyWorkRate = value
                Me.Status = eStatus.Dirty
            End Set
        End Property
        Private _hourlyWorkRate As Single
        Public Property StartDate As Date Implements BELRAVELInterfaces.IUserSalary.StartDate
            Get
                Return _StartDate
            End Get
            Set(value As Date)
                _StartDate = value
                Status = eStatus.Dirty
            End Set
        End Property
        Private _StartDate As Date

        ''' <summary>
        ''' Always returns "", and the setter discards its value.
        ''' </summary>
        Public Overrides Property UniqueKey As String
            Get
                Return ""
            End Get
            Set(value As String)
            End Set
        End Property

        Public Sub ReadFrom(br As System.IO.BinaryReader) Implements BELRAVELInterfaces.IUserSalary.ReadFrom
            ' Backing fields are assigned directly so that loading neither restamps StartDate nor
            ' marks the object dirty.
            _HourlyRate = br.ReadSingle
            _hourlyWorkRate = br.ReadSingle
            _StartDate = Date.FromBinary(br.ReadInt64)
            ' Read last, the stored byte replaces whatever Status was before loading.
            Status = br.ReadByte
        End Sub

        Public Sub WriteTo(bw As System.IO.BinaryWriter, DetailLevel As eDetailLevel) Implements BELRAVELInterfaces.IUserSalary.WriteTo
            Throw New NotSupportedException
        End Sub
    End Class
End Namespace
