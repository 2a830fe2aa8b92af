' Declares entry points of the native IO.DLL as procedures of PIO, each addressed by an integer
' port number, for byte, word and doubleword transfers and for single-bit and shift operations. A
' Declare inside a class is implicitly Shared, so callers use PIO.PortIn and the others without an
' instance. No checks are done on the managed side.
Option Strict On

Public Class PIO
    Declare Sub PortOut Lib "IO.DLL" Alias "PortOut" (ByVal Port As Integer, ByVal Data As Byte)
    ''' <summary>
    ''' The word and doubleword variants both pass data as a 32-bit Integer, so keeping values
    ''' within the width the port expects is up to the caller.
    ''' </summary>
    Declare Sub PortWordOut Lib "IO.DLL" Alias "PortWordOut" (ByVal Port As Integer, ByVal Data As Integer)
    Declare Sub PortDWordOut Lib "IO.DLL" Alias "PortDWordOut" (ByVal Port As Integer, ByVal Data As Integer)
    Declare Function PortIn Lib "IO.DLL" Alias "PortIn" (ByVal Port As Integer) As Byte
    Declare Function PortWordIn Lib "IO.DLL" Alias "PortWordIn" (ByVal Port As Integer) As Integer
    Declare Function PortDWordIn Lib "IO.DLL" Alias "PortDWordIn" (ByVal Port As Integer) As Integer
    Declare Sub SetPortBit Lib "IO.DLL" Alias "SetPortBit" (ByVal Port As Integer, ByVal Bit As Byte)
    Declare Sub ClrPortBit Lib "IO.DLL" Alias "ClrPortBit" (ByVal Port As Integer, ByVal Bit As Byte)
    Declare Sub NotPortBit Lib "IO.DLL" Alias "NotPortBit" (ByVal Port As Integer, ByVal Bit As Byte)
    Declare Function GetPortBit Lib "IO.DLL" Alias "GetPortBit" (ByVal Port As Integer, ByVal Bit As Byte) As Boolean
    Declare Function RightPortShift Lib "IO.DLL" Alias "RightPortShift" (ByVal Port As Integer, ByVal Val As Boolean) As Boolean
    Declare Function LeftPortShift Lib "IO.DLL" Alias "LeftPortShift" (ByVal Port As Integer, ByVal Val As Boolean) As Boolean
    Declare Function IsDriverInstalled Lib "IO.DLL" Alias "IsDriverInstalled" () As Boolean
End Class
