Imports System.IO
Imports MideVan
Imports LanviRia
Imports Xunit

''' <summary>
''' xUnit creates a new instance of the test class for each test, so the constructor and Dispose
''' wrap every test. The Module1 globals are rebuilt each time, and no test relies on what another
''' left behind.
''' </summary>
Public Class BatchTests
  Implements IDisposable

  ''' <summary>
  ''' Each instance gets its own temporary folder, named with a GUID in "N" format (32 hex digits,
  ''' no hyphens), so runs do not share files. Everything the tests write goes under it, and Dispose
  ''' removes it.
  ''' </summary>
  Private ReadOnly m_dir As String = Path.Combine(Path.GetTempPath(), "lanviria_" & Guid.NewGuid().ToString("N"))

  Public Sub New()
    ' The folder has to exist before anything is written into it, including the "prog" path given
    ' to EstDatiProgramma and the ASC and project files.
    Directory.CreateDirectory(m_dir)
    ' come Sub Main, fino al controllo d'avvio (livello Nullo: nessuna chiave)
    Module1.g_dp = New EstDatiProgramma(Path.Combine(m_dir, "prog"), Est.LivelloProtezione.Nullo, "IS GeoMassi Multi Shp", "gm", "gms", "gmsb", MideVan.VersioneIS,
                                        New MideVan03.Chiave.IndiceModulo() {MideVan03.Chiave.IndiceModulo.GeoMassiMultiShp}, App.DirettiveCompresse,
                                        New App.GeneraParametriDefault(AddressOf Module1Glob.GeneraParametriGlobaliDefault),
                                        New String() {"MitaRex", "MitaRex_Relazione", "MitaRex_Calcolo"}, Nothing, Nothing)
    ' Startup must succeed. Otherwise the test stops here instead of failing later on a global
    ' that was never set up.
    Assert.True(Module1.g_dp.AvvioProgramma())
    ' All three global databases are replaced with new instances and cleared at once. For g_ri the
    ' clearing call is db3_db_azzera, not db3_db_reset.
    Module1.g_dbms = New DBGeoMassiMultiShp : Module1.g_dbms.db3_db_reset()
    Module1.g_db = New DBGeoMassi : Module1.g_db.db3_db_reset()
    Module1.g_ri = New DBRisultati : Module1.g_ri.db3_db_azzera()
  End Sub

  Public Sub Dispose() Implements IDisposable.Dispose
    Try
      ' The delete is recursive, and any exception is swallowed so that cleanup can never turn a
      ' passed test into a failure.
      Directory.Delete(m_dir, True)
    Catch
    End Try
  End Sub

  ''' <summary>Versante piano inclinato (pendenza 1:2 verso nord) di 12 x 20 nodi a passo 10 m, in formato ASC.</summary>
  Private Function ScriviAsc() As String
    Dim nf As String = Path.Combine(m_dir, "versante.asc")
    Using w As New StreamWriter(nf)
      w.WriteLine("ncols 12") : w.WriteLine("nrows 20") : w.WriteLine("xllcorner 1000") : w.WriteLine("yllcorner 2000")
      w.WriteLine("cellsize 10") : w.WriteLine("NODATA_value -9999")
      ' Rows run from r = 19 down to 0 because an ASC grid lists the top (north) row first. Every
      ' cell holds r * 5: the first row written is 95 and the last is 0. Over a 10 m cell that is
      ' a rise of 5, the 1:2 slope. Invariant culture keeps the decimal separator a dot whatever
      ' the machine locale.
      For r As Integer = 19 To 0 Step -1
        w.WriteLine(String.Join(" ", Enumerable.Range(0, 12).Select(Function(c) (r * 5.0).ToString(Globalization.CultureInfo.InvariantCulture))))
      Next
    End Using
    Return nf
  End Function

  ''' <summary>Progetto di prova: il versante ASC e una zona di distacco lineare in alto con 5 massi.</summary>
  Private Function ScriviProgetto() As String
    Dim db As DBGeoMassi = Module1.g_db
    ' The file just written must load. The four db3_svuota_ calls then run on the loaded data
    ' before the single zone is set.
    Assert.True(ImportaEsportaGlob.ApriFileAsc(db, ScriviAsc()))
    db.db3_svuota_isoipse() : db.db3_svuota_barriere() : db.db3_svuota_boe() : db.db3_svuota_selezioni()
    db.zd2_nro = 1
    db.zd2_att(0) = True
    db.zd2_tipo(0) = Module1Glob.TipoDistacco.Segmento
    ' Both ends share y and z, so the segment lies level across the grid. It carries the 5 blocks
    ' set by zd2_di_nro.
    db.zd2_x0(0) = 4000 : db.zd2_y0(0) = 17000 : db.zd2_z0(0) = 8550
    db.zd2_x1(0) = 7000 : db.zd2_y1(0) = 17000 : db.zd2_z1(0) = 8550
    db.zd2_di_nro(0) = 5
    Dim nf As String = Path.Combine(m_dir, "prova.gms")
    ' The project is saved only after all edits, and the batch run is then pointed at this file
    ' through tl2_02_nfori.
    ApriSalvaGlob.file_salva(nf, db, False)
    Return nf
  End Function

  <Fact>
  Public Sub ElaborazioneInSerie_ScriveShapefileImmaginiERelazione()
    Dim nf As String = ScriviProgetto()
    Dim outf As String = Path.Combine(m_dir, "uscita")
    Directory.CreateDirectory(outf)
    With Module1.g_dbms
      ' The output options here fix the names asserted below. The "gm" prefix gives gm_path.shp,
      ' gm_Pstop.shp and gm_isoE.shp. The image name "img.jpg" becomes img_trmaxE.jpg,
      ' img_zr001.jpg and img_e.jpg.
      .tl2_tlsel = TipoLavoro.UnaZonaPerVolta
      .tl2_02_nfori = nf
      .tl2_02_outfol = outf
      .tl2_02_sacom = True : .tl2_02_sazdi = False
      .tl2_02_sfsav = True : .tl2_02_sfsnf = "gm"
      .tl2_02_resav = True : .tl2_02_resnf = "relazione"
      .tl2_02_imsav = True : .tl2_02_imsnf = "img.jpg" : .tl2_02_imnpx = 200
    End With
    ' il versante non ha piede: le traiettorie che ne escono restano attive, per immagini e shapefile
    Module1.g_dp.ParGlo(Module1Glob.eGruppo.Calcolo).ParBoolean(3) = False
    Dim reg As New Registro
    Calcoli.esegui_calcolo_tl2(reg)

    Assert.Empty(reg.Errori)
    ' One trajectory is expected for each of the zone's 5 blocks.
    Assert.Equal(5, Module1.g_ri.cm2_da.DatiTraiettorie.NumeroTraiettorie)
    Dim files As String() = Directory.GetFiles(outf, "*", SearchOption.AllDirectories)
    Assert.Contains(Path.Combine(outf, "gm_path.shp"), files)
    Assert.Contains(Path.Combine(outf, "gm_Pstop.shp"), files)
    ' isolinee dell'energia: un record (poligono) per ogni pezzo di isolinea
    Dim dt As GeoCadutaMassi3D.DatiTriangoli = Module1.g_ri.cm2_da.DatiTriangoli
    ' nl sums NumeroLinee over every energy iso-profile. The NotEqual check below stops an empty
    ' result from passing as 0 = 0.
    Dim nl As Integer = Enumerable.Range(0, dt.NumeroIsoProfiloEcin).Sum(Function(i) dt.IsoProfiloEcin(i).NumeroLinee)
    Dim shp As New LeggiShp : shp.Leggi(Path.Combine(outf, "gm_isoE.shp"), True, True)
    Assert.NotEqual(0, nl)
    Assert.Equal(nl, shp.RecuperaPolygonZ().Length)
    Assert.Contains(Path.Combine(outf, "img_trmaxE.jpg"), files)
    Assert.Contains(Path.Combine(outf, "img_zr001.jpg"), files)
    ' mappa delle quote: isoipse dal colore del minimo (a valle, in basso) a quello del massimo (a monte, in alto)
    Assert.Contains(Path.Combine(outf, "img_e.jpg"), files)
    ' The bitmap is disposed by Using, so the file is released before Dispose deletes the folder.
    Using bmp As New Drawing.Bitmap(Path.Combine(outf, "img_e.jpg"))
      Dim cmin As Drawing.Color = Module1.g_dp.ParGlo(0).ParColor(25), cmax As Drawing.Color = Module1.g_dp.ParGlo(0).ParColor(26)
      Dim px As Func(Of Integer, Drawing.Color) = Function(j) bmp.GetPixel(bmp.Width \ 6, j)
      Dim d As Func(Of Drawing.Color, Drawing.Color, Integer) = Function(a, b) Math.Abs(CInt(a.R) - b.R) + Math.Abs(CInt(a.G) - b.G) + Math.Abs(CInt(a.B) - b.B)
      ' righe non bianche della colonna, senza la cornice
      Dim linee As List(Of Integer) = Enumerable.Range(bmp.Height \ 20, bmp.Height * 9 \ 10).Where(Function(j) Math.Min(px(j).R, Math.Min(px(j).G, px(j).B)) < 200).ToList()
      Assert.InRange(linee.Count, 10, 40)
      ' Colour distance is the sum of the absolute R, G and B differences. The lowest dark row
      ' must be nearer cmin, and the highest nearer cmax.
      Assert.True(d(px(linee.Last()), cmin) < d(px(linee.Last()), cmax))
      Assert.True(d(px(linee.First()), cmax) < d(px(linee.First()), cmin))
    End Using
    Assert.StartsWith("{\rtf", File.ReadAllText(Path.Combine(outf, "relazione")))
    ' tabella degli eventi: componenti y e z della velocita'
    VerificaVelocitaEventi(File.ReadAllText(Path.Combine(outf, "relazione")), Module1.g_ri.cm2_da)
  End Sub

  ''' <summary>
  ''' Zone Z1 attiva, Z2 e Z3 no; calcolo di tutte le zone insieme e poi una per volta, solo le
  ''' attive: la seconda parte calcola la sola Z1.
  ''' </summary>
  <Fact>
  Public Sub ElaborazioneInSerie_UnaZonaPerVolta_SoloLeAttive()
    Dim nf As String = ScriviProgetto()
    Dim db As DBGeoMassi = Module1.g_db
    ' Zone 0 is copied into slots 1 and 2 before zd2_nro is raised to 3, so the three zones differ
    ' only in zd2_att.
    db.zd3_copia_zona(0, 1) : db.zd3_copia_zona(0, 2) : db.zd2_nro = 3
    db.zd2_att(1) = False : db.zd2_att(2) = False
    ApriSalvaGlob.file_salva(nf, db, False)
    With Module1.g_dbms
      .tl2_02_nfori = nf
      .tl2_02_outfol = m_dir
      .tl2_02_sacom = True : .tl2_02_sazdi = True : .tl2_02_sazdo = 1
      ' Shapefiles, report and images are turned off, so only the logged messages are checked.
      .tl2_02_sfsav = False : .tl2_02_resav = False : .tl2_02_imsav = False
    End With
    Dim reg As New Registro
    Calcoli.esegui_calcolo_tl2(reg)
    Assert.Empty(reg.Errori)
    ' Zone numbers in the messages start from 1, so zone index 0 appears as "1 di 3". The skipped
    ' zones must be logged in order.
    Assert.Equal({"Calcolo zona: 1 di 3"}, reg.Messaggi.Where(Function(m) m.StartsWith("Calcolo zona:")))
    Assert.Equal({"Tralascio zona: 2 di 3", "Tralascio zona: 3 di 3"}, reg.Messaggi.Where(Function(m) m.StartsWith("Tralascio zona:")))
  End Sub

  <Fact>
  Public Sub ElaborazioneInSerie_SenzaFileOrigine_SiFermaConMessaggio()
    ' The file does not exist. The run must log exactly one message and leave cm2_da unset,
    ' meaning no results were produced.
    Module1.g_dbms.tl2_02_nfori = Path.Combine(m_dir, "manca.gms")
    Module1.g_dbms.tl2_02_outfol = m_dir
    Dim reg As New Registro
    Calcoli.esegui_calcolo_tl2(reg)
    Assert.Single(reg.Messaggi)
    Assert.Null(Module1.g_ri.cm2_da)
  End Sub

  ''' <summary>Raccoglie i messaggi e gli errori dell'elaborazione.</summary>
  Private Class Registro
    Implements IMsgEsecuzione, IMsgAscoltatore, IErrAscoltatore
    ''' <summary>
    ''' Only the text is kept; the message type and error level are dropped.
    ''' </summary>
    Public ReadOnly Messaggi As New List(Of String)
    Public ReadOnly Errori As New List(Of String)
    ''' <summary>
    ''' Both properties return Me, so this one object receives both messages and errors.
    ''' </summary>
    Public ReadOnly Property MsgAscoltatore As IMsgAscoltatore Implements IMsgEsecuzione.MsgAscoltatore
      Get
        Return Me
      End Get
    End Property
    Public ReadOnly Property ErrAscoltatore As IErrAscoltatore Implements IMsgEsecuzione.ErrAscoltatore
      Get
        Return Me
      End Get
    End Property
    Public Sub Messaggio(ByVal testo As String, ByVal tipo As Msg.TipoMessaggio) Implements IMsgAscoltatore.Messaggio
      Messaggi.Add(testo)
    End Sub
    Public Sub Errore(ByVal testo As String, ByVal livello As Err.LivelloErrore) Implements IErrAscoltatore.Errore
      Errori.Add(testo)
    End Sub
  End Class

End Class
