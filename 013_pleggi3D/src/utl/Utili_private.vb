Namespace utl
''' <summary>
''' Servizi interni della libreria.
''' </summary>
Friend Class Utili_private

    ''' <summary>
    ''' Nome del file binario dei risultati 3D nella cartella di lavoro: radice ("aste", "reav",
    ''' "defo", ...) seguita dal nome del caso. tipo 1 = combinazione (radice + "c", come "astec12"),
    ''' tipo 0 = caso di carico (radice + "_", come "aste_12"). Una radice che finisce gia' con "c"
    ''' ("astec", "gus4c", "gus3c") resta com'e'.
    ''' </summary>
    Public Shared Sub ComponiNomeFileBin(ByVal dirlav As String, ByVal radice As String, ByVal nome As Integer,
                                         ByRef nombin As String, Optional ByVal tipo As Byte = 1)
        If tipo = 0 Then
            radice = radice & "_"
        ElseIf Not radice.EndsWith("c") Then
            radice = radice & "c"
        End If
        nombin = dirlav & "\" & radice & CStr(nome)
    End Sub

End Class
End Namespace
