''' <summary>
''' Holds one section's bars as parallel arrays of Z, Y, diameter and id; only indices below nroFer
''' are meaningful.
''' </summary>
Public Class ferriInSezione
    Public nroFer As Integer
    Public Zfer(500) As Double
    Public Yfer(500) As Double
    Public Dfer(500) As Double
    Public idfe(500) As Integer

    Public Function diametroMassimo_() As Double
        Dim i As Integer
        ' Seeded from Dfer(0), so with nroFer zero it returns whatever that slot holds.
        Dim d As Double = Dfer(0)
        For i = 1 To nroFer - 1
            d = Math.Max(d, Dfer(i))
        Next
        Return d
    End Function
End Class
