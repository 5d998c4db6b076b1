Imports System.IO
Imports MideVan
Imports TorreVik
Imports Xunit

''' <summary>
''' Il programma come lo avvia Sub Main (livello di protezione Nessuno), in una cartella
''' temporanea; il muro e' quello di un lavoro nuovo: fusto di 300 su fondazione di 300 x 60,
''' terreno orizzontale a fi 30 e gamma 0.0018 daN/cm3.
''' </summary>
Public Class MuroTests



    ''' <summary>
    ''' Sul fusto verticale, terreno orizzontale e attrito muro-terreno nullo la spinta attiva e'
    ''' quella di Rankine; a riposo e' k0 per la pressione verticale.
    ''' </summary>
    <Fact>
    Public Sub SpintaAttiva_FustoVerticale_ERankine()
        Avvio()
        FEM_temp_AttrMT = 0
        Dim ic As Integer = 0
        Dim zatt As Double = poldb_prfM_muro.Vertice(poldb_prfM_muro.NumVertici - 1).y
        Dim h As Double = poldb_prfM.Vertice(0).y - zatt
        Dim sp As GeoMuroSpintaCuneo.DatiSpinta = SpinTer.CalcolaSpintaAttiva(SpinTer.ImpostaDatiSpinte(ic, 0), zatt)
        Dim ka As Double = Math.Tan((45 - 15) * Math.PI / 180) ^ 2
        Dim atteso As Double = 0.5 * ka * 0.0018 * CAS1_cM_terC(ic) * h * h
        Assert.Equal(atteso, -sp.Spinta.u, atteso * 0.005)
        Assert.Equal(0, sp.Spinta.v, atteso * 0.001)
        ' a riposo (senza la scelta di ka): k0 per la pressione verticale del terreno
        FEM_temp_ka = False
        FEM_temp_k0_puro = True
        SpinTer.CalcolaForzePressioni(ic)
        Dim riposo As Double = 0.5 * 0.44 * 0.0018 * CAS1_cM_terC(ic) * h * h * ESG1_intmod_val
        Assert.Equal(riposo, RIS_FT_att_H(ic), riposo * 0.005)
    End Sub

    ''' <summary>Analisi come la avvia il menu (casi proposti in automatico), con l'attrito muro-terreno del lavoro nuovo (0.67).</summary>
    Private Shared Sub Analisi(ByVal ka As Boolean)
        FEM_temp_ka = ka
        ImpostaCasiDefault()
        Dim ritorno As Integer
        FemLocale.fe3_CalcolaFem(True, ritorno)
        Assert.Equal(1, ritorno)
    End Sub

    ''' <summary>Dati > Sisma attivo e confermato; con kh dato, kh manuale.</summary>
    Private Shared Sub SismaAttivo(Optional ByVal kh As String = Nothing)
        Using f As New SismaNTC
            f.Show()
            f.Cb_sisma_si.Checked = True
            If kh IsNot Nothing Then
                f.rbeta_1.Checked = True
                f.rb_2.Checked = True
                f.c_khv.Text = kh
            End If
            f.Button1.PerformClick()
        End Using
    End Sub

    ''' <summary>Mononobe-Okabe (Coulomb con theta = 0) per paramento verticale, terreno orizzontale, attrito delta.</summary>
    Private Shared Function KaMO(ByVal fi As Double, ByVal delta As Double, ByVal theta As Double) As Double
        Return Math.Cos(fi - theta) ^ 2 / (Math.Cos(theta) * Math.Cos(delta + theta) *
               (1 + Math.Sqrt(Math.Sin(fi + delta) * Math.Sin(fi - theta) / Math.Cos(delta + theta))) ^ 2)
    End Function

    ''' <summary>Taglio del fusto all'attacco con la fondazione nel caso ic.</summary>
    Private Shared Function TaglioAttacco(ByVal ic As Integer) As Double
        Dim zatt As Double = poldb_prfM_muro.Vertice(poldb_prfM_muro.NumVertici - 1).y
        Return Math.Abs(RIS_sol_elv_Tag(Array.FindIndex(RIS_quo_elv, Function(q) Math.Abs(q - zatt) < 0.01), ic))
    End Function

    ''' <summary>
    ''' Con la spinta a riposo (k0) e il sisma del dialogo, il caso SLV porta la sovraspinta di
    ''' Wood: al piano di posa supera la spinta dello stesso lavoro con kh = 0 di kh gamma H², con H
    ''' dal piano campagna al piano di posa, per il coefficiente del terreno del caso.
    ''' </summary>
    <Fact>
    Public Sub SismaARiposo_SovraspintaDiWoodAlPianoDiPosa()
        Avvio()
        SismaAttivo()
        Analisi(False)
        Dim slv As Integer = Array.IndexOf(CAS1_tipo, tipo_cas.SLV)
        Dim kh As Double = SismaKhCaso(slv, 0)
        Assert.True(kh > 0)
        Dim sismica As Double = RIS_FT_ppb_H(slv)
        SismaAttivo("0")
        Analisi(False)
        Dim h As Double = poldb_prfM.Vertice(0).y - cp2_cz(2, 0)
        Dim atteso As Double = kh * 0.0018 * h * h * CAS1_cM_terC(slv) * ESG1_intmod_val
        Assert.Equal(atteso, sismica - RIS_FT_ppb_H(slv), atteso * 0.01)
    End Sub

    ''' <summary>
    ''' Spinta attiva (ka, delta = 0.67 fi): al piano di posa e' quella di Coulomb sulla verticale per
    ''' l'estremo della mensola di monte (H 360: 3256.07 / 1191.55, SLU per 1.3: 4232.89 / 1549.02);
    ''' il taglio del fusto all'attacco e' la spinta di Coulomb sul fusto (H 300: 2261.16).
    ''' </summary>
    <Fact>
    Public Sub SpintaAttiva_PianoDiPosaETaglioAllAttacco_DiCoulomb()
        Avvio()
        Analisi(True)
        Dim fi As Double = Math.PI / 6, de As Double = 0.67 * fi
        Dim pa As Double = 0.5 * 0.0018 * KaMO(fi, de, 0) * ESG1_intmod_val
        Dim rara As Integer = Array.IndexOf(CAS1_tipo, tipo_cas.Caratteristica)
        Dim slu As Integer = Array.IndexOf(CAS1_tipo, tipo_cas.SLU)
        Assert.Equal(pa * 360 ^ 2 * Math.Cos(de), RIS_FT_ppb_H(rara), 0.1)
        Assert.Equal(pa * 360 ^ 2 * Math.Sin(de), RIS_FT_ppb_V(rara), 0.1)
        Assert.Equal(1.3 * pa * 360 ^ 2 * Math.Cos(de), RIS_FT_ppb_H(slu), 0.1)
        Assert.Equal(1.3 * pa * 360 ^ 2 * Math.Sin(de), RIS_FT_ppb_V(slu), 0.1)
        Assert.Equal(pa * 300 ^ 2 * Math.Cos(de), TaglioAttacco(rara), 0.5)
    End Sub

    ''' <summary>
    ''' Sisma con kh 0.1 e la spinta attiva: all'attacco del fusto il caso SISMA_SU (kv verso l'alto,
    ''' come per il peso del muro) ha la spinta di Mononobe-Okabe con 1 - kv (2726.84 / 997.88),
    ''' SISMA_GIU con 1 + kv (2839.98 / 1039.29).
    ''' </summary>
    <Fact>
    Public Sub SpintaAttivaSismica_SuEGiu_ColSegnoDiKvDelMuro()
        Avvio()
        SismaAttivo("0.1")
        Analisi(True)
        Dim fi As Double = Math.PI / 6, de As Double = 0.67 * fi
        For Each sg As Integer In {0, 1}
            Dim ic As Integer = Enumerable.Range(0, CAS1_num).First(Function(i) CAS1_tipo(i) = tipo_cas.SLV AndAlso CAS1_Ssm_SI_sg(i) = sg)
            Dim kv As Double = If(sg = 0, -1, 1) * SismaKvCaso(ic, 0)
            Dim p As Double = 0.5 * 0.0018 * 300 ^ 2 * (1 + kv) * KaMO(fi, de, Math.Atan(0.1 / (1 + kv))) * ESG1_intmod_val
            Assert.Equal(p * Math.Cos(de), RIS_FT_att_H(ic), 0.1)
            Assert.Equal(p * Math.Sin(de), RIS_FT_att_V(ic), 0.1)
        Next
    End Sub

    ''' <summary>
    ''' Con la coesione c = 0.03 il cuneo in alto tira il muro: una trazione non e' spinta, le
    ''' pressioni in sommita' sono nulle, e il taglio all'attacco e' entro l'1% la spinta del cuneo
    ''' coesivo (massimo su theta di (W sin(theta - fi) - c L cos fi) / cos(theta - fi - delta), H 300:
    ''' 1381.54 orizzontale).
    ''' </summary>
    <Fact>
    Public Sub SpintaAttivaCoesiva_TrazioneNonESpinta()
        Avvio()
        TRF1_ter_coe(TRF1_str_punter(0)) = 0.03
        Analisi(True)
        Dim rara As Integer = Array.IndexOf(CAS1_tipo, tipo_cas.Caratteristica)
        Assert.Equal(0, ris_P_H(1, rara))
        Assert.Equal(0, ris_P_V(1, rara))
        Assert.Equal(1381.54, TaglioAttacco(rara), 1381.54 * 0.01)
    End Sub

    ''' <summary>
    ''' Un muro salvato e riaperto si calcola: le pressioni sul fusto crescono con la profondita'
    ''' e la spinta all'attacco del fusto e' la risultante di Rankine per il modulo di calcolo.
    ''' </summary>
    <Fact>
    Public Sub Muro_SalvatoRiapertoECalcolato_DaLeSpinteSulFusto()
        Avvio()
        FEM_temp_AttrMT = 0
        Dim f As String = Path.Combine(m_dir, "prova.mur")
        SalvaApri.FileSalva(f)
        ESG1_mensF_0_ls = 999
        SalvaApri.FileApri(f)
        Assert.Equal(300.0, ESG1_mensF_0_ls)
        AggiornaGeometriaMuro()
        AggiornaTerrenoProfili()
        FEM_temp_AttrMT = 0
        FEM_temp_ka = True
        Dim ritorno As Integer
        FemLocale.fe3_CalcolaFem(True, ritorno)
        Assert.Equal(1, ritorno)
        Dim ic As Integer = 0
        Assert.True(ris_Z_num > 2)
        Assert.True(ris_P_H(ris_Z_num - 1, ic) > ris_P_H(1, ic))
        Dim h As Double = poldb_prfM.Vertice(0).y - poldb_prfM_muro.Vertice(poldb_prfM_muro.NumVertici - 1).y
        Dim ka As Double = Math.Tan((45 - 15) * Math.PI / 180) ^ 2
        Dim atteso As Double = 0.5 * ka * 0.0018 * CAS1_cM_terC(ic) * h * h * ESG1_intmod_val
        Assert.Equal(atteso, RIS_FT_att_H(ic), atteso * 0.01)
        ' il terreno sulla mensola di monte pesa sulla fondazione
        Assert.True(ris_FF_V(ic) > 0)
    End Sub

    ''' <summary>
    ''' Le pressioni del caso 1 vanno nelle schede di carico del programma 3D: tre fasce lineari
    ''' lungo Z con le pressioni del terreno alle loro quote, rilette dal lavoro.
    ''' </summary>
    <Fact>
    Public Sub Pressioni_EsportateNelleSchedeDiCarico_SiRileggono()
        Avvio()
        Calcola()
        Dim om As String = ""
        Dim desc As String = "sp" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Assert.True(ImportaEsporta.EsportaPressioniInDolmen(0, desc, 0, False, 3, om), om)
        Dim schede As EstDolmen.SchedaCaricoGusci() = Array.FindAll(EstDolmen.LeggiSchedeCaricoGusci(g_dp.DirLavoro, g_dp.TitoloProg, New MsgAscoltaElenco),
                                                                    Function(sc) sc.Descrizione = desc)
        Assert.Equal(3, schede.Length)
        Dim p, pv As Double
        SpinTer.LeggiPressioniTerrenoDaQuota(schede(2).Dato(0), 0, p, pv)
        Assert.True(p > 0)
        Assert.Equal(p, schede(2).Dato(2), 6)
    End Sub

    ''' <summary>Dopo il calcolo si scrivono il riepilogo delle verifiche e la relazione delle verifiche strutturali.</summary>
    <Fact>
    Public Sub Relazione_DopoIlCalcolo_SiScrive()
        Avvio()
        Calcola()
        Dim riass As New RelRelazione
        Dim titolo As String = ""
        Dim ok As Boolean
        Relazione.Cap_RissVer(riass, titolo, False, "it", g_dp.UnitaMisura, 1, ok)
        Assert.False(String.IsNullOrEmpty(titolo))
        ' il capitolo delle verifiche strutturali, con le risultanti delle spinte
        Dim rl As New RelRelazione
        Relazione.Cap_VerStr(rl, "it", g_dp.UnitaMisura)
        Dim f As String = Path.Combine(m_dir, "relazione.html")
        Rel.GeneraHtml(rl, f)
        Assert.Contains("Risultante delle spinte", File.ReadAllText(f))
    End Sub

    ''' <summary>Il capitolo del metodo di calcolo scrive l'aderenza terreno-terreno data, non quella muro-terreno.</summary>
    <Fact>
    Public Sub RelazioneMetodo_AderenzaTerrenoTerreno()
        Avvio()
        Calcola()
        FEM_temp_AdeMT = 0.25 : FEM_temp_AdeTT = 0.75
        Dim rl As New RelRelazione
        Relazione.Cap_MetodoCalcolo(rl, "it", g_dp.UnitaMisura)
        Dim f As String = Path.Combine(m_dir, "metodo.html")
        Rel.GeneraHtml(rl, f)
        Dim testo As String = File.ReadAllText(f)
        Assert.Contains("Aderenza muro terreno / c&#39; = " & 0.25.ToString, testo)
        Assert.Contains("Aderenza terreno terreno / c&#39; = " & 0.75.ToString, testo)
    End Sub

    ''' <summary>Dopo il calcolo la relazione di calcolo intera (con le piante dei conci) si scrive in RTF.</summary>
    <Fact>
    Public Sub RelazioneIntera_DopoIlCalcolo_SiScriveInRtf()
        Avvio()
        Calcola()
        Dim f As String = Path.Combine(m_dir, "relazione.rtf")
        Rel.GeneraRtf(Relazione.CreaRelazione(), f, False)
        Assert.StartsWith("{\rtf", File.ReadAllText(f))
    End Sub

    ''' <summary>
    ''' La relazione di calcolo completa come la scrive il menu (ProgSalvaRelazione, con il file
    ''' scelto nel suo dialogo) riesce anche se nessun programma apre l'RTF, e porta l'attrito
    ''' fondazione-terreno del lavoro nuovo.
    ''' </summary>
    <Fact>
    Public Sub RelazioneCompleta_DalMenu_RiesceEScriveLAttrito()
        Avvio()
        Calcola()
        Using sfd As New Windows.Forms.SaveFileDialog
            AddHandler Windows.Forms.Application.Idle, AddressOf SalvaNelDialogo
            Try
                Assert.True(g_dp.ProgSalvaRelazione(sfd, AddressOf Relazione.CreaRelazione, True, True, String.Empty))
            Finally
                RemoveHandler Windows.Forms.Application.Idle, AddressOf SalvaNelDialogo
            End Try
            Assert.Contains("o Cu = 0.75", File.ReadAllText(sfd.FileName))
        End Using
    End Sub

    ''' <summary>Conferma il dialogo del file aperto con il suo bottone Salva.</summary>
    Private Shared Sub SalvaNelDialogo(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Windows.Forms.Form In Windows.Forms.Application.OpenForms
            If f.Modal AndAlso f.AcceptButton IsNot Nothing Then f.AcceptButton.PerformClick() : Return
        Next
    End Sub

    ''' <summary>
    ''' Lo scorrimento sul piano di posa di un lavoro nuovo: la resistenza e' v tan(fi) per il
    ''' rapporto d'attrito fondazione-terreno (0.75), e il fattore di sicurezza lo segue.
    ''' </summary>
    <Fact>
    Public Sub Scorrimento_LavoroNuovo_SegueLAttritoFondazioneTerreno()
        Avvio()
        Calcola()
        Dim fs As Double = RIS_Sc_Fs_d(0)
        Assert.True(fs > 0)
        FEM_temp_AttrFT = 0.375
        Calcola()
        Assert.Equal(fs / 2, RIS_Sc_Fs_d(0), 9)
    End Sub

    ''' <summary>
    ''' Le caselle mostrano i valori del programma (daN, cm) nell'unita' che le etichette nominano:
    ''' la suola di 300 cm come 300, un diametro di 1.2 cm in mm come 12.
    ''' </summary>
    <Fact>
    Public Sub Caselle_MostranoIValoriInCmEMm()
        Avvio()
        Using ls As New CtrNumero, phi As New CtrNumero
            ls.NumGrandezza = New UMisGrandezza("", UMis.Dimensione.Lunghezza, UMis.TipoDimensione.Base, 1.0R)
            ls.NumValore = ESG1_mensF_0_ls
            Assert.Equal("300.00", ls.Text)
            phi.NumGrandezza = New UMisGrandezza("", UMis.Dimensione.lunghezza, UMis.TipoDimensione.generica, 1.0R)
            phi.NumIndiceUnita = 2
            phi.Text = "12"
            Assert.Equal(1.2, phi.NumValore, 9)
        End Using
    End Sub

    ''' <summary>Dopo il calcolo si disegnano i grafici dei risultati, come li mostra Avvio analisi (momenti della fondazione).</summary>
    <Fact>
    Public Sub GraficiRisultati_DopoIlCalcolo_SiDisegnano()
        Avvio()
        Calcola()
        Dim dis As New CadDisegno
        PreparaTuttiILayerDelMinicad(dis)
        Disegni.DisegnaSollecitazioni_fnd_Mom_FS(dis, 0, 0, 0, "it", False)
        Assert.NotEmpty(dis.Elementi)
    End Sub

    ''' <summary>Il disegno del muro si salva in JPG come fa il menu Esporta.</summary>
    <Fact>
    Public Sub Disegno_SiSalvaInJpg()
        Avvio()
        Using cad As New CtrMiniCad
            PreparaTuttiILayerDelMinicad(cad.CadDisegno)
            Disegni.DisegnaConcio(cad.CadDisegno, 0, Disegni.Tipo_Disegno.Standard, False)
            Dim f As String = Path.Combine(m_dir, "muro.jpg")
            Using bm As Drawing.Bitmap = cad.CadImmagineBitmap(1000)
                bm.Save(f, Drawing.Imaging.ImageFormat.Jpeg)
            End Using
            Dim b As Byte() = File.ReadAllBytes(f)
            Assert.Equal({&HFF, &HD8}, {b(0), b(1)})
        End Using
    End Sub

    ''' <summary>La vista 3D del muro si disegna e se ne salva l'immagine JPG.</summary>
    <Fact>
    Public Sub Vista3D_SiDisegnaESiSalvaInJpg()
        Avvio()
        Using v As New Vista3D
            v.Show()
            v.Ridisegna3D(1)
            Dim f As String = Path.Combine(m_dir, "vista3d.jpg")
            v.c_dirX.XnaSalvaScreenshotJpg(f)
            Assert.True(New FileInfo(f).Length > 0)
        End Using
    End Sub

    ''' <summary>Il muro su pali si esporta per il programma delle palificate; senza pali l'esportazione e' rifiutata.</summary>
    <Fact>
    Public Sub Palificate_EsportazioneDelMuroSuPali()
        Avvio()
        Calcola()
        Dim f As String = Path.Combine(m_dir, "is_palificate_mr.tmp")
        ESG1_pali_si = False
        Assert.NotEmpty(ImportaEsporta.EsportaInPalificate(f))
        Assert.False(File.Exists(f))
        ESG1_pali_si = True
        ESG1_pali_num = 1
        Assert.Equal("", ImportaEsporta.EsportaInPalificate(f))
        Assert.True(File.Exists(f))
    End Sub

    ''' <summary>La stratigrafia esportata e reimportata da' gli stessi strati con le stesse quote e parametri.</summary>
    <Fact>
    Public Sub Stratigrafia_EsportataEReimportata_ResteLaStessa()
        Avvio()
        Dim n As Integer = TRF1_str_num, fi As Double = TRF1_ter_phi(TRF1_str_punter(0))
        Dim st As CtlStratigrafia = EsportaStratigrafia(False, 0)
        Assert.Equal(n, st.StrNumero)
        TRF1_ter_phi(0) = fi + 5
        ImportaStratigrafia(st)
        Assert.Equal(n, TRF1_str_num)
        Assert.Equal(fi, TRF1_ter_phi(0), 6)
    End Sub

    ''' <summary>La sezione del muro (concio e fondazione quotati) disegnata dal programma si scrive in DXF.</summary>
    <Fact>
    Public Sub SezioneMuro_DisegnataEScrittaInDxf()
        Avvio()
        Dim dis As New CadDisegno
        PreparaTuttiILayerDelMinicad(dis)
        Disegni.DisegnaConcio(dis, 0, Disegni.Tipo_Disegno.TecnicoQuotato, False)
        Disegni.DisegnaFondazione(dis, Disegni.Tipo_Disegno.TecnicoQuotato, False)
        Dim f As String = Path.Combine(m_dir, "sezione.dxf")
        Using tw As New StreamWriter(f)
            dis.ScriviDxf(tw, New Cad.OpzEsportaDxf)
        End Using
        Dim t As String = File.ReadAllText(f)
        Assert.Contains("ENTITIES", t)
        Assert.True(t.Split({vbLf}, StringSplitOptions.None).Count(Function(r) r.Trim() = "LINE" OrElse r.Trim() = "LWPOLYLINE" OrElse r.Trim() = "POLYLINE") >= 2)
    End Sub

    ''' <summary>
    ''' Si aprono i coefficienti dei pali (Normativa > Pali: caselle a sfondo trasparente) e l'editor
    ''' delle sezioni (Dati > Sezioni), che disegna la sezione nel suo minicad.
    ''' </summary>
    <Fact>
    Public Sub CoefficientiPaliEditorSezioni_SiAprono()
        Avvio()
        Using f As New CoefficientiPali
            Assert.NotNull(f)
        End Using
        Using f As New FormSezioni
            Assert.True(f.c_cad.CadDisegno.Elementi.Count > 0)
        End Using
    End Sub

    ''' <summary>
    ''' Nel caso SLD la resistenza allo scorrimento e' divisa per il fattore R3 sismico, come nello
    ''' SLV: dimezzato il fattore, raddoppia.
    ''' </summary>
    <Fact>
    Public Sub ScorrimentoSLD_ColFattoreR3Sismico()
        Avvio()
        SismaAttivo()
        ' i casi SLV e SLD con kv su e giu' ci sono dalla seconda analisi, come nelle successive
        Analisi(True)
        Analisi(True)
        Dim sld As Integer = Array.IndexOf(CAS1_tipo, tipo_cas.SLD)
        Dim vlim As Double = RIS_Sc_VlimD(sld)
        Assert.True(vlim > 0)
        NOR_NTC_R3s_sco = NOR_NTC_R3s_sco / 2
        Analisi(True)
        Assert.Equal(2 * vlim, RIS_Sc_VlimD(sld), vlim * 0.000001)
    End Sub

    ''' <summary>
    ''' Con la falda nel primo strato, uno strato intermedio tutto sotto falda entra col peso immerso
    ''' nella sovraspinta di Wood: lo stesso terreno diviso in tre strati la da' uguale.
    ''' </summary>
    <Fact>
    Public Sub SovraspintaDiWood_StratoIntermedioSottoFalda()
        Avvio()
        SismaAttivo()
        ImpostaCasiDefault()
        Dim slv As Integer = Array.IndexOf(CAS1_tipo, tipo_cas.SLV)
        TRF1_fld_si = True
        TRF1_fld_h_M = -50
        Dim unico As Double = CalcolaSvpSism_Wood(slv)
        Assert.True(unico > 0)
        TRF1_str_num = 3
        TRF1_str_h(1) = -100 : TRF1_str_h(2) = -200
        TRF1_str_punter(1) = 0 : TRF1_str_punter(2) = 0
        Assert.Equal(unico, CalcolaSvpSism_Wood(slv), unico * 0.000000001)
    End Sub

    ''' <summary>Area della sezione 21 di un solo contorno di vertici (z, y) e raggi r.</summary>
    Private Shared Function AreaContorno(ByVal z As Double(), ByVal y As Double(), ByVal r As Double()) As Double
        se2_ncon(21) = 1
        se2_nver(21, 0) = z.Length
        For i As Integer = 0 To z.Length - 1
            se2_zver(21, 0, i) = z(i) : se2_yver(21, 0, i) = y(i) : se2_rver(21, 0, i) = r(i)
        Next
        se3_sezione_limiti(21, "noerrori=1")
        Return se2_AclG(21)
    End Function

    ''' <summary>
    ''' Un contorno dato nel verso opposto a quello del programma si rovescia con i suoi archi: il
    ''' rettangolo 200 x 100 con un arco di raggio 150 sul lato lungo ha la stessa area nei due versi
    ''' (l'arco toglie o aggiunge il segmento circolare di corda 200, non quello di corda 100).
    ''' </summary>
    <Fact>
    Public Sub Sezione_ContornoRovesciato_TieneGliArchi()
        Avvio()
        Dim rovesciato As Double = AreaContorno({0, 200, 200, 0}, {0, 0, 100, 100}, {150, 0, 0, 0})
        Assert.Equal(AreaContorno({0, 200, 200, 0}, {100, 100, 0, 0}, {0, 0, -150, 0}), rovesciato, 6)
        Assert.True(Math.Abs(rovesciato - 20000) > 4000)
    End Sub

End Class
