' Stand-in for the database of the prestressed and RC beam program that DlgNormaN08 belongs to
' (its global g_db). That program is not in this repository: here g_db is plain storage for the
' members the dialog reads and writes, with the values of a new job.
' Every setting is kept twice: index 0 = the job's stored values, index 1 = the working copy that
' the dialog edits (copiaDatabaseMateriali copies one into the other).

Public Module DatiTrave
    Public g_db As New DbTrave
End Module

Public Class DbTrave
    Public Const NCAVIMAX As Integer = 20

    'Condizioni ambientali, fasi, perdite di precompressione
    Public nr2_N08_ambiente(1) As Integer
    Public nr2_N08_parzializzazione(1) As Integer
    Public sp2_perdite(1) As Integer
    Public pe2_epsCS(1) As Double
    Public pe2_fiFluage(1) As Double
    Public pe2_classecavi(1) As Integer
    Public pe2_ro1000(1, 1) As Double
    Public pe2_ril_coefRid(1) As Double
    Public pe2_attivaRiduzEC2(1) As Integer
    'Cavi: numero, tipo di ciascuno, perdite per cavo (frazioni)
    Public sp2_numero As Integer
    Public sp2_tipo(NCAVIMAX - 1) As Integer
    Public sp2_ritiro(1, NCAVIMAX - 1) As Double
    Public sp2_fluage(1, NCAVIMAX - 1) As Double
    Public sp2_rilass(1, NCAVIMAX - 1) As Double
    Public sp2_pertot(1, NCAVIMAX - 1) As Double
    ''' <summary>Total losses of each tendon as found by the program's own loss calculation.</summary>
    Public sp2_perauto(NCAVIMAX - 1) As Double
    'Taglio
    Public tg2_tetavariabile(1) As Integer
    Public tg2_Mz_trasl_tetafis(1) As Double
    Public tg2_Mz_trasl_tetavar(1) As Double
    Public tg2_tetamax(1) As Double
    Public tg2_scabrezza_c(1) As Double
    Public tg2_scabrezza_mu(1) As Double
    'Calcestruzzo della trave
    Public nr2_N08_ClT_Classe(1) As Integer
    Public nr2_N08_ClT_Gammac(1) As Double
    Public nr2_N08_SpeMin5cm(1) As Integer
    Public nr2_N08_clT_Ecome(1) As Integer
    Public nr2_N08_clT_Eute(1) As Double
    Public nr2_RckRid(1) As Integer
    Public nr2_RckMol(1) As Double
    Public nr2_N08_clT_EtaglioCome(1) As Integer
    Public nr2_N08_clT_EtaglioUte(1) As Double
    'Acciaio lento
    Public nr2_N08_Fer_Tipo(1) As Integer
    Public nr2_N08_Fer_Gammas(1) As Double
    Public nr2_N08_Fer_Kappa(1) As Double
    Public nr2_N08_Fer_UsaN(1) As Integer
    Public nr2_N08_Fer_Omogen(1) As Double
    'Cavi da precompressione
    Public nr2_N08_Cav_Tipo(1) As Integer
    Public nr2_N08_Cav_Gammas(1) As Double
    Public nr2_N08_Cav_moltDc(1) As Double
    Public nr2_N08_Cav_fptk(1) As Double
    Public nr2_N08_Cav_fyk(1) As Double
    Public nr2_N08_Cav_DiaIncl(1) As Integer
    Public nr2_N08_Cav_usaSvr(1) As Integer
    Public nr2_N08_Anc_automatico(1) As Integer
    'Copriferri, getto integrativo
    Public nr2_N08_coprsup(1) As Double
    Public nr2_N08_coprinf(1) As Double
    Public nr2_N08_ClG_Classe(1) As Integer

    Private Shared ReadOnly m_tipiRistretto() As String = {"Tr 0.5""", "Tr 0.6""", "Tc 3f", "F 7mm"}
    Private Shared ReadOnly m_tipiEsteso() As String = {"Trefolo 7 fili 0.5""", "Trefolo 7 fili 0.6""", "Treccia 3 fili", "Filo 7 mm"}

    Public Sub New()
        'Valori di un lavoro nuovo (unita': cm, daN, daN/cm2).
        For db As Integer = 0 To 1
            nr2_N08_ambiente(db) = 0
            sp2_perdite(db) = 1
            pe2_epsCS(db) = 0.0003
            pe2_fiFluage(db) = 2.0
            pe2_classecavi(db) = 1
            pe2_ro1000(db, 0) = 8.0
            pe2_ro1000(db, 1) = 2.5
            pe2_ril_coefRid(db) = 1.0
            tg2_Mz_trasl_tetafis(db) = 1.6
            tg2_Mz_trasl_tetavar(db) = 1.6
            tg2_tetamax(db) = 2.5
            tg2_scabrezza_c(db) = 0.5
            tg2_scabrezza_mu(db) = 0.425
            nr2_N08_ClT_Classe(db) = 7
            nr2_N08_ClT_Gammac(db) = 1.5
            nr2_N08_clT_Eute(db) = 350000.0
            nr2_RckRid(db) = 1
            nr2_RckMol(db) = 0.7
            nr2_N08_clT_EtaglioUte(db) = 300000.0
            nr2_N08_Fer_Tipo(db) = 1
            nr2_N08_Fer_Gammas(db) = 1.15
            nr2_N08_Fer_Kappa(db) = 1.15
            nr2_N08_Fer_Omogen(db) = 15.0
            nr2_N08_Cav_Tipo(db) = TipoCavi_N08.Trefolo
            nr2_N08_Cav_Gammas(db) = 1.15
            nr2_N08_Cav_moltDc(db) = 1.0
            nr2_N08_Cav_fptk(db) = 18600.0
            nr2_N08_Cav_fyk(db) = 16700.0
            nr2_N08_Anc_automatico(db) = 1
            nr2_N08_coprsup(db) = 4.0
            nr2_N08_coprinf(db) = 4.0
            nr2_N08_ClG_Classe(db) = 4
        Next
        sp2_numero = 2
        sp2_tipo(0) = 1
        sp2_tipo(1) = 0
    End Sub

    Public Function sp3_testo_ristretto_tipo_(tipo As Integer) As String
        Return m_tipiRistretto(tipo)
    End Function

    Public Function sp3_testo_esteso_tipo_(tipo As Integer) As String
        Return m_tipiEsteso(tipo)
    End Function
End Class
