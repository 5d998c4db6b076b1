Imports System.IO
Imports System.Globalization
Imports System.Reflection
Imports MideVan
Imports MitaRex
Imports Xunit

''' <summary>
''' Lavori del programma dietro il controllo d'avvio: senza chiave il livello Premium parte come
''' versione dimostrativa, e i test prendono da li'.
''' </summary>
Public Class LavoroTests
  Implements IDisposable

  Private ReadOnly m_dir As String = Path.Combine(Path.GetTempPath(), "mitarex_" & Guid.NewGuid().ToString("N"))

  Public Sub New()
    Directory.CreateDirectory(m_dir)
    Module1.g_dp = New EstDatiProgramma(Path.Combine(m_dir, "prog"), Est.LivelloProtezione.Premium, "IS GeoMassi", "gm", "gms", "17",
                                        New MideVan03.Chiave.IndiceModulo() {MideVan03.Chiave.IndiceModulo.IS_Ge_Massi}, "YOUR_INSTALL_KEY",
                                        New App.GeneraParametriDefault(AddressOf Module1Glob.GeneraParametriGlobaliDefault),
                                        New String() {"MitaRex", "MitaRex_Relazione", "MitaRex_Calcolo"}, Nothing, Nothing)
    Assert.True(Module1.g_dp.AvvioProgramma())
    Assert.True(Module1.g_dp.DemoAttiva)
    Module1.g_db = New DBGeoMassi : Module1.g_db.db3_db_reset()
    Module1.g_ri = New DBRisultati : Module1.g_ri.db3_db_azzera()
  End Sub

  Public Sub Dispose() Implements IDisposable.Dispose
    Try
      Directory.Delete(m_dir, True)
    Catch
    End Try
  End Sub

  Private Function Scrivi(ByVal nome As String, ByVal righe As IEnumerable(Of String)) As String
    Dim nf As String = Path.Combine(m_dir, nome)
    File.WriteAllLines(nf, righe)
    Return nf
  End Function

  ''' <summary>Versante piano inclinato di 12 x 20 nodi a passo 10 m (quota 5 m per riga).</summary>
  Private Function VersanteAsc() As String
    Dim r As New List(Of String) From {"ncols 12", "nrows 20", "xllcorner 1000", "yllcorner 2000", "cellsize 10"}
    For i As Integer = 19 To 0 Step -1
      r.Add(String.Join(" ", Enumerable.Range(0, 12).Select(Function(c) (i * 5.0).ToString(CultureInfo.InvariantCulture))))
    Next
    Return Scrivi("versante.asc", r)
  End Function

  Private Sub ZonaInAlto(ByVal db As DBGeoMassi)
    db.db3_svuota_isoipse() : db.db3_svuota_barriere() : db.db3_svuota_boe() : db.db3_svuota_selezioni()
    db.zd2_nro = 1
    db.zd2_att(0) = True
    db.zd2_tipo(0) = Module1Glob.TipoDistacco.Segmento
    db.zd2_x0(0) = 4000 : db.zd2_y0(0) = 17000 : db.zd2_z0(0) = 8550
    db.zd2_x1(0) = 7000 : db.zd2_y1(0) = 17000 : db.zd2_z1(0) = 8550
    db.zd2_di_nro(0) = 5
  End Sub

  ''' <summary>Piano di 10 x 10 m a quota 0 e un masso fermo a 500 cm sopra il punto (520, 530) cm.</summary>
  Private Function MassoSulPiano() As DBGeoMassi
    Dim db As DBGeoMassi = Module1.g_db
    Dim righe As New List(Of String) From {"ncols 11", "nrows 11", "xllcorner 0", "yllcorner 0", "cellsize 1"}
    righe.AddRange(Enumerable.Repeat(String.Join(" ", Enumerable.Repeat("0", 11)), 11))
    Assert.True(ImportaEsportaGlob.ApriFileAsc(db, Scrivi("piano.asc", righe)))
    ZonaInAlto(db)
    db.zd2_tipo(0) = Module1Glob.TipoDistacco.Punto
    db.zd2_x0(0) = 520 : db.zd2_y0(0) = 530 : db.zd2_z0(0) = 500 : db.zd2_di_nro(0) = 1
    db.zd2_di_vely(0) = 0 : db.zd2_di_velx_sdev(0) = 0
    Return db
  End Function

  <Fact>
  Public Sub ImportaTerreno_AscXyzStl()
    Dim db As DBGeoMassi = Module1.g_db
    ' griglia 3 x 3 col nodo a nord-ovest senza dato: 8 vertici, 3 celle intere, 6 triangoli
    Assert.True(ImportaEsportaGlob.ApriFileAsc(db, Scrivi("t.asc", {"ncols 3", "nrows 3", "xllcenter 100", "yllcenter 200", "cellsize 2", "NODATA_value -9999",
                                                                     "-9999 3 3", "2 2 2", "1 1 1.5"})))
    Assert.Equal(Module1Glob.OrigineDati.DaASC, db.gr2_orda)
    Assert.Equal(8, db.ve2_nro)
    Assert.Equal(18, db.ve2_nind)
    Assert.Equal(100.0, db.gr2_asc_xlco)
    ' il nodo a sud-est (colonna 2, riga 0): x = 4 m, y = 0, z = 1.5 m, in cm
    Assert.Contains(Enumerable.Range(0, db.ve2_nro), Function(i) db.ve2_x(i) = 400 AndAlso db.ve2_y(i) = 0 AndAlso db.ve2_z(i) = 150)

    ' punti x y z su griglia 2 x 3 in ordine sparso
    Assert.True(ImportaEsportaGlob.ApriFileXyz(db, Scrivi("t.xyz", {"10 20 1", "12 20 1", "10 21 2", "12 21 2", "10 22 3", "12 22 3.5"})))
    Assert.Equal(Module1Glob.OrigineDati.DaXYZ, db.gr2_orda)
    Assert.Equal(6, db.ve2_nro)
    Assert.Equal(12, db.ve2_nind)
    Assert.Equal(20.0, db.gr2_xyz_ymin)
    ' punti fuori griglia: il file non e' accettato e il progetto resta com'era
    Assert.False(ImportaEsportaGlob.ApriFileXyz(db, Scrivi("s.xyz", {"0 0 1", "1 0 1", "0 1 1", "1.5 1 1"})))
    Assert.Equal(6, db.ve2_nro)

    Assert.True(ImportaEsportaGlob.ApriFileStlAsc(db, Scrivi("t.stl", {"solid t", "facet normal 0 0 1", "outer loop", "vertex 0 0 0", "vertex 1 0 0", "vertex 0 1 0.5",
                                                                        "endloop", "endfacet", "endsolid t"})))
    Assert.Equal(Module1Glob.OrigineDati.DaSTL, db.gr2_orda)
    Assert.Equal(3, db.ve2_nind)
  End Sub

  <Fact>
  Public Sub SalvaEApri_RiportaIlModello()
    Dim db As DBGeoMassi = Module1.g_db
    Assert.True(ImportaEsportaGlob.ApriFileAsc(db, VersanteAsc()))
    ZonaInAlto(db)
    db.se2_l2d_nve(0) = 0
    db.se3_l2d_aggiungi_vertice(0, 1000, 500)
    db.ba2_fsb_dp(0) = 1.3
    ' rilevato a 50 cm e vallo a 100 cm dall'asse tracciato; blocco di calcestruzzo di Kar con N 1.2
    db.rp3_aggiungi_rilevato() : db.rp2_rda(0) = 50 : db.rp2_fda(0) = 100 : db.rp2_dkc_n = 1.2
    ' campi attiva e tipo delle zone di distacco per l'importazione da shapefile
    db.im2_shp_zd_att = "attiva" : db.im2_shp_zd_tip = "tipo"
    Dim nf As String = Path.Combine(m_dir, "prova.gms")
    ApriSalvaGlob.file_salva(nf)

    Module1.g_db = New DBGeoMassi : Module1.g_db.db3_db_reset()
    ApriSalvaGlob.file_apri(nf)
    db = Module1.g_db
    Assert.Equal(240, db.ve2_nro)
    Assert.Equal(5, db.zd2_di_nro(0))
    Assert.Equal(8550.0, db.zd2_z1(0))
    Assert.Equal(1, db.se2_l2d_nve(0))
    Assert.Equal(500.0, db.se2_l2d_yver(0, 0))
    Assert.Equal(1.3, db.ba2_fsb_dp(0))
    Assert.Equal(50.0, db.rp2_rda(0)) : Assert.Equal(100.0, db.rp2_fda(0)) : Assert.Equal(1.2, db.rp2_dkc_n)
    Assert.Equal("attiva", db.im2_shp_zd_att) : Assert.Equal("tipo", db.im2_shp_zd_tip)
  End Sub

  <Fact>
  Public Sub Griglie_ValoriNellUnitaDelTitolo()
    ' il programma lavora in cm, kg, s e J, come imposta Sub Main
    UMis.SistemaValori = UMis.SistemaUnitàMisura.Tecnico
    Try
      Dim db As DBGeoMassi = Module1.g_db
      Assert.True(ImportaEsportaGlob.ApriFileAsc(db, VersanteAsc()))
      Dim i As Integer = Enumerable.Range(0, db.ve2_nro).First(Function(k) db.ve2_z(k) = 9500)
      Using prc As New Principale
        ' vertici in m: la quota di 9500 cm si legge 95.0 sotto "Z [m]"
        Dim cz As CtrGriStringhe.TabColonna = prc.c_vver.GriTitoloColonne(2)
        Assert.Equal("m", cz.TipoDatoGrandezza.SimboloUnita(cz.TipoDatoIndiceUnita))
        Assert.Equal(95.0.ToString("F1"), prc.c_vver.GriValoreStringa(i, 2))
        ' tipi di terreno: l'angolo d'attrito in gradi (20) resta 20 sotto "Delta [°]"
        Dim cd As CtrGriStringhe.TabColonna = prc.c_tter.GriTitoloColonne(5)
        Assert.Equal("°", cd.TipoDatoGrandezza.SimboloUnita(cd.TipoDatoIndiceUnita))
        Assert.Equal(db.te2_de(0).ToString("F1"), prc.c_tter.GriValoreStringa(0, 5))
      End Using
    Finally
      UMis.SistemaValori = UMis.SistemaUnitàMisura.Internazionale
    End Try
  End Sub

  ''' <summary>
  ''' Versante di 60 x 100 m: piano a 3° per y da 0 a 30 m, poi a 30°; zona di distacco per x da 20 a 40 m
  ''' a y 95 m, massi lanciati lungo il pendio a 8 m/s.
  ''' </summary>
  <Fact>
  Public Sub Analisi_DeltaDelTerrenoComeAngoloDiRotolamento()
    Dim z As Func(Of Integer, Double) = Function(y) If(y <= 30, y * Math.Tan(3 * Math.PI / 180), 30 * Math.Tan(3 * Math.PI / 180) + (y - 30) * Math.Tan(30 * Math.PI / 180))
    Dim r As New List(Of String) From {"ncols 13", "nrows 21", "xllcorner 0", "yllcorner 0", "cellsize 5"}
    For i As Integer = 20 To 0 Step -1
      r.Add(String.Join(" ", Enumerable.Repeat(z(5 * i).ToString(CultureInfo.InvariantCulture), 13)))
    Next
    Dim db As DBGeoMassi = Module1.g_db
    Assert.True(ImportaEsportaGlob.ApriFileAsc(db, Scrivi("pendio.asc", r)))
    ZonaInAlto(db)
    db.zd2_x0(0) = 2000 : db.zd2_y0(0) = 9500 : db.zd2_x1(0) = 4000 : db.zd2_y1(0) = 9500
    db.zd2_z0(0) = 100 * z(95) - 1 : db.zd2_z1(0) = db.zd2_z0(0)
    db.zd2_di_vely(0) = -800 * Math.Cos(Math.PI / 6) : db.zd2_di_velz(0) = -800 * Math.Sin(Math.PI / 6)
    Dim yFine As New List(Of Double)
    For Each delta As Double In {20.0, 38.0}
      db.te2_de(0) = delta
      CalcoliGlob.calcola_traiettorie(db, Module1.g_ri, Nothing)
      Dim tr As GeoCadutaMassi3D.DatiTraiettoria = Module1.g_ri.cm2_da.DatiTraiettorie.Traiettoria(0)
      yFine.Add(tr.Evento(tr.NumeroEventi - 1).Punto.y)
    Next
    ' Delta 20° < 30°: il masso scende fino al piano a 3°
    Assert.True(yFine(0) < 3000, yFine(0).ToString())
    ' Delta 38° > 30°: frena sul pendio, a 8 m/s = 800 cm/s ^ 2 / (2 * 5/7 g (tan 38° cos 30° - sin 30°)) da y 95 m
    Dim dec As Double = 5 / 7 * 980.665 * (Math.Tan(38 * Math.PI / 180) * Math.Cos(Math.PI / 6) - 0.5)
    Assert.InRange(yFine(1), 9500 - 800 ^ 2 / (2 * dec) * Math.Cos(Math.PI / 6) - 100, 9500 - 800 ^ 2 / (2 * dec) * Math.Cos(Math.PI / 6) + 100)
  End Sub

  ''' <summary>Dati > Terreni > Aggiungi con le opzioni generali che Sub Main dà al programma.</summary>
  <Fact>
  Public Sub Terreni_AggiungiUnTipoColSuoColore()
    Dim gen As MethodInfo = GetType(Module1).GetMethod("GeneraParametriGlobaliDefault", BindingFlags.NonPublic Or BindingFlags.Static)
    Module1.g_dp = New EstDatiProgramma(Path.Combine(m_dir, "prog3"), Est.LivelloProtezione.Premium, "IS GeoMassi", "gm", "gms", "17",
                                        New MideVan03.Chiave.IndiceModulo() {MideVan03.Chiave.IndiceModulo.IS_Ge_Massi}, "YOUR_INSTALL_KEY",
                                        DirectCast([Delegate].CreateDelegate(GetType(App.GeneraParametriDefault), gen), App.GeneraParametriDefault),
                                        New String() {"MitaRex", "MitaRex_Relazione", "MitaRex_Calcolo"}, Nothing, Nothing)
    Assert.True(Module1.g_dp.AvvioProgramma())
    Dim db As DBGeoMassi = Module1.g_db
    Dim n As Integer = db.te2_nro
    Using prc As New Principale
      GetType(Principale).GetMethod("c_tter_agg_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(prc, {prc.c_tter_agg, EventArgs.Empty})
      Assert.Equal(n + 1, db.te2_nro)
      Assert.Equal(n + 1, prc.c_tter.GriNumRig)
      Assert.Equal(20.0, db.te2_de(n))
    End Using
    ' il colore sta fra due colori consecutivi dei quattro dei nuovi tipi (Gray, LightGreen, Orange, Blue)
    Dim cc As Drawing.Color() = {Drawing.Color.Gray, Drawing.Color.LightGreen, Drawing.Color.Orange, Drawing.Color.Blue}
    Dim c As Drawing.Color = db.te2_colr(n)
    Dim fra As Func(Of Integer, Integer, Integer, Boolean) = Function(v, a, b) v >= Math.Min(a, b) - 1 AndAlso v <= Math.Max(a, b) + 1
    Assert.Contains(Enumerable.Range(0, 4), Function(k) fra(c.R, cc(k).R, cc((k + 1) Mod 4).R) AndAlso fra(c.G, cc(k).G, cc((k + 1) Mod 4).G) AndAlso fra(c.B, cc(k).B, cc((k + 1) Mod 4).B))
  End Sub

  <Fact>
  Public Sub Analisi_RisultatiVista3dJpgShapefileRelazioneSezione2d()
    Dim db As DBGeoMassi = Module1.g_db
    Assert.True(ImportaEsportaGlob.ApriFileAsc(db, VersanteAsc()))
    ZonaInAlto(db)
    Assert.Equal(String.Empty, CalcoliGlob.controllo_modello_(db, "it"))
    ' il versante non ha piede: le traiettorie che ne escono restano attive, per la relazione
    Module1.g_dp.ParGlo(Module1Glob.eGruppo.Calcolo).ParBoolean(3) = False
    CalcoliGlob.calcola_traiettorie(db, Module1.g_ri, Nothing)
    Dim da As GeoCadutaMassi3D.DatiAnalisi = Module1.g_ri.cm2_da
    Assert.Equal(5, da.DatiTraiettorie.NumeroTraiettorie)
    ' i massi partono in alto e, col Delta del terreno (20°) sotto la pendenza (26.6°), rotolano fino al piede
    For i As Integer = 0 To 4
      Dim tr As GeoCadutaMassi3D.DatiTraiettoria = da.DatiTraiettorie.Traiettoria(i)
      Assert.Equal(GeoCadutaMassi3D.TipoArresto.FuoriVersante, tr.Arresto)
      Assert.InRange(tr.Evento(tr.NumeroEventi - 1).Punto.z, -100.0, 100.0)
    Next

    ' vista 3D: un poligono per triangolo, colorato col risultato
    Dim ele As New List(Of XnaElemento)
    Disegni.d3D_versante_risultati_tri(db, Module1.g_ri, ele, Module1Glob.ColoreTriangoli.Energia, False, 0)
    Assert.Equal(db.ve2_nind \ 3, ele.Count)
    ' e la sua immagine JPG, come "Salva immagine" della vista
    Using v As New CtrMiniXna With {.Size = New Drawing.Size(200, 150)}
      v.XnaScenaAggiungi(ele)
      v.XnaVistaOttimizza()
      Dim njpg As String = Path.Combine(m_dir, "vista.jpg")
      v.XnaSalvaScreenshotJpg(njpg)
      Using img As Drawing.Image = Drawing.Image.FromFile(njpg)
        Assert.Equal(200, img.Width)
      End Using
    End Using

    ' shapefile dei dati e dei risultati, come "Esporta shapefile"
    Dim nshp As String = Path.Combine(m_dir, "gm")
    ImportaEsporta.EsportaDatiShpMulti(db, Module1.g_ri, nshp)
    Assert.NotEmpty(Directory.GetFiles(m_dir, "gm*.shp"))

    ' immagini delle mappe della relazione, come le prepara il menu Calcolo
    Using prc As New Principale
      Relazione.rel_img_salva_3d(prc)
    End Using
    ' relazione di calcolo in RTF, come la scrive il menu Calcolo
    Dim nrel As String = Path.Combine(m_dir, "relazione.rtf")
    MideVan.Rel.GeneraRtf(Relazione.rel_crea(), nrel, False)
    Assert.StartsWith("{\rtf", File.ReadAllText(nrel))

    ' sezione 2D lungo la massima pendenza, con la zona di distacco
    db.se2_p2d_x0 = 5500 : db.se2_p2d_y0 = 0 : db.se2_p2d_x1 = 5500 : db.se2_p2d_y1 = 19000
    Dim sez As GeoMassi.EstGeoMassiDatiSezione2D = ImportaEsporta.EsportaSezione2d(db, True)
    Assert.NotNull(sez)
    Assert.True(sez.Profilo.NumeroPunti >= 2)
    Dim pu As Integer = sez.Profilo.NumeroPunti - 1
    Assert.Equal(9500.0, Math.Max(sez.Profilo.Punto(0).VertZ, sez.Profilo.Punto(pu).VertZ), 3)
    Assert.Equal(19000.0, Math.Abs(sez.Profilo.Punto(pu).VertX - sez.Profilo.Punto(0).VertX), 3)
  End Sub

  ''' <summary>
  ''' Sezione 2D tracciata da monte a valle (y decrescente), massi con deviazione standard della
  ''' velocita' lungo y di 50 cm/s: il distacco 2D ha deviazione orizzontale 50 cm/s.
  ''' </summary>
  <Fact>
  Public Sub Sezione2d_DallAlto_DeviazioneDellaVelocita()
    Dim db As DBGeoMassi = Module1.g_db
    Assert.True(ImportaEsportaGlob.ApriFileAsc(db, VersanteAsc()))
    ZonaInAlto(db)
    db.zd2_di_velx_sdev(0) = 0 : db.zd2_di_vely_sdev(0) = 50
    db.se2_p2d_x0 = 5500 : db.se2_p2d_y0 = 19000 : db.se2_p2d_x1 = 5500 : db.se2_p2d_y1 = 0
    Dim sez As GeoMassi.EstGeoMassiDatiSezione2D = ImportaEsporta.EsportaSezione2d(db, True)
    Assert.Equal(50.0, sez.Disgaggi(0).VelHSdev, 6)
  End Sub

  ''' <summary>
  ''' Massi usciti dal versante (traiettorie disattivate) nella vista 3D colorata per energia: ogni
  ''' tratto della traiettoria parte dal suo punto, non dall'origine.
  ''' </summary>
  <Fact>
  Public Sub Vista3d_TraiettoriaDisattivata_TrattiSulPercorso()
    Dim db As DBGeoMassi = Module1.g_db
    Assert.True(ImportaEsportaGlob.ApriFileAsc(db, VersanteAsc()))
    ZonaInAlto(db)
    CalcoliGlob.calcola_traiettorie(db, Module1.g_ri, Nothing)
    Dim tr As GeoCadutaMassi3D.DatiTraiettoria = Module1.g_ri.cm2_da.DatiTraiettorie.Traiettoria(0)
    Assert.True(tr.Disattiva)
    Dim p As G3dPunto
    Disegni.d3D_colore_traiettoria_(db, Module1.g_ri, 0, 1, 0.0, Module1Glob.ColoreTraiettorie.Energia, p)
    Assert.Equal(tr.Evento(1).Punto.y, p.y, 3)
    Assert.Equal(tr.Evento(1).Punto.z, p.z, 3)
  End Sub

  ''' <summary>
  ''' Masso di 40 cm col peso di volume predefinito (85.43 kg), fermo a 500 cm sopra un piano: all'urto
  ''' m g h = 4188.8 J, 4.19 kJ nello shapefile delle traiettorie, 9.90 m/s in quello dei triangoli; la
  ''' verifica d'impatto ha diametro e velocita' in m e m/s.
  ''' </summary>
  <Fact>
  Public Sub Analisi_CadutaLibera_EnergiaInJouleVerificaImpattoInMetri()
    Dim db As DBGeoMassi = MassoSulPiano()
    CalcoliGlob.calcola_traiettorie(db, Module1.g_ri, Nothing)
    Dim da As GeoCadutaMassi3D.DatiAnalisi = Module1.g_ri.cm2_da
    Assert.InRange(da.DatiTraiettorie.Traiettoria(0).Evento(1).EnergiaTr0, 4188.8 * 0.999, 4188.8 * 1.001)
    Assert.InRange(da.TraiettoriaEmax(0), 4188.8 * 0.999, 4188.8 * 1.001)

    ImportaEsporta.EsportaDatiShpMulti(db, Module1.g_ri, Path.Combine(m_dir, "gm"))
    Dim shp As New LeggiShp
    shp.Leggi(Path.Combine(m_dir, "gm_path.shp"), True, True)
    Assert.Equal(4.19, Math.Round(CDbl(shp.RecuperaPolyLineZ()(0).Item2(1)), 2))

    ' shapefile dei triangoli (tabella dBase): sul triangolo dell'urto velocita' massima quella d'arrivo in m/s
    ' e altezza massima quella del primo passo di 0.01 s, (500 - g 0.01² / 2 + 20) cm, in m
    Dim b As Byte() = File.ReadAllBytes(Path.Combine(m_dir, "gm_profile.dbf"))
    Dim lt As Integer = BitConverter.ToInt16(b, 8), lr As Integer = BitConverter.ToInt16(b, 10), pos As Integer = 1
    Dim campi As New Dictionary(Of String, Integer())
    For c As Integer = 32 To lt - 33 Step 32
      campi(Text.Encoding.ASCII.GetString(b, c, 11).TrimEnd(ChrW(0))) = {pos, b(c + 16)} : pos += b(c + 16)
    Next
    Dim urto As GeoCadutaMassi3D.DatiEvento = da.DatiTraiettorie.Traiettoria(0).Evento(1)
    Dim campo As Func(Of String, Double) = Function(n) Double.Parse(Text.Encoding.ASCII.GetString(b, lt + urto.IndiceA * lr + campi(n)(0), campi(n)(1)), CultureInfo.InvariantCulture)
    Assert.Equal(urto.Velocita0.Modulo / 100, campo("Vmax[m/s]"), 5)
    Assert.Equal(9.9029, campo("Vmax[m/s]"), 4)
    Assert.Equal((500 - 980.665 * 0.0001 / 2 + 20) / 100, campo("Hmax[m]"), 5)

    ' Berezantzev (Csi 1, Gamma 20 kN/m³): penetrazione sqrt(m v² / (Csi Gamma 1000 pi 0.2²)) = sqrt(8377.6 / 2513.3) m
    Dim rel As New RelRelazione
    Dim ber As New GeoImpattiMassi.DatiBerezanTerreno(1.0, 20.0) With {.Attivo = True}
    GeoCadutaMassi3DRelazione.RelazioneVerificaImpatti(New GeoCadutaMassi3DRelazione.OpzRelazione(rel), da, 0, New GeoCadutaMassi3D.FsImpatti, Nothing, Nothing, ber, Nothing, Nothing, Nothing)
    Dim nrel As String = Path.Combine(m_dir, "impatti.rtf")
    MideVan.Rel.GeneraRtf(rel, nrel, False)
    Dim testo As String = File.ReadAllText(nrel)
    Assert.Contains(String.Format("{0}, diametro {1}.", 9.9029.ToString("G5"), 0.4.ToString("G5")), testo)
    Assert.Contains(Math.Sqrt(2 * 4188.8 / (20000.0 * Math.PI * 0.04)).ToString("G5"), testo)
  End Sub

  ''' <summary>
  ''' Barriera di 3 montanti (2 moduli) sul versante piano: l'etichetta riunisce gli urti dei
  ''' due moduli, la relazione da' le componenti y e z della velocita' degli eventi.
  ''' </summary>
  <Fact>
  Public Sub Analisi_BarrieraDiDueModuli_EtichettaERelazione()
    Dim db As DBGeoMassi = Module1.g_db
    Assert.True(ImportaEsportaGlob.ApriFileAsc(db, VersanteAsc()))
    ZonaInAlto(db)
    db.zd2_di_nro(0) = 20
    db.ba3_aggiungi_barriera() : db.ba2_npt(0) = 0
    ' il primo modulo attraverso il versante a y = 150 m, il secondo scende in diagonale fino a y = 30 m
    db.ba3_aggiungi_punto(0, 1000, 15000) : db.ba3_aggiungi_punto(0, 5500, 15000) : db.ba3_aggiungi_punto(0, 10000, 3000)
    CalcoliGlob.calcola_traiettorie(db, Module1.g_ri, Nothing)
    Dim da As GeoCadutaMassi3D.DatiAnalisi = Module1.g_ri.cm2_da
    ' urti contro la barriera: l'ultimo evento delle traiettorie fermate da essa, su entrambi i moduli
    Dim urti As List(Of GeoCadutaMassi3D.DatiEvento) = Enumerable.Range(0, da.DatiTraiettorie.NumeroTraiettorie).Select(Function(i) da.DatiTraiettorie.Traiettoria(i)) _
      .Where(Function(tr) tr.Arresto = GeoCadutaMassi3D.TipoArresto.Barriera).Select(Function(tr) tr.Evento(tr.NumeroEventi - 1)).ToList()
    Assert.Equal(2, urti.Select(Function(u) u.IndiceA).Distinct().Count())
    Dim e As List(Of Double) = urti.Select(Function(u) u.EnergiaTr0).OrderBy(Function(v) v).ToList()
    Dim r As Double = 0.95 * (e.Count - 1), k As Integer = CInt(Math.Floor(r))
    Dim e95 As Double = e(k) + (r - k) * (e(Math.Min(k + 1, e.Count - 1)) - e(k))
    Dim testo As String = CStr(GetType(Disegni).GetMethod("d3D_testo_barriera_", BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, {db, Module1.g_ri, 0}))
    Assert.Contains(String.Format("Emax={0:N1} [kJ]", e.Last() / 1000), testo)
    Assert.Contains(String.Format("E0.95={0:N1} [kJ]", e95 / 1000), testo)

    ' tabella degli eventi: componenti y e z della velocita'
    Dim nrel As String = Path.Combine(m_dir, "relazione.rtf")
    MideVan.Rel.GeneraRtf(Relazione.rel_crea(), nrel, False)
    VerificaVelocitaEventi(File.ReadAllText(nrel), da)
  End Sub

End Class
