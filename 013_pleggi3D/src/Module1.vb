''' <summary>
''' Copies the eight bytes of a Double into dati at punPos; the caller's array changes despite
''' ByVal.
''' </summary>
Module module1
    Public Sub modificaDatiBin(ByVal dati() As Byte, ByVal punPos As Integer, ByVal valore As Double)
        Dim tempArr() As Byte
        Dim indice As Integer
        tempArr = BitConverter.GetBytes(valore)
        For indice = 0 To 7
            dati(punPos + indice) = tempArr(indice)
        Next
    End Sub
End Module
