''' <summary>
''' Holds three values fixed at construction: a track-call flag, the originating Car and an auto
''' track-call flag. The properties are read-only and nothing else assigns the fields, so changing
''' any value means creating a new instance.
''' </summary>
Public Class TrackCallData
    Private p_TrackCall As Boolean
    Private p_TrackCallOriginator As Car
    Private p_AutoTrackCall As Boolean
    ReadOnly Property TrackCall() As Boolean
        Get
            Return Me.p_TrackCall
        End Get
    End Property
    ReadOnly Property TrackCallOriginator() As Car
        Get
            Return p_TrackCallOriginator
        End Get
    End Property
    ReadOnly Property AutoTrackCall() As Boolean
        Get
            Return Me.p_AutoTrackCall
        End Get
    End Property
    Public Sub New(ByVal TrackCall As Boolean, ByVal TrackCallOriginator As Car, ByVal AutoTrackCall As Boolean)
        p_TrackCall = TrackCall
        p_TrackCallOriginator = TrackCallOriginator
        p_AutoTrackCall = AutoTrackCall
    End Sub
End Class
