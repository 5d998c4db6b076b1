''' <summary>EN 1998-1 (Eurocodice 8, parte 1): spettri di risposta elastici e tipi di terreno (3.1, 3.2.2.2).</summary>
Public NotInheritable Class NorEC8p1v2009

    ''' <summary>Forma dello spettro: tipo 1 (Ms &gt; 5,5) o tipo 2.</summary>
    Public Enum TipoSpettro
        tipo_1
        tipo_2
    End Enum

    ''' <summary>Tipi di terreno del prospetto 3.1.</summary>
    Public Enum CategoriaSuolo
        cat_A
        cat_B
        cat_C
        cat_D
        cat_E
    End Enum

    Private Sub New()
    End Sub

    ''' <summary>Fattore del terreno S (prospetti 3.2 e 3.3).</summary>
    Public Shared Function CoefficienteTerreno(ByVal st As TipoSpettro, ByVal cs As CategoriaSuolo) As Double
        If st = TipoSpettro.tipo_1 Then
            Select Case cs
                Case CategoriaSuolo.cat_B : Return 1.2
                Case CategoriaSuolo.cat_C : Return 1.15
                Case CategoriaSuolo.cat_D : Return 1.35
                Case CategoriaSuolo.cat_E : Return 1.4
                Case Else : Return 1.0
            End Select
        End If
        Select Case cs
            Case CategoriaSuolo.cat_B : Return 1.35
            Case CategoriaSuolo.cat_C : Return 1.5
            Case CategoriaSuolo.cat_D : Return 1.8
            Case CategoriaSuolo.cat_E : Return 1.6
            Case Else : Return 1.0
        End Select
    End Function

End Class
