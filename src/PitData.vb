''' <summary>
''' Holds data for use in picking a car for pit road
''' </summary>
''' <remarks></remarks>
Public Class PitData

    Private p_Car As Car
    Public ReadOnly Property Car() As Car
        Get
            Return p_Car
        End Get
    End Property

    Private p_FromPowerbase As Boolean
    Public ReadOnly Property FromPowerbase() As Boolean
        Get
            Return p_FromPowerbase
        End Get
    End Property

    Public Sub New(ByVal Car As Car, ByVal FromPowerbase As Boolean)

        p_Car = Car
        p_FromPowerbase = FromPowerbase

    End Sub

End Class
