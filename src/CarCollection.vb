''' <summary>
''' Holds Car objects in order and finds one by ID with a linear scan, returning the first match, or
''' Nothing when no car has that ID.
''' </summary>
Public Class CarCollection
    Inherits System.Collections.ObjectModel.Collection(Of Car)

    Default Public ReadOnly Property ID(ByVal CarID As Integer) As Car
        Get
            For Each singleCar As Car In Me
                If singleCar.ID = CarID Then
                    Return singleCar
                End If
            Next singleCar
            Return Nothing
        End Get
    End Property
End Class
