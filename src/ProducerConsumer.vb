''' <summary>
''' Wraps a non-generic Queue as a first-in first-out buffer shared between threads, locking every
''' access on the queue's SyncRoot so the empty check and dequeue happen as one step.
''' </summary>
Public Class ProducerConsumer

    Private q As New Queue

    Public ReadOnly Property Count() As Integer
        Get
            SyncLock q.SyncRoot
                Return q.Count
            End SyncLock
        End Get
    End Property

    Public Sub Produce(ByVal o As Object)
        SyncLock q.SyncRoot
            q.Enqueue(o)
        End SyncLock
    End Sub

    Public Function Consume() As Object
        SyncLock q.SyncRoot
            ' Checking the count inside the lock avoids the exception Dequeue throws on an empty
            ' queue, but a stored Nothing then looks the same as an empty queue.
            If q.Count = 0 Then Return Nothing

            Return q.Dequeue()
        End SyncLock
    End Function

    Public Sub Clear()
        SyncLock q.SyncRoot
            q.Clear()
        End SyncLock
    End Sub

End Class
