''' <summary>
''' The register image: one entry per bit of the 16-bit control word, bit 0 the least significant,
''' each 0 or 1.
''' </summary>
Public Class Data
    Public dReg00(15) As Integer
End Class
