''' <summary>
''' Exposes native k8055d.dll calls to open and close a board by card address and to set or clear
''' its digital output channels.
''' </summary>
Public Class K8055

    'types
    'long 8020E
    'byte 8020B
    'int 8020A
    Public Declare Function OpenDevice Lib "k8055d.dll" (ByVal CardAddress As Long) As Long
    Public Declare Sub CloseDevice Lib "k8055d.dll" ()
    Public Declare Sub SetDigitalChannel Lib "k8055d.dll" (ByVal Channel As Long)
    Public Declare Sub ClearDigitalChannel Lib "k8055d.dll" (ByVal Channel As Long)
    Public Declare Sub ClearAllDigital Lib "k8055d.dll" ()

End Class
