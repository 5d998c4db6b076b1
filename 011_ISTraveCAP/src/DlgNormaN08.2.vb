' Fills the controls of a settings dialog for concrete, reinforcement, prestressing-steel and
' prestress-loss parameters, using data held in g_db. PannelloImposta builds the fixed choice
' lists and shapes the losses grid, with one row per g_db.sp2_numero entry and five columns.
' PannelloScrivi then copies one slot (db1) of the g_db arrays into those controls.
' PannelloImposta must run first, because PannelloScrivi selects list entries by index and writes
' grid cells by row and column. Both routines set m_DisattivaEvento to True while they change
' controls and back to False when they finish.
Imports MideVan

Partial Public Class DlgNormaN08
    Inherits System.Windows.Forms.Form

#Region "Gestione Pannello"
    Private Sub PannelloImposta()
        ' The flag goes up before any list is cleared, so it covers every item change below.
        m_DisattivaEvento = True
        'Out...
        c_ambiente.Items.Clear()
        ' Order matters: PannelloScrivi sets SelectedIndex straight from nr2_N08_ambiente, so
        ' stored value 0 means "Ordinarie" and 2 means "Molto aggressive".
        c_ambiente.Items.Add("Ordinarie")
        c_ambiente.Items.Add("Aggressive")
        c_ambiente.Items.Add("Molto aggressive")
        'Perdite di precompressione...
        c_perditeCome.Items.Clear()
        ' sp2_perdite is used as a direct index into these three entries, so it must be in the
        ' range 0 to 2.
        c_perditeCome.Items.Add("manuali indistinte")
        c_perditeCome.Items.Add("manuali distinte")
        c_perditeCome.Items.Add("automatiche")

        ' The grid gets g_db.sp2_numero rows and 5 columns. PannelloScrivi later fills columns 0
        ' to 4 in this same order: shrinkage, creep, relaxation, total and automatic.
        c_CtrGriPerdite.GriImposta(g_db.sp2_numero, 5, False)
        With c_CtrGriPerdite
            .GriTitoloColonne(0).Titolo = "Rit."
            .GriTitoloColonne(1).Titolo = "Flu."
            .GriTitoloColonne(2).Titolo = "Ril."
            .GriTitoloColonne(3).Titolo = "Tot."
            .GriTitoloColonne(4).Titolo = "Aut."
            .GriTitoloColonne(0).Descrizione = "Solo ritiro."
            .GriTitoloColonne(1).Descrizione = "Solo fluage."
            .GriTitoloColonne(2).Descrizione = "Solo rilassamento."
            .GriTitoloColonne(3).Descrizione = "Totali indistinte."
            .GriTitoloColonne(4).Descrizione = "Automatiche indistinte."
            .GriTitoloColLar = 63
            For ic = 0 To 4
                .GriTitoloColonne(ic).TipoDatoGrandezza = UMisGrandezza.Nessuna
                ' Every column holds a t_singleE value with no physical quantity attached, so the
                ' grid shows plain numbers.
                .GriTitoloColonne(ic).TipoDato = CtrGriStringhe.TabTipoDato.t_singleE
                .GriTitoloColonne(ic).Larghezza = 30
            Next
            ' / campo...
            For i = 0 To g_db.sp2_numero - 1
                ' Row titles number from 1. For example, i = 0 gives "1) " followed by the short
                ' text for type g_db.sp2_tipo(0).
                .GriTitoloRighe(i).Titolo = String.Format("{0}) " & g_db.sp3_testo_ristretto_tipo_(g_db.sp2_tipo(i)), i + 1)
                .GriTitoloRighe(i).Descrizione = String.Format("{0})" & g_db.sp3_testo_esteso_tipo_(g_db.sp2_tipo(i)), i + 1)
            Next
        End With

        'In...
        'Calcestruzzo...
        c_clstra_classe.Items.Clear()
        For ic = 0 To 16
            ' Seventeen class names, indices 0 to 16. nr2_N08_ClT_Classe must fall in that range
            ' when PannelloScrivi selects it.
            c_clstra_classe.Items.Add(p_calsez.materialiCA08_funzioniedati.module1.m85_NomCla_(ic))
        Next
        'Armatura lenta...
        c_fer_tip.Items.Clear()
        ' Only two steel types are listed, so nr2_N08_Fer_Tipo must be 0 or 1.
        For ic = 0 To 1
            c_fer_tip.Items.Add(p_calsez.materialiCA08_funzioniedati.module1.m85_NomAcc_(ic))
        Next

        'di precompressione...
        c_cav_tip.Items.Clear()
        ' The items are the enum member names in the order Filo_Trafilato, Treccia, Trefolo.
        ' nr2_N08_Cav_Tipo selects among them by position 0 to 2.
        c_cav_tip.Items.Add(TipoCavi_N08.Filo_Trafilato.ToString)
        c_cav_tip.Items.Add(TipoCavi_N08.Treccia.ToString)
        c_cav_tip.Items.Add(TipoCavi_N08.Trefolo.ToString)
        'Riduzione del coeffciente_di_aderenza...
        c_clsget_classe.Items.Clear()
        For ic = 0 To 16
            ' This list is the same 17-class list as the concrete above. nr2_N08_ClG_Classe
            ' indexes into it.
            c_clsget_classe.Items.Add(p_calsez.materialiCA08_funzioniedati.module1.m85_NomCla_(ic))
        Next
        m_DisattivaEvento = False
    End Sub
    ''' <summary>
    ''' db1 picks which slot of every g_db array is shown. It defaults to 1 when the caller passes
    ''' nothing.
    ''' </summary>
    Private Sub PannelloScrivi(Optional db1 As Integer = 1)
        m_DisattivaEvento = True
        With g_db
            ' In (valori di riferimento della classe di sezione):
            c_ambiente.SelectedIndex = .nr2_N08_ambiente(db1)
            ' Fasi di tensionamento:
            c_parzializzazione.Checked = Dalritec.vb1_booleanoDaIntero_(.nr2_N08_parzializzazione(db1))
            ' Perdite di precompressione:
            c_perditeCome.SelectedIndex = .sp2_perdite(db1)
            ' Stored values are multiplied by MOLEPS before display. The numeric result is
            ' assigned to Text through implicit conversion.
            c_epsCS.Text = .pe2_epsCS(db1) * MOLEPS
            c_fiFluage.Text = .pe2_fiFluage(db1)
            ' Only a stored 1 checks the box. Any other value, 0 included, leaves it unchecked.
            ' The same rule applies to pe2_attivaRiduzEC2 and tg2_tetavariabile below.
            If .pe2_classecavi(db1) = 1 Then
                c_classecavi2.Checked = True
            Else
                c_classecavi2.Checked = False
            End If
            ' The second index picks the cable class: 0 feeds the class-1 box and 1 feeds the
            ' class-2 box.
            c_ro1000_cl1.Text = .pe2_ro1000(db1, 0)
            c_ro1000_cl2.Text = .pe2_ro1000(db1, 1)
            c_ril_coefRid.Text = .pe2_ril_coefRid(db1)
            If .pe2_attivaRiduzEC2(db1) = 1 Then
                c_attivaRiduzEC2.Checked = True
            Else
                c_attivaRiduzEC2.Checked = False
            End If
            For ip = 0 To .sp2_numero - 1
                ' % --> n.
                c_CtrGriPerdite.GriValoreNumero(ip, 0) = .sp2_ritiro(db1, ip) * MOLEPS
                c_CtrGriPerdite.GriValoreNumero(ip, 1) = .sp2_fluage(db1, ip) * MOLEPS
                c_CtrGriPerdite.GriValoreNumero(ip, 2) = .sp2_rilass(db1, ip) * MOLEPS
                c_CtrGriPerdite.GriValoreNumero(ip, 3) = .sp2_pertot(db1, ip) * MOLEPS
                ' Column 4 reads pe3_MoltiplPerditeAutomatico_ by row only, with no db1, so it
                ' shows the same values whichever slot is displayed.
                c_CtrGriPerdite.GriValoreNumero(ip, 4) = Dalritec.pe3_MoltiplPerditeAutomatico_(ip) * MOLEPS
            Next
            ' Rigidezza torsionale:
            'MIDEVAN 6.6 ---
            If .tg2_tetavariabile(db1) = 1 Then
                ck_tg2_tetavariabile.Checked = True
            Else
                ck_tg2_tetavariabile.Checked = False
            End If
            tb_tg2_Mz_trasl_tetafis.Text = .tg2_Mz_trasl_tetafis(db1)
            tb_tg2_Mz_trasl_tetavar.Text = .tg2_Mz_trasl_tetavar(db1)
            tb_tg2_tetamax.Text = .tg2_tetamax(db1)
            tb_tg2_scabrezza_c.Text = .tg2_scabrezza_c(db1)
            tb_tg2_scabrezza_mu.Text = .tg2_scabrezza_mu(db1)
            'MIDEVAN 6.6 +++
            c_clstra_classe.SelectedIndex = .nr2_N08_ClT_Classe(db1)
            c_clstra_gc.Text = .nr2_N08_ClT_Gammac(db1)
            c_clstra_SpeMin5cm.Checked = Dalritec.vb1_booleanoDaIntero_(.nr2_N08_SpeMin5cm(db1))
            'Eu...Ecome/Eute...
            c_clstra_Ecome.Checked = Dalritec.vb1_booleanoDaIntero_(.nr2_N08_clT_Ecome(db1))
            c_clstra_Eute.Text = .nr2_N08_clT_Eute(db1)
            'Rck...Rck=1.3cemRck/rckvariabile...
            c_rckvariabile.Checked = Dalritec.vb1_booleanoDaIntero_(.nr2_RckRid(db1))
            c_rckmol.Text = .nr2_RckMol(db1) * MOLEPS
            'Eta...
            c_clstra_EtaglioCome.Checked = Dalritec.vb1_booleanoDaIntero_(.nr2_N08_clT_EtaglioCome(db1))
            c_clstra_EtaglioUte.Text = .nr2_N08_clT_EtaglioUte(db1)
            ' Tipo ed acciao_di_armatura_lenta.
            ' Preparazione armatura lenta:
            c_fer_tip.SelectedIndex = .nr2_N08_Fer_Tipo(db1)
            c_fer_gs.Text = .nr2_N08_Fer_Gammas(db1)
            c_fer_k.Text = .nr2_N08_Fer_Kappa(db1)
            c_fer_nute.Checked = Dalritec.vb1_booleanoDaIntero_(.nr2_N08_Fer_UsaN(db1))
            c_fer_omogen.Text = .nr2_N08_Fer_Omogen(db1)
            ' Caratteristiche delle armature di precompressione:
            ' = trecce/trefoli, filo:
            c_cav_tip.SelectedIndex = .nr2_N08_Cav_Tipo(db1)
            c_cav_gs.Text = .nr2_N08_Cav_Gammas(db1)
            c_cav_moltDc.Text = .nr2_N08_Cav_moltDc(db1)
            c_cav_fptk.Text = .nr2_N08_Cav_fptk(db1)
            c_cav_fyk.Text = .nr2_N08_Cav_fyk(db1)
            c_cav_incl.Checked = Dalritec.vb1_booleanoDaIntero_(.nr2_N08_Cav_DiaIncl(db1))
            c_cav_usaSvr.Checked = Dalritec.vb1_booleanoDaIntero_(.nr2_N08_Cav_usaSvr(db1))
            ' Coefficiente aderenza/lunghezza di trasmissione:
            ' Cls:
            c_anc_automatico.Checked = Dalritec.vb1_booleanoDaIntero_(.nr2_N08_Anc_automatico(db1))
            c_coprsup.Text = .nr2_N08_coprsup(db1)
            c_coprinf.Text = .nr2_N08_coprinf(db1)
            ' This is the last control set from g_db. PannelloDipendenzeFisse runs next, while
            ' m_DisattivaEvento is still True, so it sees the final values of all controls.
            c_clsget_classe.SelectedIndex = .nr2_N08_ClG_Classe(db1)
            'MIDEVAN 6.6 ---
            PannelloDipendenzeFisse()
            'MIDEVAN 6.6 +++
            m_DisattivaEvento = False
        End With
    End Sub
#End Region
End Class
