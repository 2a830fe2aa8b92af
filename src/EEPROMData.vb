''' <summary>
''' Holds an in-memory image of per-car settings (a throttle response map, pace car speed, pace car
''' enabled and lane-change flags, and a throttle configuration byte) plus a version number. Each
''' value is exposed through a property that reads or writes its backing array directly, with no
''' range checks. Callers index by car from 0 to 6.
''' </summary>
Public Class EEPROMData

    Private p_VersionMajor, p_VersionMinor As Integer
    Private p_VersionRelease As Char

    ''' <summary>
    ''' Visual Basic array bounds are inclusive, so this holds 7 cars by 17 entries, with indices
    ''' 0–6 and 0–16.
    ''' </summary>
    Private p_ThrottleMap(6, 16) As Byte                 ' bytes to store the throttle response map
    ''' <summary>
    ''' Each per-car array below has 7 slots, indices 0 to 6, matching the first dimension of the
    ''' throttle map.
    ''' </summary>
    Private p_PaceCarSpeed(6) As Integer                ' integer value (2 bytes) to store pace car speed
    Private p_PaceCarEnabled(6) As Boolean              ' 1 byte pace car enabled status
    Private p_PaceCarLaneChange(6) As Boolean           ' 1 byte pace car lane change status
    Private p_ThrottleConfig(6) As Byte                 ' 1 byte throttle configuration

    Public Property VersionMajor() As Integer
        Get
            VersionMajor = p_VersionMajor
        End Get
        Set(ByVal value As Integer)
            p_VersionMajor = value
        End Set
    End Property

    Public Property VersionMinor() As Integer
        Get
            VersionMinor = p_VersionMinor
        End Get
        Set(ByVal value As Integer)
            p_VersionMinor = value
        End Set
    End Property

    Public Property VersionRelease() As Char
        Get
            VersionRelease = p_VersionRelease
        End Get
        Set(ByVal value As Char)
            p_VersionRelease = value
        End Set
    End Property


    ''' <summary>
    ''' As the default property, an instance can be indexed directly as data(car, index). Indices
    ''' outside 0–6 or 0–16 raise IndexOutOfRangeException rather than being clamped.
    ''' </summary>
    Default Public Property ThrottleMap(ByVal car As Integer, ByVal index As Integer) As Byte
        Get
            ThrottleMap = p_ThrottleMap(car, index)
        End Get
        Set(ByVal value As Byte)
            p_ThrottleMap(car, index) = value
        End Set
    End Property

    Public Property PaceCarSpeed(ByVal car As Integer) As Integer
        Get
            PaceCarSpeed = p_PaceCarSpeed(car)
        End Get
        Set(ByVal value As Integer)
            ' No range is enforced, so any Integer value is accepted and stored as given.
            p_PaceCarSpeed(car) = value
        End Set
    End Property

    Public Property PaceCarEnabled(ByVal car As Integer) As Boolean
        Get
            PaceCarEnabled = p_PaceCarEnabled(car)
        End Get
        Set(ByVal value As Boolean)
            p_PaceCarEnabled(car) = value
        End Set
    End Property

    Public Property PaceCarLaneChange(ByVal car As Integer) As Boolean
        Get
            PaceCarLaneChange = p_PaceCarLaneChange(car)
        End Get
        Set(ByVal value As Boolean)
            p_PaceCarLaneChange(car) = value
        End Set
    End Property

    Public Property ThrottleConfig(ByVal car As Integer) As Byte
        Get
            ThrottleConfig = p_ThrottleConfig(car)
        End Get
        Set(ByVal value As Byte)
            p_ThrottleConfig(car) = value
        End Set
    End Property

End Class
