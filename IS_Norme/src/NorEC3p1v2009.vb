''' <summary>
''' EN 1993-1-1 (Eurocodice 3, parte 1-1): acciai per carpenteria, valori nominali di fy e fu
''' (prospetto 3.1, EN 10025-2). Tensioni in daN/cm².
''' </summary>
Public NotInheritable Class NorEC3p1v2009

    ''' <summary>Qualita' dell'acciaio; i due nomi di valore 0 sono l'acciaio definito dall'utente e le
    ''' qualita' partono da 2, cosi' il valore e' anche il posto nell'elenco di [Enum].GetValues.</summary>
    Public Enum ClasseAcc
        Personalizzato = 0
        nessuno = 0
        S235 = 2
        S275
        S355
        S450
    End Enum

    ''' <summary>Spessore nominale t &lt;= 40 mm oppure 40 mm &lt; t &lt;= 80 mm.</summary>
    Public Enum SpessoreProfiloAcc
        s40mm
        s80mm
    End Enum

    Private Sub New()
    End Sub

    Public Shared Function AccNome(ByVal ca As ClasseAcc) As String
        If AccFyk(ca, SpessoreProfiloAcc.s40mm) = 0 Then Return ""
        Return ca.ToString
    End Function

    ''' <summary>Tensione di snervamento fy.</summary>
    Public Shared Function AccFyk(ByVal ca As ClasseAcc, ByVal sp As SpessoreProfiloAcc) As Double
        Dim sottile As Boolean = (sp = SpessoreProfiloAcc.s40mm)
        Select Case ca
            Case ClasseAcc.S235 : Return If(sottile, 2350, 2150)
            Case ClasseAcc.S275 : Return If(sottile, 2750, 2550)
            Case ClasseAcc.S355 : Return If(sottile, 3550, 3350)
            Case ClasseAcc.S450 : Return If(sottile, 4400, 4100)
            Case Else : Return 0
        End Select
    End Function

    ''' <summary>Tensione di rottura fu.</summary>
    Public Shared Function AccFtk(ByVal ca As ClasseAcc, ByVal sp As SpessoreProfiloAcc) As Double
        Dim sottile As Boolean = (sp = SpessoreProfiloAcc.s40mm)
        Select Case ca
            Case ClasseAcc.S235 : Return 3600
            Case ClasseAcc.S275 : Return If(sottile, 4300, 4100)
            Case ClasseAcc.S355 : Return If(sottile, 5100, 4700)
            Case ClasseAcc.S450 : Return 5500
            Case Else : Return 0
        End Select
    End Function

End Class
