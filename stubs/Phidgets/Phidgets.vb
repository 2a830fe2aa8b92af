' Stand-in for the Phidgets library's LED and InterfaceKit boards, written from the console's
' callers (the Lights window): each board keeps its outputs and prints every change on standard
' output in place of the lamps.
Namespace Phidgets

    ''' <summary>
    ''' The LED board: leds(i) is lamp i's brightness from 0 (off) to 100 (full). The board keeps its
    ''' lamps between one open and the next.
    ''' </summary>
    Public Class LED
        Private Shared ReadOnly Board As New Dictionary(Of Integer, Integer)

        Public Sub open()
        End Sub

        ''' <summary>The stand-in board is always attached.</summary>
        Public Sub waitForAttachment()
        End Sub

        Public Property leds(ByVal index As Integer) As Integer
            Get
                Dim v As Integer
                Board.TryGetValue(index, v)
                Return v
            End Get
            Set(ByVal value As Integer)
                If leds(index) = value Then Exit Property
                Board(index) = value
                Console.Out.WriteLine("Phidget LED " & index & ": " & value)
                Console.Out.Flush()
            End Set
        End Property

        Public Sub close()
        End Sub
    End Class

    ''' <summary>
    ''' The InterfaceKit board: outputs(i) switches digital output i. The board keeps its outputs
    ''' between one open and the next.
    ''' </summary>
    Public Class InterfaceKit
        Private Shared ReadOnly Board As New Dictionary(Of Integer, Boolean)

        Public Sub open()
        End Sub

        ''' <summary>The stand-in board is always attached.</summary>
        Public Sub waitForAttachment()
        End Sub

        Public Property outputs(ByVal index As Integer) As Boolean
            Get
                Dim v As Boolean
                Board.TryGetValue(index, v)
                Return v
            End Get
            Set(ByVal value As Boolean)
                If outputs(index) = value Then Exit Property
                Board(index) = value
                Console.Out.WriteLine("Phidget InterfaceKit output " & index & ": " & value)
                Console.Out.Flush()
            End Set
        End Property

        Public Sub close()
        End Sub
    End Class

End Namespace
