' Stand-in for the module Dalritec of the beam program that DlgNormaN08 belongs to (that program
' is not in this repository): the members the dialog calls, over the stand-in g_db.

Public Module Dalritec

    Public Function vb1_booleanoDaIntero_(valore As Integer) As Boolean
        Return valore <> 0
    End Function

    Public Function vb1_interoDaBooleano_(valore As Boolean) As Integer
        If valore Then Return 1
        Return 0
    End Function

    ''' <summary>Total losses of tendon ip (fraction) found by the program's automatic loss calculation.</summary>
    Public Function pe3_MoltiplPerditeAutomatico_(ip As Integer) As Double
        Return g_db.sp2_perauto(ip)
    End Function

    ''' <summary>Step of the tendon cutting (transfer of the prestress); -1 stands for the final state.</summary>
    Public Function sp3_stepDiTaglio_() As Integer
        Return 0
    End Function

    ''' <summary>Copies every setting of the code dialog from table da into table a (0 = stored, 1 = working copy).</summary>
    Public Sub copiaDatabaseMateriali(da As Integer, a As Integer)
        With g_db
            .nr2_N08_ambiente(a) = .nr2_N08_ambiente(da)
            .nr2_N08_parzializzazione(a) = .nr2_N08_parzializzazione(da)
            .sp2_perdite(a) = .sp2_perdite(da)
            .pe2_epsCS(a) = .pe2_epsCS(da)
            .pe2_fiFluage(a) = .pe2_fiFluage(da)
            .pe2_classecavi(a) = .pe2_classecavi(da)
            .pe2_ro1000(a, 0) = .pe2_ro1000(da, 0)
            .pe2_ro1000(a, 1) = .pe2_ro1000(da, 1)
            .pe2_ril_coefRid(a) = .pe2_ril_coefRid(da)
            .pe2_attivaRiduzEC2(a) = .pe2_attivaRiduzEC2(da)
            For ip As Integer = 0 To .sp2_numero - 1
                .sp2_ritiro(a, ip) = .sp2_ritiro(da, ip)
                .sp2_fluage(a, ip) = .sp2_fluage(da, ip)
                .sp2_rilass(a, ip) = .sp2_rilass(da, ip)
                .sp2_pertot(a, ip) = .sp2_pertot(da, ip)
            Next
            .tg2_tetavariabile(a) = .tg2_tetavariabile(da)
            .tg2_Mz_trasl_tetafis(a) = .tg2_Mz_trasl_tetafis(da)
            .tg2_Mz_trasl_tetavar(a) = .tg2_Mz_trasl_tetavar(da)
            .tg2_tetamax(a) = .tg2_tetamax(da)
            .tg2_scabrezza_c(a) = .tg2_scabrezza_c(da)
            .tg2_scabrezza_mu(a) = .tg2_scabrezza_mu(da)
            .nr2_N08_ClT_Classe(a) = .nr2_N08_ClT_Classe(da)
            .nr2_N08_ClT_Gammac(a) = .nr2_N08_ClT_Gammac(da)
            .nr2_N08_SpeMin5cm(a) = .nr2_N08_SpeMin5cm(da)
            .nr2_N08_clT_Ecome(a) = .nr2_N08_clT_Ecome(da)
            .nr2_N08_clT_Eute(a) = .nr2_N08_clT_Eute(da)
            .nr2_RckRid(a) = .nr2_RckRid(da)
            .nr2_RckMol(a) = .nr2_RckMol(da)
            .nr2_N08_clT_EtaglioCome(a) = .nr2_N08_clT_EtaglioCome(da)
            .nr2_N08_clT_EtaglioUte(a) = .nr2_N08_clT_EtaglioUte(da)
            .nr2_N08_Fer_Tipo(a) = .nr2_N08_Fer_Tipo(da)
            .nr2_N08_Fer_Gammas(a) = .nr2_N08_Fer_Gammas(da)
            .nr2_N08_Fer_Kappa(a) = .nr2_N08_Fer_Kappa(da)
            .nr2_N08_Fer_UsaN(a) = .nr2_N08_Fer_UsaN(da)
            .nr2_N08_Fer_Omogen(a) = .nr2_N08_Fer_Omogen(da)
            .nr2_N08_Cav_Tipo(a) = .nr2_N08_Cav_Tipo(da)
            .nr2_N08_Cav_Gammas(a) = .nr2_N08_Cav_Gammas(da)
            .nr2_N08_Cav_moltDc(a) = .nr2_N08_Cav_moltDc(da)
            .nr2_N08_Cav_fptk(a) = .nr2_N08_Cav_fptk(da)
            .nr2_N08_Cav_fyk(a) = .nr2_N08_Cav_fyk(da)
            .nr2_N08_Cav_DiaIncl(a) = .nr2_N08_Cav_DiaIncl(da)
            .nr2_N08_Cav_usaSvr(a) = .nr2_N08_Cav_usaSvr(da)
            .nr2_N08_Anc_automatico(a) = .nr2_N08_Anc_automatico(da)
            .nr2_N08_coprsup(a) = .nr2_N08_coprsup(da)
            .nr2_N08_coprinf(a) = .nr2_N08_coprinf(da)
            .nr2_N08_ClG_Classe(a) = .nr2_N08_ClG_Classe(da)
        End With
    End Sub

End Module
