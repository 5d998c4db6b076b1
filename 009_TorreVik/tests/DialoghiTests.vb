Imports System.IO
Imports MideVan
Imports MideVan.Geo
Imports TorreVik
Imports Xunit

''' <summary>
''' I dialoghi di dati del programma (stabilita' globale, staffe, armatura di fissaggio, info muro) usati col loro codice,
''' sul muro di un lavoro nuovo, e il calcolo che ne usa i valori.
''' </summary>
Public Class DialoghiTests

    ''' <summary>
    ''' Il metodo scelto (0 entrambi, 1 Fellenius, 2 Bishop) nel dialogo della stabilita' globale; con
    ''' maglia, prima crea una maglia di n x n centri con i raggi proposti.
    ''' </summary>
    Private Shared Sub ImpostaStabilita(ByVal metodo As Integer, ByVal maglia As Boolean, Optional ByVal n As String = "3")
        Using p As New Principale, f As New StabPendio
            f.FormPrincipale = p
            f.Show()
            If maglia Then
                f.rb_num.Checked = True
                f.c_gen_numX.Text = n
                f.c_gen_numZ.Text = n
                f.bt_crea.PerformClick()
                f.bt_proponi.PerformClick()
            End If
            f.c_mcalc.SelectedIndex = metodo
            f.bt_cnf.PerformClick()
            p.Timer1.Stop()
        End Using
    End Sub

    ''' <summary>Il piu' piccolo fattore delle superfici applicabili del pendio del caso con il metodo m.</summary>
    Private Shared Function FsMinimo(ByVal ic As Integer, ByVal m As MCalPendioEquLimite) As Double
        Dim an As GeoStabilitaPendioStrisce.DatiAnalisi = StabPen.ImpostaDatiPendio(ic, False).CalcolaFattoriSicurezza(New MCalPendioEquLimite() {m})
        Dim fs As Double = Double.MaxValue
        For i As Integer = 0 To an.NumeroSuperfici - 1
            Dim f As GeoStabilitaPendioStrisce.ForzeIncogniteSuperficie = an.DatiSuperficie(i).ForzeIncognite(m)
            If f IsNot Nothing AndAlso f.EsitoAnalisi = GeoStabilitaPendioStrisce.EsitoAnalisiSuperficie.Applicabile Then fs = Math.Min(fs, f.FattoreDiSicurezza)
        Next
        Return fs
    End Function

    ''' <summary>
    ''' La maglia dei centri e il metodo dati nel dialogo della stabilita' globale vanno nel calcolo:
    ''' il fattore del centro critico e' il minimo del metodo scelto, e cambia col metodo.
    ''' </summary>
    <Fact>
    Public Sub StabilitaGlobale_ImpostataDalDialogo_EntraNelCalcolo()
        Avvio()
        ImpostaStabilita(1, True)
        Assert.Equal(9, STB1_Ctr_num)
        ' il corpo del muro nel pendio: fusto di 30 x 300 e fondazione di 300 x 60
        Assert.Equal(30.0 * 300.0 + 300.0 * 60.0, StabPen.ImpostaDatiPendio(0, False).Strato(0).PoligonoStrato.Area(), 6)
        Calcola()
        ' caso 0: SLU statico, nessun coefficiente sulle resistenze
        Dim fel As Double = RIS_Sp_FsCen(0, RIS_Sp_Ic(0))
        Assert.Equal(MCalPendioEquLimite.Fellenius, RIS_Sp_Mc(0))
        Assert.Equal(FsMinimo(0, MCalPendioEquLimite.Fellenius), fel, 9)
        Assert.True(fel > 0)
        ImpostaStabilita(2, False)
        Calcola()
        Assert.Equal(MCalPendioEquLimite.Bishop, RIS_Sp_Mc(0))
        Assert.Equal(FsMinimo(0, MCalPendioEquLimite.Bishop), RIS_Sp_FsCen(0, RIS_Sp_Ic(0)), 9)
        Assert.NotEqual(fel, RIS_Sp_FsCen(0, RIS_Sp_Ic(0)))
        ' lavoro nuovo con la maglia proposta (5 x 5 centri, 4 raggi da 579.78), i due metodi e i casi
        ' automatici di Avvio analisi: nel riassunto il caso GEO (tan fi / 1.25, fattore / 1.1) vale
        ' 1.20 / 1.1 = 1.09, Fellenius a mano del cerchio di centro (-200; 150) e raggio 579.78 nel
        ' terreno del modello (i cerchi che ne escono sotto non contano); quel cerchio e' il critico
        Avvio()
        ImpostaStabilita(0, True, "5")
        ImpostaCasiDefault()
        Calcola()
        Dim ig As Integer = Array.IndexOf(CAS1_tipo, tipo_cas.SLU_GEO)
        Dim fs As Double
        RisultatiPerCaso(TipoVerificaMuro.GeoStabilitaGlobale, ig, -1, fs)
        Assert.Equal(1.09, fs, 0.02)
        Assert.Equal(-200.0, STB1_Ctr_x(RIS_Sp_Ic(ig)))
        Assert.Equal(150.0, STB1_Ctr_z(RIS_Sp_Ic(ig)))
        Assert.Equal(MCalPendioEquLimite.Fellenius, RIS_Sp_Mc(ig))
        For Each k As Integer In {0, RIS_Sp_spnpt(ig) - 1}
            Assert.Equal(579.78, Math.Sqrt((RIS_Sp_spcx(ig, k) + 200) ^ 2 + (RIS_Sp_spcz(ig, k) - 150) ^ 2), 2)
        Next
    End Sub

    ''' <summary>
    ''' Le staffe date nel dialogo "Arm. Longitudinale e Staffe" entrano nella verifica a taglio del
    ''' fusto: Vrsd = 0.9 d Asw / s fyd con bielle a 45 gradi e staffe verticali (NTC 4.1.2.3.5.2).
    ''' </summary>
    <Fact>
    Public Sub Staffe_DalDialogo_EntranoNellaVerificaATaglio()
        Avvio()
        Using f As New ArmaturaTrasversale
            f.Show()
            f.Cb_staffe_si.Checked = True
            f.c_nbracci.Text = "2"
            f.c_passo.Text = "20"
            f.c_phi.Text = "10"
            f.Button1.PerformClick()
        End Using
        Assert.True(fe_stf_si)
        Assert.Equal(2, fe_stf_numB_T(0))
        Assert.Equal(20, fe_stf_pasS_T(0))
        ' bielle a 45 gradi, non all'inclinazione ottimale
        FEM_temp_vertag_ivfu = False
        Calcola()
        Dim asw As Double = 2 * Math.PI * fe_stf_diam_T(0) ^ 2 / 4
        Dim d As Double = 30 - cp1_Cprf
        Dim atteso As Double = 0.9 * d * asw / 20 * MAT1_NTC_acc_fyk / MAT1_NTC_acc_gammaS
        Assert.Equal(atteso, RIS_sol_elv_STagVrsd(1, 0), atteso * 0.001)
    End Sub

    ''' <summary>
    ''' I coefficienti di scabrezza dell'interfaccia (c e mu, a compressione e a trazione) si mostrano
    ''' coi loro decimali, non arrotondati all'intero.
    ''' </summary>
    <Fact>
    Public Sub CoefficientiInterfaccia_SiMostranoCoiDecimali()
        Avvio()
        fe_stf_intcls_cc = 0.45 : fe_stf_intcls_mc = 0.7 : fe_stf_intcls_ct = 0.025 : fe_stf_intcls_mt = 0.5
        Using f As New ArmaturaTrasversale
            f.Show()
            Assert.Equal({0.45.ToString(), 0.7.ToString(), 0.025.ToString(), 0.5.ToString()},
                         {f.c_intcls_cc.Text, f.c_intcls_mc.Text, f.c_intcls_ct.Text, f.c_intcls_mt.Text})
        End Using
        Assert.Equal(0.45, fe_stf_intcls_cc)
    End Sub

    ''' <summary>
    ''' Il suggerimento d'armatura (Arm_cmq, dal dialogo delle staffe) da' per ogni sezione del fusto
    ''' l'area richiesta dai casi SLU: As = M / (0.9 d fyd), con d = 30 cm del fusto.
    ''' </summary>
    <Fact>
    Public Sub SuggerimentoArmatura_DaLAreaRichiesta()
        Avvio()
        Calcola()
        Using f As New Arm_cmq
            f.Show()
        End Using
        Dim i As Integer = RIS_num_elv \ 2
        Dim atteso As Double = 0
        For ic As Integer = 0 To CAS1_num - 1
            If CAS1_tipo(ic) = tipo_cas.SLU OrElse CAS1_tipo(ic) = tipo_cas.SLU_GEO Then
                atteso = Math.Max(atteso, RIS_sol_elv_Mom(i, ic) / (0.9 * (30 - cp1_Cprf)) / MAT1_NTC_acc_fyd)
            End If
        Next
        Assert.True(atteso > 0)
        Assert.Equal(atteso, RIS_AreaRic(i), atteso * 0.000001)
    End Sub

    ''' <summary>
    ''' Le barre di fissaggio date nel dialogo "Arm. di Fissaggio" entrano nella verifica
    ''' dell'ancoraggio: resistenza a trazione delle barre = n As fyd beta.
    ''' </summary>
    <Fact>
    Public Sub ArmaturaDiFissaggio_DalDialogo_EntraNellaVerifica()
        Avvio()
        Using f As New Armatura_di_Fissaggio
            f.Show()
            f.c_anccos.Checked = True
            f.c_anccos_arm_a.Checked = True
            f.c_anccos_arm_a_beta_ok.Checked = True
            f.c_anccos_arm_a_nb0.Text = "4"
            f.c_anccos_arm_a_nb1.Text = "4"
            f.c_anccos_arm_a_db0.Text = "16"
            f.c_anccos_arm_a_db1.Text = "16"
            f.c_anccos_arm_a_beta.Text = "0.8"
            f.Button1.PerformClick()
        End Using
        Assert.True(fe_armF_anccos_si)
        Assert.Equal(fe_armF_anccos_arm_a_db0, fe_armF_anccos_arm_a_db1)
        Calcola()
        Dim atteso As Double = 4 * Math.PI * fe_armF_anccos_arm_a_db0 ^ 2 / 4 * MAT1_NTC_acc_fyd * 0.8
        Assert.True(atteso > 0)
        Assert.Equal(atteso, RIS_AFis_arm_a_r2(0), atteso * 0.000001)
    End Sub

    ''' <summary>
    ''' La relazione personalizzata (OpzRelazione) contiene i soli capitoli scelti: con il solo
    ''' terreno non ha le verifiche strutturali, che tornano scegliendo tutto.
    ''' </summary>
    <Fact>
    Public Sub RelazionePersonalizzata_HaICapitoliScelti()
        Avvio()
        Calcola()
        Dim f As String = Path.Combine(m_dir, "personalizzata.html")
        Using d As New OpzRelazione
            d.Show()
            d.Button2.PerformClick()
            d.cb_11.Checked = True
            d.bt_crearel.PerformClick()
            Assert.Equal(Windows.Forms.DialogResult.OK, d.DialogResult)
        End Using
        Rel.GeneraHtml(Relazione.CreaRelazione(), f)
        Dim solo As String = File.ReadAllText(f)
        Assert.Contains("- Terreno", solo)
        Assert.DoesNotContain("Risultante delle spinte", solo)
        Using d As New OpzRelazione
            d.Show()
            d.Button1.PerformClick()
            d.bt_crearel.PerformClick()
        End Using
        Rel.GeneraHtml(Relazione.CreaRelazione(), f)
        Assert.Contains("Risultante delle spinte", File.ReadAllText(f))
    End Sub

    ''' <summary>Il prezzo del calcestruzzo dato in Info Muro fa il costo: 2.7 m3 del muro (per modulo di 1 m) per 100.</summary>
    <Fact>
    Public Sub InfoMuro_PrezzoDelCls_DaIlCosto()
        Avvio()
        Calcola()
        Assert.Equal(0.3 * 3.0 + 3.0 * 0.6, RIS_VolTotaleMuro, 6)
        Using f As New InfoMuro
            f.Show()
            f.num_cls_c_u.Value = 100
            f.bt_esci.PerformClick()
        End Using
        Assert.Equal(100.0, RIS_C_u_cls)
        Assert.Equal(100.0 * RIS_VolTotaleMuro, RIS_C_t_cls, 6)
    End Sub

    ''' <summary>
    ''' Il bottone Esci di Info Muro largo (staffe) sta sotto il pannello dell'acciaio trasversale
    ''' (fondo a 233) e dentro la finestra.
    ''' </summary>
    <Fact>
    Public Sub InfoMuro_Largo_EsciSottoIlPannello()
        Avvio()
        fe_stf_si = True
        Using f As New InfoMuro
            f.Show()
            Assert.True(f.bt_esci.Top >= f.Panel11.Bottom)
            Assert.True(f.bt_esci.Bottom <= f.ClientSize.Height)
        End Using
    End Sub

    ''' <summary>
    ''' Le caselle rifiutano i valori che il loro controllo esclude: 0.4 barre di fissaggio (sarebbero
    ''' 0) e csi4 negativo dei pali.
    ''' </summary>
    <Fact>
    Public Sub Caselle_RifiutanoBarreNulleECsi4Negativo()
        Avvio()
        Using f As New Armatura_di_Fissaggio
            f.Show()
            f.c_anccos_arm_a_nb0.Text = "4"
            f.c_anccos_arm_a_nb0.Text = "0.4"
            Assert.Equal(4, fe_armF_anccos_arm_a_nb0)
        End Using
        Dim csi4 As Double = NOR_NTC_csi4_pa
        Using f As New CoefficientiPali
            f.Show()
            f.c_csi4.Text = "-1"
        End Using
        Assert.Equal(csi4, NOR_NTC_csi4_pa)
    End Sub

    ''' <summary>
    ''' Prefabbricato col pannello a 5 gradi: la base inferiore data a mano da' l'inclinazione delle
    ''' costole della formula della base (A3 = A2 + h1 tan(costole) + h1 tan(pannello)), e il dialogo
    ''' confermato e riaperto tiene inclinazione e base.
    ''' </summary>
    <Fact>
    Public Sub MacroMuro_BaseInferioreColPannelloInclinato_DaLeCostole()
        Avvio()
        Dim a3 As Double = Math.Round(27 + 500 * Math.Tan(10 * Math.PI / 180) + 500 * Math.Tan(5 * Math.PI / 180), 1)
        Using f As New MacroStr
            f.Show()
            f.c_icl.NumValore = 5
            f.c_5_A3.NumValore = a3
            Assert.Equal(10.0, f.c_Cicl.NumValore, 1)
            f.Button1.PerformClick()
        End Using
        Using f As New MacroStr
            f.Show()
            Assert.Equal(10.0, f.c_Cicl.NumValore, 1)
            ' la pendenza in percentuale, arrotondata a un decimale, sposta la base di poco
            Assert.Equal(a3, f.c_5_A3.NumValore, 0.5)
        End Using
    End Sub

End Class
