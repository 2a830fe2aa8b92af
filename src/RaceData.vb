' Holds a race mode that is fixed when the object is created and exposed read-only.
Option Strict On
Option Explicit On
Public Class RaceData

#Region "Properties"
    Private p_RaceMode As RaceControl.RaceModes
    Public ReadOnly Property RaceMode As RaceControl.RaceModes
        Get
            RaceMode = p_RaceMode
        End Get
    End Property

#End Region

#Region "Methods"

    ''' <summary>
    ''' Nothing else assigns the mode, so it cannot change after construction.
    ''' </summary>
    Public Sub New(ByVal RaceMode As RaceControl.RaceModes)
        p_RaceMode = RaceMode

    End Sub

#End Region


End Class
