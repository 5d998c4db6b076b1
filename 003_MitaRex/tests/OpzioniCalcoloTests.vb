Imports System.Globalization
Imports MideVan
Imports MitaRex
Imports Xunit

''' <summary>Opzioni di calcolo (categoria MitaRex_Calcolo) come le passa l'analisi al motore.</summary>
Partial Public Class LavoroTests

  <Fact>
  Public Sub OpzioniCalcolo_DurataMassimaDelleTraiettorie()
    Dim db As DBGeoMassi = Module1.g_db
    Assert.True(ImportaEsportaGlob.ApriFileAsc(db, VersanteAsc()))
    ZonaInAlto(db)
    CalcoliGlob.calcola_traiettorie(db, Module1.g_ri, Nothing)
    Assert.True(Module1.g_ri.cm2_da.TempoMassimo(False) > 1.0)
    ' Strumenti > Opzioni calcolo: "Massima durata possibile per una traiettoria" 1 s
    Module1.g_dp.ParGlo(Module1Glob.eGruppo.Calcolo).ParDouble(1) = 1.0
    CalcoliGlob.calcola_traiettorie(db, Module1.g_ri, Nothing)
    Assert.InRange(Module1.g_ri.cm2_da.TempoMassimo(False), 0.98, 1.0)
    Assert.Equal(GeoCadutaMassi3D.TipoArresto.TempoMassimo, Module1.g_ri.cm2_da.DatiTraiettorie.Traiettoria(0).Arresto)
  End Sub

  <Fact>
  Public Sub OpzioniCalcolo_BucaETraiettorieFuoriCampo()
    Dim db As DBGeoMassi = Module1.g_db
    ' piano di 20 x 20 m con una buca di 30 cm al centro (10, 10 m); nessuna resistenza al rotolamento
    Dim r As New List(Of String) From {"ncols 21", "nrows 21", "xllcorner 0", "yllcorner 0", "cellsize 1"}
    For i As Integer = 20 To 0 Step -1
      r.Add(String.Join(" ", Enumerable.Range(0, 21).Select(Function(c) If(c = 10 AndAlso i = 10, "0", "0.3"))))
    Next
    Assert.True(ImportaEsportaGlob.ApriFileAsc(db, Scrivi("buca.asc", r)))
    ZonaInAlto(db)
    db.te2_de(0) = 0 : db.te2_de_sdev(0) = 0
    db.zd2_tipo(0) = Module1Glob.TipoDistacco.Punto
    db.zd2_x0(0) = 1020 : db.zd2_y0(0) = 1005 : db.zd2_z0(0) = 30
    db.zd2_di_nro(0) = 1
    ' lanciato a 10 m/s esce dal campo: la traiettoria e' disattivata
    CalcoliGlob.calcola_traiettorie(db, Module1.g_ri, Nothing)
    Assert.Equal(GeoCadutaMassi3D.TipoArresto.FuoriVersante, Module1.g_ri.cm2_da.DatiTraiettorie.Traiettoria(0).Arresto)
    Assert.True(Module1.g_ri.cm2_da.DatiTraiettorie.Traiettoria(0).Disattiva)
    ' e non entra in alcuna statistica: nessun triangolo del suo percorso la conta
    Assert.True(Module1.g_ri.cm2_da.DatiTraiettorie.Traiettoria(0).NumeroEventi > 1)
    Assert.Equal(0.0, Module1.g_ri.cm2_da.DatiTriangoli.ProMaxNumTr)
    ' lasciato fermo rotola nella buca, avanti e indietro: si ferma quando gli ultimi eventi
    ' (4, poi 10) stanno entro 20 cm e ciascuno entro 0.1 s dal precedente
    db.zd2_di_vely(0) = 0 : db.zd2_di_velx_sdev(0) = 0
    Dim tfe As New List(Of Double)
    For Each ne As Integer In {4, 10}
      Module1.g_dp.ParGlo(Module1Glob.eGruppo.Calcolo).ParInteger(2) = ne
      CalcoliGlob.calcola_traiettorie(db, Module1.g_ri, Nothing)
      Dim tr As GeoCadutaMassi3D.DatiTraiettoria = Module1.g_ri.cm2_da.DatiTraiettorie.Traiettoria(0)
      Assert.Equal(GeoCadutaMassi3D.TipoArresto.VelocitaNulla, tr.Arresto)
      Assert.False(tr.Disattiva)
      For k As Integer = tr.NumeroEventi - ne - 1 To tr.NumeroEventi - 2
        Assert.InRange(tr.Evento(k + 1).Tempo - tr.Evento(k).Tempo, 0.0, 0.1)
        Assert.InRange(Math.Sqrt((tr.Evento(k).Punto.x - 1000) ^ 2 + (tr.Evento(k).Punto.y - 1000) ^ 2), 0.0, 20.0)
      Next
      tfe.Add(Module1.g_ri.cm2_da.TempoTraiettoria(0))
    Next
    Assert.True(tfe(1) > tfe(0) + 1.0)
  End Sub

End Class
