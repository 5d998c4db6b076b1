Module SistRif_forze_cond
    Dim SRF32_rifAst As New SR20_struttura
    Dim SRF32_rifRis As New SR20_struttura
    Dim SRF31_sollecitazioni_da_aste_3d As Int32 'se =1 : salvato il flag sulle sollecitazioni calcolate in aste convergenti in un 
    'nodo senza tener conto della loro orientazione (= come venivano trattate le sollecitazioni in aste 3D nelle versioni < Dalritec_3D26)
    Dim SFR31_secondo_nodo_aste_3d As Int32 'è = 1 se sta leggendo il secondo nodo di un'asta
    Dim SFR31_reazioni_vincolari As Int32 'se = 1: tutti i risultati sono delle reazioni vincolari => viene cambiato il segno

    ''' <summary>
    ''' Sets module-level state shared by every later SRF42_forze_risultanti call, so it must run
    ''' before that call. Omitted optional flags reset to 0.
    ''' </summary>
    Sub SRF41_imposta_riferimenti(ByVal Parrivo() As Double, ByVal up() As Double, ByVal vp() As Double, ByVal wp() As Double,
                            ByVal ua() As Double, ByVal va() As Double, ByVal wa() As Double,
                            Optional ByVal soll_da_aste_3d As Int32 = 0, Optional ByVal secon_nodo_aste_3d As Int32 = 0,
                            Optional ByVal reaz_vincolari As Int32 = 0)
        '(punto: SRF80)
        '  - i versori riferiti a R0 della struttura arrivo (up, vp, wp) sono ordinati in senso contrario alle colonne della matrice A0
        '  - i versori riferiti a R0 dell'asta (ua, va, wa) sono ordinati in senso diretto nelle colonne della matrice A0
        SRF32_rifAst.SR33_imposta_A0(up, vp, wp)
        ' cambiasegno = 1 stores the origin as -Parrivo.
        SRF32_rifAst.SR33_imposta_Xo1_diretto(Parrivo, 1)
        SRF32_rifRis.SR33_imposta_A0(ua, va, wa)
        ' This system's origin is left at zero, so it only rotates the results.
        SRF32_rifRis.SR33_imposta_Xo1_diretto(0, 0, 0)
        SRF31_sollecitazioni_da_aste_3d = soll_da_aste_3d
        SFR31_secondo_nodo_aste_3d = secon_nodo_aste_3d
        SFR31_reazioni_vincolari = reaz_vincolari
    End Sub

    Sub SRF42_forze_risultanti(ByVal for_par() As Double, ByVal mom_par() As Double, ByVal for_arr() As Double, ByVal mom_arr() As Double)
        '(punto genPAR: SRF30)
        '------- acquisizione dei risultati riferiti al sistema R0 della struttura di arrivo -------
        Dim i As Int32
        Dim for_R0(2) As Double
        Dim mom_R0(2) As Double
        Dim for_R1(2) As Double
        Dim mom_R1(2) As Double
        ' For a 3D member the signs depend on which end is read. On the first node (segno = -1),
        ' for_par = (1,2,3) gives for_R0 = (1,-2,-3), and mom_par = (1,2,3) gives mom_R0 =
        ' (-1,2,3). The second node gives the opposite signs.
        If SRF31_sollecitazioni_da_aste_3d = 1 Then
            'è una sollecitazione in un'asta 3D
            Dim segno As Int32
            If SFR31_secondo_nodo_aste_3d = 1 Then
                segno = 1
            Else 'è il primo nodo dell'asta
                segno = -1
            End If
            for_R0(0) = -for_par(0) * segno
            for_R0(1) = for_par(1) * segno
            for_R0(2) = for_par(2) * segno
            mom_R0(0) = mom_par(0) * segno
            mom_R0(1) = -mom_par(1) * segno
            mom_R0(2) = -mom_par(2) * segno
        Else
            'è una forza nodale
            For i = 0 To 2
                for_R0(i) = for_par(i)
                mom_R0(i) = mom_par(i)
            Next
        End If
        If SFR31_reazioni_vincolari = 1 Then
            For i = 0 To 2
                for_R0(i) = -for_R0(i)
                mom_R0(i) = -mom_R0(i)
            Next i
        End If
        '------- trasformazione dei risultati nel sistema R1 dell'oggetto in esame -------
        SRF32_rifAst.SR32_forzeR0(for_R0, mom_R0, for_R1, mom_R1)
        SRF32_rifRis.SR32_forzeR1(for_R1, mom_R1, for_arr, mom_arr)
    End Sub


End Module
