''' <summary>
''' The constructor always allocates a 256-byte public Buffer (indices 0 to 255), whatever len is.
''' It stores len and the comment unchecked for read-only access, while callers can overwrite
''' Buffer's contents freely.
''' </summary>
Public Class WriteData
    Public Buffer() As Byte   'temporary holding buffer
    Private p_len As Integer
    Private p_comment As String
    ReadOnly Property Length() As Integer
        Get
            Return p_len
        End Get
    End Property
    ReadOnly Property Comment() As String
        Get
            Return p_comment
        End Get
    End Property
    Public Sub New(ByVal len As Integer, ByVal comment As String)
        ReDim Buffer(255)
        p_len = len
        p_comment = comment
    End Sub
End Class
