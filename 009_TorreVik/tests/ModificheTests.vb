Imports System.IO
Imports System.Windows.Forms
Imports MideVan
Imports TorreVik
Imports Xunit

''' <summary>
''' Le modifiche dei dati nella finestra principale di un lavoro nuovo (terreno, carichi, tiranti)
''' e il salvataggio e la riapertura del lavoro.
''' </summary>
Public Class ModificheTests

    ''' <summary>La finestra principale aperta (senza il benvenuto) sul lavoro nuovo; fatto, la chiude.</summary>
    Private Shared Sub Finestra(ByVal fatto As Action(Of Principale))
        Using p As Principale = FinestraPrincipale()
            fatto(p)
            p.Timer1.Stop()
            p.Timer2.Stop()
        End Using
    End Sub

    ''' <summary>Clicca il bottone come l'utente, sulla scheda che lo mostra.</summary>
    Private Shared Sub Clic(ByVal b As Button)
        Dim c As Control = b
        While c IsNot Nothing
            If TypeOf c Is TabPage Then CType(c.Parent, TabControl).SelectedTab = CType(c, TabPage)
            c = c.Parent
        End While
        b.PerformClick()
    End Sub

    ''' <summary>
    ''' Strati A/B/C sui terreni 1/2/3: eliminato il 2, il nuovo strato 2 e' il C col terreno 3.
    ''' Carichi puntuali e nastriformi di tre tipi: eliminato il 2, il nuovo 2 ha tipo (e modo) del 3.
    ''' </summary>
    <Fact>
    Public Sub EliminaStratoECarico_ISuccessiviTengonoTerrenoETipo()
        Finestra(Sub(p)
                     p.AggiungiTerreno() : p.AggiungiTerreno()
                     p.AggiungiStrato() : p.AggiungiStrato()
                     TRF1_str_punter(0) = 0 : TRF1_str_punter(1) = 1 : TRF1_str_punter(2) = 2
                     p.EliminaStrato(1)
                     p.AggiungiCarico_T_P() : p.AggiungiCarico_T_P()
                     p.AggiungiCarico_T_N() : p.AggiungiCarico_T_N()
                     For i As Integer = 0 To 2
                         CAR1_Tpun_tipo(i) = Tipo_CarT.permanente_strutturale + i
                         CAR1_Tnas_tipo(i) = Tipo_CarT.permanente_strutturale + i
                         CAR1_Tnas_modo(i) = i
                     Next
                     p.EliminaCarico_T_P(1)
                     p.EliminaCarico_T_N(1)
                 End Sub)
        Assert.Equal(2, TRF1_str_num)
        Assert.Equal("strato 3", TRF1_str_des(1))
        Assert.Equal(2, TRF1_str_punter(1))
        Assert.Equal(2, CAR1_Tpun_num)
        Assert.Equal(Tipo_CarT.variabile, CAR1_Tpun_tipo(1))
        Assert.Equal(2, CAR1_Tnas_num)
        Assert.Equal(Tipo_CarT.variabile, CAR1_Tnas_tipo(1))
        Assert.Equal(2, CAR1_Tnas_modo(1))
    End Sub

    ''' <summary>
    ''' Con 20 carichi puntuali il bottone aggiunge ancora un carico nastriforme; con 20 nastriformi
    ''' non ne aggiunge altri.
    ''' </summary>
    <Fact>
    Public Sub AggiungiNastriforme_ContaINastriformi()
        Dim aggiunti As Integer
        Finestra(Sub(p)
                     While CAR1_Tpun_num < 20 : p.AggiungiCarico_T_P() : End While
                     Clic(p.bt_TcarN_agg)
                     aggiunti = CAR1_Tnas_num
                     While CAR1_Tnas_num < 20 : p.AggiungiCarico_T_N() : End While
                     Clic(p.bt_TcarN_agg)
                 End Sub)
        Assert.Equal(2, aggiunti)
        Assert.Equal(20, CAR1_Tnas_num)
    End Sub

    ''' <summary>
    ''' Bulbi 0-3, tiranti sui bulbi 1, 3, 2; eliminato il bulbo 1 (scelto), il primo torna al bulbo 0
    ''' e gli altri scendono di uno: 0, 2, 1.
    ''' </summary>
    <Fact>
    Public Sub EliminaBulbo_RipuntaOgniTirante()
        Finestra(Sub(p)
                     p.AggiungiBulbo() : p.AggiungiBulbo() : p.AggiungiBulbo()
                     p.AggiungiTirante() : p.AggiungiTirante()
                     ESG1_tirt_indB(0) = 1 : ESG1_tirt_indB(1) = 3 : ESG1_tirt_indB(2) = 2
                     p.AggiornaTiranti(0)
                     p.AggiornaBulbo(1)
                     p.cb_tir_att.Checked = True
                     Clic(p.bt_bulb_elim)
                 End Sub)
        Dim indB As Integer() = ESG1_tirt_indB.Take(3).ToArray()
        ' il lavoro nuovo (ResetDatabase) non riporta i tiranti al bulbo 0: le prove seguenti, col solo
        ' bulbo 0, li troverebbero fuori elenco
        Array.Clear(ESG1_tirt_indB, 0, 3)
        Assert.Equal(3, ESG1_bulb_nrosva)
        Assert.Equal({0, 2, 1}, indB)
    End Sub

    ''' <summary>
    ''' Salvato e riaperto, il lavoro ha i suoi coefficienti EC R4 dei pali (trivellati, base 1.6) e
    ''' la mensola di monte della fondazione (lg 80, g 50, h 40).
    ''' </summary>
    <Fact>
    Public Sub SalvaApri_CoefficientiR4EMensolaDiMonte()
        Avvio()
        NOR_EC_R3_patr_b = 1.0 : NOR_EC_R3_patr_sc = 1.0 : NOR_EC_R3_patr_st = 1.0
        NOR_EC_R3_paec_b = 1.0 : NOR_EC_R3_paec_sc = 1.0 : NOR_EC_R3_paec_st = 1.0 : NOR_EC_R3_pa_tr = 1.0
        NOR_EC_R4_patr_b = 1.6 : NOR_EC_R4_patr_sc = 1.3 : NOR_EC_R4_patr_st = 1.5
        NOR_EC_R4_paec_b = 1.45 : NOR_EC_R4_paec_sc = 1.35 : NOR_EC_R4_paec_st = 1.4 : NOR_EC_R4_pa_tr = 1.2
        ESG1_mensF_0_ls = 170 : ESG1_mensF_0_g = 50 : ESG1_mensF_0_h = 40
        Dim f As String = Path.Combine(m_dir, "modifiche.mur")
        SalvaApri.FileSalva(f)
        ESG1_mensF_0_h = 0
        SalvaApri.FileApri(f)
        Assert.Equal({1.6, 1.3, 1.5, 1.45, 1.35, 1.4, 1.2},
                     {NOR_EC_R4_patr_b, NOR_EC_R4_patr_sc, NOR_EC_R4_patr_st, NOR_EC_R4_paec_b, NOR_EC_R4_paec_sc, NOR_EC_R4_paec_st, NOR_EC_R4_pa_tr})
        Assert.Equal(40.0, ESG1_mensF_0_h)
        Assert.Equal(50.0, ESG1_mensF_0_g)
    End Sub

    ''' <summary>
    ''' Annullata una modifica, il lavoro ripreso dalla copia ha l'opzione sismica che aveva
    ''' (muri liberi: no), e la casella la mostra.
    ''' </summary>
    <Fact>
    Public Sub Annulla_RipristinaLOpzioneSismica()
        Dim prima As Boolean = FEM_temp_sism_sml
        Dim sml, casella As Boolean
        Finestra(Sub(p)
                     p.cb_opzCal_sism_sml.Checked = False
                     p.BackUpCrea()
                     p.cb_opzCal_sism_sml.Checked = True
                     p.ToolStrip_annulla.PerformClick()
                     sml = FEM_temp_sism_sml
                     casella = p.cb_opzCal_sism_sml.Checked
                 End Sub)
        FEM_temp_sism_sml = prima
        Assert.False(sml)
        Assert.False(casella)
    End Sub

    ''' <summary>
    ''' Senza risultati del calcolo, una casella dei risultati non lascia sospeso il disegno.
    ''' </summary>
    <Fact>
    Public Sub CasellaRisultatiSenzaCalcolo_IlDisegnoNonRestaSospeso()
        Dim nelv As Integer = RIS_num_elv
        Dim sospeso As Boolean
        RIS_num_elv = 0
        Finestra(Sub(p)
                     p.cb_ris_elv_N.Checked = Not p.cb_ris_elv_N.Checked
                     sospeso = p.cad_principale.CadSospendiDisegno
                 End Sub)
        RIS_num_elv = nelv
        Assert.False(sospeso)
    End Sub

    ''' <summary>
    ''' Un tratto dei profili a 90 gradi (verticale) non si puo' fare: i profili di monte e di valle
    ''' restano quelli che erano.
    ''' </summary>
    <Fact>
    Public Sub InclinazioneTratto90_LasciaIProfili()
        Avvio()
        Dim prima As Double() = {TRF1_prf_M_x(1), TRF1_prf_M_z(1), TRF1_prf_V_x(1), TRF1_prf_V_z(1)}
        Using m As New Menu_terreno
            m.ImpostaInclinazioneTrattoM(0, 90)
            m.ImpostaInclinazioneTrattoV(0, 90)
        End Using
        Assert.Equal(prima, {TRF1_prf_M_x(1), TRF1_prf_M_z(1), TRF1_prf_V_x(1), TRF1_prf_V_z(1)})
    End Sub

    ''' <summary>
    ''' Un numero di ferri del dente sotto 0.5 (che darebbe 0 ferri) e' rifiutato: il numero e il
    ''' passo restano quelli che erano.
    ''' </summary>
    <Fact>
    Public Sub FerriDente_SottoMezzo_Rifiutato()
        Dim passo, passoPrima As Double
        Finestra(Sub(p)
                     p.c_dent_arm_num.NumValore = 4
                     passoPrima = p.c_dent_arm_passo.NumValore
                     p.c_dent_arm_num.NumValore = 0.3
                     passo = p.c_dent_arm_passo.NumValore
                 End Sub)
        Assert.Equal(4, feD_num)
        Assert.Equal(passoPrima, passo)
    End Sub

End Class
