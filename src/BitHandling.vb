''' <summary>
''' Sets, clears, tests and flips one bit of a byte, using 2 ^ Bit as the mask; Bit is the
''' zero-based position, so Bit 3 gives mask 8.
''' </summary>
Module BitHandling
    Function BitSet(ByVal InByte As Byte, ByVal Bit As Byte, ByVal SetFlag As Boolean) As Byte
        If SetFlag Then
            BitSet = InByte Or 2 ^ Bit
        Else
            BitSet = InByte And Not 2 ^ Bit
        End If
    End Function

    Function IsBitSet(ByVal InByte As Byte, ByVal Bit As Byte) As Boolean
        IsBitSet = ((InByte And 2 ^ Bit) > 0)
    End Function

    Function ToggleBit(ByVal InByte As Byte, ByVal Bit As Byte) As Byte
        ToggleBit = InByte Xor 2 ^ Bit
    End Function
End Module
