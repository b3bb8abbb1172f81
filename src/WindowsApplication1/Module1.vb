' Holds the mode number and folder path that both forms share.
Namespace WindowsApplication1
Module Module1
    Public wahl As Byte
    Public wahl1 As Byte
    Public wahl2 As Byte
    Public wahl3 As Byte
    Public curdir As String

End Module
End Namespace
