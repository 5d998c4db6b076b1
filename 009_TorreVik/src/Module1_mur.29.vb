Partial Module Module1_mur
  ''' <summary>Regola dei casi di una sezione di ferro (fe1_regcaI): 0, 1, 2.</summary>
  Public Enum enumSezioneRegCasi
    Regcas0 = 0
    Regcas1 = 1
    Regcas2 = 2
  End Enum
  ''' <summary>Riferimento della quota di un carico puntuale sulla struttura (CAR1_Spun_x_tipo):
  ''' da testa muro, da monte della fondazione, da valle della fondazione.</summary>
  Public Enum enumPosizionePuntualeX
    FiloMuro = 0
    FiloTerreno = 1
    FiloTerreno_R = 2
  End Enum
  ''' <summary>Punto di applicazione di un carico puntuale sulla struttura (CAR1_Spun_pos):
  ''' mezzeria, intradosso, estradosso.</summary>
  Public Enum enumPosizionePuntualeY
    Mezzeria = 0
    RifTerzoInf = 1
    RifTerzoSup = 2
  End Enum
  ''' <summary>Stessi codici di CAR1_Spun_pos, come li assegna un carico nuovo.</summary>
  Public Enum Tipo_posi
    centro = 0
    sinistra = 1
    destra = 2
  End Enum
  ''' <summary>Quota dei carichi sul terreno (CAR1_Tnas_z_tipo, CAR1_Tpun_z_tipo): 0 profondita'
  ''' misurata dal profilo del terreno, 1 quota indicata.</summary>
  Public Enum Tipo_CarN
    vera_profondita = 0
    relativa = 0
    assoluta = 1
  End Enum
  ''' <summary>Vincolo di un grado di liberta' (VINC1_tp_Rotaz, VINC1_tp_Trasl): 0 bloccato,
  ''' 1 libero, 2 elastico.</summary>
  Public Enum Tipo_Vinc
    incastro = 0
    libero = 1
    elastico = 2
  End Enum
  ''' <summary>Viste di Principale.Visuali.</summary>
  Public Enum Modo
    Muro = 0
    Ferro = 1
    Risultati = 2
  End Enum
  ''' <summary>Indici dei parametri generali (g_dp.ParGlo(0)) letti per nome.</summary>
  Public Enum opzioaPali
    palipresolopunta = 0
    resistenzaverticale = 1
  End Enum
  Public Enum SpParIStringa
    Fondazioni = 3
    KaEseguiCalcolo = 5
  End Enum
  Public Enum SpParColore
    ProfiloS = 7
    ProfiloL = 8
  End Enum
  Public Enum ParColGlo
    terreno = 7
    fondalino = 8
  End Enum
  Public Enum ParD
    txt3d_V_Z = 17
    txt3d_V_H = 18
  End Enum
  Public Enum ParCV
    VerS1 = 25
    VerS2 = 26
  End Enum
  Public Enum DPLAgliOpzioniRielaborazione
    ppSezionePercDimensioneTestoQuote = 0
    ppSezionePercDimensioneTestoDati = 1
    ppSezioneQuotatureAutoAdattamentoTestiQuote = 0
    ppSezioneColoreDisegno = 0
    ppSezioneColoreSfondoTestoDati = 2
  End Enum
  ''' <summary>1 se n non supera nmax; altrimenti 0 e, con avvisa = 1, un messaggio con la descrizione.</summary>
  Friend Function controllodimensionamentomassimo_(ByVal n As Integer, ByVal nmax As Integer, ByVal descr As String,
                                                   ByVal avvisa As Integer, ByVal cod As Integer) As Integer
    If n <= nmax Then Return 1
    If avvisa = 1 Then
      MsgBox("Dimensionamento massimo raggiunto: " & descr & " (" & nmax.ToString & ")", vbOKOnly + vbExclamation)
    End If
    Return 0
  End Function

  ''' <summary>Aumenta indice di uno se resta entro nmax; ritorno 1 se aumentato, 0 se no.</summary>
  Friend Sub agg_indice(ByRef indice As Integer, ByVal nmax As Integer, ByVal descr As String,
                        ByRef ritorno As Integer, ByVal avvisa As Integer)
    ritorno = controllodimensionamentomassimo_(indice + 1, nmax, descr, avvisa, 0)
    If ritorno = 1 Then indice += 1
  End Sub

  ''' <summary>Ruota il vettore piano v (v(0), v(1)) di ang gradi in senso antiorario.</summary>
  Friend Sub ruota_vettore_(ByVal v() As Double, ByVal ang As Double)
    Dim a As Double = ang * Math.PI / 180.0
    Dim x As Double = v(0) * Math.Cos(a) - v(1) * Math.Sin(a)
    Dim y As Double = v(0) * Math.Sin(a) + v(1) * Math.Cos(a)
    v(0) = x
    v(1) = y
  End Sub

  ''' <summary>Toglie da un vettore ordinato gli elementi uguali al precedente.</summary>
  Friend Sub VetEliminaDoppi(ByVal v As MideVan.SdaVetInteri)
    For i As Integer = v.Numero - 1 To 1 Step -1
      If v(i) = v(i - 1) Then v.Elimina(i)
    Next
  End Sub

  ''' <summary>Gli elementi da i0 a n - 1 separati da virgole.</summary>
  Friend Function VetToString(ByVal v As MideVan.SdaVetInteri, ByVal i0 As Integer, ByVal n As Integer) As String
    Dim t As New System.Text.StringBuilder
    For i As Integer = i0 To n - 1
      If i > i0 Then t.Append(", ")
      t.Append(v(i).ToString)
    Next
    Return t.ToString
  End Function

  ''' <summary>Pendenza m e intercetta q della retta z = m x + q che approssima ai minimi quadrati
  ''' i vertici del profilo di monte.</summary>
  Friend Sub CalcolaPen(ByRef m As Double, ByRef q As Double)
    Dim n As Integer = poldb_prfM.NumVertici
    Dim sx, sz, sxx, sxz As Double
    For i As Integer = 0 To n - 1
      Dim p As G2dPunto = poldb_prfM.Vertice(i)
      sx += p.x : sz += p.y : sxx += p.x * p.x : sxz += p.x * p.y
    Next
    Dim d As Double = n * sxx - sx * sx
    If n < 2 OrElse Math.Abs(d) < 0.000000001 Then
      m = 0 : q = If(n > 0, sz / n, 0)
    Else
      m = (n * sxz - sx * sz) / d
      q = (sz - m * sx) / n
    End If
  End Sub

  ''' <summary>Coefficiente di spinta passiva di Coulomb: angolo di attrito phi, attrito muro-terreno
  ''' delta, inclinazione del terreno beta e del paramento theta, tutti in gradi.</summary>
  Friend Function KpCoulomb(ByVal phi As Double, ByVal delta As Double, ByVal beta As Double, ByVal theta As Double) As Double
    Dim f As Double = phi * Math.PI / 180, d As Double = delta * Math.PI / 180
    Dim b As Double = beta * Math.PI / 180, t As Double = theta * Math.PI / 180
    Dim r As Double = Math.Sin(f + d) * Math.Sin(f + b) / (Math.Cos(d - t) * Math.Cos(b - t))
    Dim den As Double = Math.Cos(t) ^ 2 * Math.Cos(d - t) * (1 - Math.Sqrt(Math.Max(r, 0))) ^ 2
    Return Math.Cos(f + t) ^ 2 / den
  End Function
  ''' <summary>Lunghezza del tratto della retta per p con direzione v che cade dentro il poligono
  ''' poli (somma dei tratti interni, se la retta entra ed esce piu' volte).</summary>
  Friend Function LarghezzaSuRetta(ByVal poli As G2dPoligono, ByVal p As G2dPunto, ByVal v As G2dVettore) As Double
    Dim n As Integer = poli.NumVertici
    Dim vm As Double = Math.Sqrt(v.u * v.u + v.v * v.v)
    If n < 3 OrElse vm = 0 Then Return 0
    Dim ux As Double = v.u / vm, uy As Double = v.v / vm
    Dim ts As New List(Of Double)
    For i As Integer = 0 To n - 1
      Dim a As G2dPunto = poli.Vertice(i), b As G2dPunto = poli.Vertice((i + 1) Mod n)
      ' distanze con segno dei due estremi dalla retta
      Dim da As Double = (a.x - p.x) * uy - (a.y - p.y) * ux
      Dim db As Double = (b.x - p.x) * uy - (b.y - p.y) * ux
      If (da > 0 AndAlso db <= 0) OrElse (da <= 0 AndAlso db > 0) Then
        Dim s As Double = da / (da - db)
        Dim x As Double = a.x + s * (b.x - a.x), y As Double = a.y + s * (b.y - a.y)
        ts.Add((x - p.x) * ux + (y - p.y) * uy)
      End If
    Next
    ts.Sort()
    Dim l As Double = 0
    For i As Integer = 0 To ts.Count - 2 Step 2
      l += ts(i + 1) - ts(i)
    Next
    Return l
  End Function
  ''' <summary>Stato di una giunzione tra elementi dell'elevazione.</summary>
  Friend Enum Status_giunz
    nessuna = 0
    concio = 1
    fondazione = 2
  End Enum
  ''' <summary>
  ''' Svuota la base dati del muro: nessun concio, sezione, ferro, palo, tirante, dente, carico,
  ''' caso, vincolo, strato o profilo; opzioni strutturali spente e risultati azzerati. I valori
  ''' dei singoli elementi restano quelli di prima e sono riscritti da chi li aggiunge.
  ''' </summary>
  Public Sub ResetDatabase()
    Dim ic As Integer
    For ic = 0 To CAS1_num - 1
      AzzeraRisultati(ic)
    Next
    ESG1_elev_conc_num = 0 : se2_nro = 0 : feD_num = 0 : fe1_nrofor = 0
    fe_stf_si = False : fe_stf_intcls_si = False : fe_armT_si = False : fe_atf_si = False
    fe_armF_anccos_si = False : fe_armF_anccos_arm_a_si = False : fe_armF_anccos_arm_a_alfa_si = False
    fe_armF_anccos_arm_a_beta_si = False : fe_armF_anccos_arm_b_si = False
    ESG1_magr_si = False : ESG1_mensM_si = False : ESG1_mensV_si = False
    ESG1_pali_si = False : ESG1_pali_num = 0 : ESG1_spt_num = 0
    ESG1_tirt_si = False : ESG1_tirt_num = 0 : ESG1_bulb_nrosva = 0
    ESG1_dent_si = False : ESG1_riv_si = False
    CAR1_Tnas_si = False : CAR1_Tnas_num = 0 : CAR1_Tpun_si = False : CAR1_Tpun_num = 0
    CAR1_Snas_si = False : CAR1_Snas_num = 0 : CAR1_Spun_si = False : CAR1_Spun_num = 0
    CAR1_Tst_si = False : CAR1_Tst_1_si = False : CAR1_Tst_2_si = False : CAR1_Tst_3_si = False
    CAS1_num = 0 : VINC1_num = 0 : VINC1_Si = False
    TRF1_prf_M_num = 0 : TRF1_prf_V_num = 0 : TRF1_str_num = 0 : TRF1_ter_num = 0
    TRF1_zona1_si = False : TRF1_zona2_si = False : TRF1_fld_si = False
    STB1_Ctr_num = 0 : STB1_Ctr_rg_num = 0
    ris_Z_num = 0 : ris_FM_num = 0 : ris_FC_num = 0
    poldb_zona1_n = 0 : poldb_zona2_n = 0
    AnalisiGiaFatta = False
    ' muro di un lavoro nuovo: un concio di 300 a sezione rettangolare in c.a. su una fondazione
    ' di 300 x 60, terreno di monte orizzontale di un solo strato, norme e casi predefiniti
    ESG1_tipo = Tipo_Muro.a_ca
    ESG1_intmod_val = 100.0 : cp1_Cprf = 5.0
    se3_aggiungi_sezione(FormaSezione.Rettangolare)
    se3_sezione_limiti(0, String.Empty, "", 0)
    co3_aggiungi_concio_sotto(False)
    ' un tratto di armatura longitudinale e uno di staffe lungo tutto il concio
    fe_armT_numTratti = 1 : fe_armT_altTratti(0) = ESG1_elev_conc_h(ESG1_elev_conc_num - 1)
    fe_stf_numTratti = 1 : fe_stf_altTratti(0) = ESG1_elev_conc_h(ESG1_elev_conc_num - 1)
    ESG1_elev_filo_tipo = Tipo_Filo.a_niente
    ESG1_mensF_tipo = 0
    ESG1_mensF_0_ls = 300.0 : ESG1_mensF_0_c = 60.0 : ESG1_mensF_0_g = 50.0
    ImpostaFondazione()
    NOR_nor = NormativaUsata.NTC
    valori_default_parametriNTC18(0)
    CalcolaValoriCls(4)
    CalcolaValoriAcc(2)
    TRF1_ter_num = 1
    TRF1_ter_desc(0) = "terreno 1" : TRF1_ter_tipo(0) = Tipo_Ter.non_coesivo
    TRF1_ter_phi(0) = 30.0 : TRF1_ter_coe(0) = 0.0 : TRF1_ter_coe_si(0) = True
    TRF1_ter_g_d(0) = 0.0018 : TRF1_ter_g_s(0) = 0.002
    TRF1_ter_K(0) = 0.15 : TRF1_ter_G(0) = 200.0 : TRF1_ter_p(0) = 0.15 : TRF1_ter_k0(0) = 0.44
    FEM_temp_Winkler = 5.0
    ' stabilita' globale con l'attrito pieno del terreno (fattore fra 0 e 1)
    FEM_temp_AttrSG = 1.0
    ' attriti muro-terreno, tirante-terreno e fondazione-terreno proposti dalle caselle delle opzioni
    FEM_temp_AttrMT = 0.67 : FEM_temp_AttrTT = 0.67 : FEM_temp_AttrFT = 0.75
    TRF1_ter_col(0) = Drawing.Color.FromArgb(255, 248, 217, 143)
    TRF1_str_num = 1
    TRF1_str_des(0) = "strato 1" : TRF1_str_h(0) = 0 : TRF1_str_punter(0) = 0
    TRF1_prf_M_num = 2
    TRF1_prf_M_x(0) = 0.0 : TRF1_prf_M_z(0) = 0.0 : TRF1_prf_M_x(1) = 1000.0 : TRF1_prf_M_z(1) = 0.0
    AggiornaGeometriaMuro()
    TRF1_prf_V_num = 2
    TRF1_prf_V_x(0) = cp2_cx(4, 0) : TRF1_prf_V_z(0) = cp2_cz(4, 0)
    TRF1_prf_V_x(1) = cp2_cx(4, 0) - 1000.0 : TRF1_prf_V_z(1) = cp2_cz(4, 0)
    ' una fila di pali, un tirante, un bulbo, un vincolo e un carico di ogni tipo predefiniti, non attivi
    ESG1_pali_num = 1 : ESG1_tirt_num = 1 : ESG1_bulb_nrosva = 1 : VINC1_num = 1
    CAR1_Tpun_num = 1 : CAR1_Tnas_num = 1 : CAR1_Spun_num = 1 : CAR1_Snas_num = 1
    ' casi di carico proposti in automatico (SLU A2 con i centri della stabilita' globale, sismici col sisma)
    CAS1_auto = True
    ' sisma: kh e kv calcolati dai valori di default del dialogo Sisma
    SSM1_Fov = 2.46 : SSM1_agv = 1.33 : SSM1_Fod = 2.428 : SSM1_agd = 0.517 : SSm1_k_manI = 1
    ImpostaCasiDefault()
    ' quote della macro del muro prefabbricato su contrafforte: i valori di default della macro
    bk_c_5_B = 250.0 : bk_c_5_h0 = 40.0 : bk_c_5_h1 = 500.0 : bk_c_5_A0 = 12.0 : bk_c_5_A2 = 27.0 : bk_c_5_A3 = 100.0
    bk_c_5_C2 = 52.5 : bk_c_5_D2 = 20.0 : bk_c_5_F2 = 20.0 : bk_c_5_G2 = 0.0 : bk_c_5_H2 = 0.0
    bk_c_5_C3 = 52.5 : bk_c_5_D3 = 20.0 : bk_c_5_F3 = 20.0 : bk_c_5_G3 = 0.0 : bk_c_5_H3 = 0.0
    bk_c_icl = 0.0 : bk_c_perc = 0.0 : bk_c_Cicl = Math.Atan(73.0 / 500.0) * 180 / Math.PI : bk_c_Cperc = 14.6
  End Sub
End Module

''' <summary>Esito delle procedure che restituiscono un codice in ritorno (0 negativo, 1 positivo).</summary>
Public Enum EsitoRitorno
  nok = 0
  ok = 1
End Enum
