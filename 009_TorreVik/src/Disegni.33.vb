Option Explicit On
Imports IS_ProGeo
Imports MideVan
Imports IS_Esterni

Partial Module Disegni

    Public Enum Tipo_Disegno

        Standard
        TecnicoQuotato
        TecnicoSenzaQuote
        TecnicoPerArmature
        Bianco 'Se voglio utente e documento decide lo sfondo

    End Enum


    ''' <summary>
    ''' Crea Array con gli indici dei ferri ordinati per gruppo
    '''</summary>
    Public Function OrdineFormeFerro() As Integer()

        ' With zero bars this is empty and the result is empty too.
        Dim IndiciGruppi As Integer() = IndiciGruppiFerri()

        'ORDINA FERRI DRITTI USCENTI PER SCEGLIERE AH E CREARE QUOTE. ORDINARE FERRI PER SCEGLIERE A DESTRA E SINISTRA DA MOSTRARE NEL DISEGNO
        'ORDINARLI PER GRUPPO E RIARRANGIARE GLI INDICI DEI FERRI E GRUPPI
        Dim NuovoOrdine As New SdaVetInteri
        ' Each bar index lands under its own group only, so every index appears exactly once, in
        ' ascending group order, keeping the original bar order within a group.
        For rr = 0 To IndiciGruppi.Length - 1
            For i = 0 To Module1_mur.fe1_nrofor - 1
                If Module1_mur.fe1_gruppo(i) = IndiciGruppi(rr) Then NuovoOrdine.Aggiungi(i)
            Next
        Next

        Return NuovoOrdine.ToArray

    End Function

    ''' <summary>
    ''' Crea Array con i numeri dei gruppi ordinati senza ripetizioni che si trovano nel FE1
    ''' </summary>
    Public Function IndiciGruppiFerri() As Integer()

        Dim NuovoOrdineGruppi As New SdaVetInteri
        For i = 0 To Module1_mur.fe1_nrofor - 1
            ' Duplicates are skipped so each group number appears once before sorting.
            If NuovoOrdineGruppi.Contiene(Module1_mur.fe1_gruppo(i)) = False Then
                NuovoOrdineGruppi.Aggiungi(Module1_mur.fe1_gruppo(i))
            End If
        Next
        NuovoOrdineGruppi.OrdCrescente()
        Return NuovoOrdineGruppi.ToArray

    End Function

End Module
