''' <summary>
''' Bundles one car's state at a single moment: enabled and false-start flags, lap time, throttle,
''' speed, lane-change and brake flags. The constructor fixes every value, and afterwards they can
''' only be read through read-only properties. Nothing is checked or converted on the way in.
''' </summary>
Public Class CarData
    Private p_Car As Car
    Private p_enabled, p_falsestart As Boolean
    Private p_ltime As Long
    Private p_throttle, p_speed As Integer
    Private p_lc, p_brake As Boolean

    Public ReadOnly Property [Car]() As Car
        Get
            Return p_Car
        End Get
    End Property

    Public ReadOnly Property Enabled() As Boolean
        Get
            Return p_enabled
        End Get
    End Property

    Public ReadOnly Property FalseStart() As Boolean
        Get
            Return p_falsestart
        End Get
    End Property

    ''' <summary>
    ''' LapTime is returned as the Long the constructor received; its unit depends on whoever builds
    ''' the object.
    ''' </summary>
    Public ReadOnly Property LapTime() As Long
        Get
            Return p_ltime
        End Get
    End Property
    Public ReadOnly Property Throttle() As Integer
        Get
            Return p_throttle
        End Get
    End Property

    Public ReadOnly Property Speed() As Integer
        Get
            Return p_speed
        End Get
    End Property

    Public ReadOnly Property LaneChange() As Boolean
        Get
            Return p_lc
        End Get
    End Property

    Public ReadOnly Property Brake() As Boolean
        Get
            Return p_brake
        End Get
    End Property

    ''' <summary>
    ''' Values are stored as given, with no validation. Car may be Nothing, and swapping two
    ''' arguments of the same type still compiles.
    ''' </summary>
    Public Sub New(ByVal Car As Car, ByVal Enabled As Boolean, ByVal FalseStart As Boolean, ByVal LapTime As Long, ByVal Throttle As Integer, ByVal Speed As Integer, ByVal LaneChange As Boolean, ByVal Brake As Boolean)
        Me.p_Car = Car
        Me.p_enabled = Enabled
        Me.p_falsestart = FalseStart
        Me.p_ltime = LapTime
        Me.p_throttle = Throttle
        Me.p_speed = Speed
        Me.p_lc = LaneChange
        Me.p_brake = Brake
    End Sub

End Class
