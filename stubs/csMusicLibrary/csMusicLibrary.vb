' Stand-in for the csMusicLibrary sound player, written from the console's callers (PlaySound):
' playing a file prints its name on standard output in place of the speakers, and the file counts
' as playing for the length its WAV header gives, or until stopPlay.
Imports System.IO
Imports System.Text

Public Class csMusicLibrary

    Private PlayEnd As Date

    Public Property filename As String

    ''' <summary>
    ''' Starts filename. Its length is the "data" chunk's size over the byte rate in the "fmt "
    ''' chunk (bytes 8 to 11 of it).
    ''' </summary>
    Public Sub playMusic()
        Dim seconds As Double = 0
        Dim byteRate As Integer = 0
        ' A player that cannot open or read its file plays nothing.
        Try
            Using r As New BinaryReader(File.OpenRead(filename))
                ' The chunks follow "RIFF", the file size and "WAVE".
                r.BaseStream.Position = 12
                Do While r.BaseStream.Position + 8 <= r.BaseStream.Length
                    Dim id As String = Encoding.ASCII.GetString(r.ReadBytes(4))
                    Dim size As Integer = r.ReadInt32()
                    Dim start As Long = r.BaseStream.Position
                    If id = "fmt " Then
                        r.BaseStream.Position = start + 8
                        byteRate = r.ReadInt32()
                    ElseIf id = "data" AndAlso byteRate > 0 Then
                        seconds = size / byteRate
                    End If
                    ' Chunks are padded to an even length.
                    r.BaseStream.Position = start + size + (size And 1)
                Loop
            End Using
        Catch ex As Exception
            Console.Out.WriteLine("sound: could not play " & filename & ": " & ex.Message)
            Console.Out.Flush()
            Return
        End Try
        PlayEnd = Now.AddSeconds(seconds)
        Console.Out.WriteLine("sound: " & filename)
        Console.Out.Flush()
    End Sub

    Public Sub stopPlay()
        PlayEnd = Now
    End Sub

    Public ReadOnly Property isPlaying As Boolean
        Get
            Return Now < PlayEnd
        End Get
    End Property

End Class
