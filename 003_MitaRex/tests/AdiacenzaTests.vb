Imports MideVan
Imports MitaRex
Imports Xunit

''' <summary>Adiacenza della mesh data dall'analisi, come la chiedono "Eleva" e l'infittimento dei rilevati.</summary>
Partial Public Class LavoroTests

  <Fact>
  Public Sub Analisi_AdiacenzaDellaMesh_ElevaRilevato()
    Dim db As DBGeoMassi = Module1.g_db
    Assert.True(ImportaEsportaGlob.ApriFileAsc(db, VersanteAsc()))
    ZonaInAlto(db)
    Assert.NotEqual(0, db.ve2_adi)
    CalcoliGlob.calcola_traiettorie(db, Module1.g_ri, Nothing)
    ' senza rilevato i massi scendono oltre y = 140 m, sempre sul piano (quota y / 2)
    Assert.All(Enumerable.Range(0, 5), Sub(i) Assert.True(Fine(i).y < 14000 AndAlso SulRilevato(i) = 0))
    Assert.Equal(0, db.ve2_adi)
    AdiacenzaCoerente(db)
    Assert.Equal(2 * 11 + 2 * 19, Enumerable.Range(0, db.ve2_nind).Count(Function(k) db.ve3_adi_tri_(k \ 3, k Mod 3) < 0))

    ' rilevato alto 4 m attraverso il versante a y = 152 m (quota 76 m), poi "Eleva" come c_rpa_rver_Click
    db.rp3_aggiungi_rilevato()
    db.rp2_rht(0) = 400 : db.rp2_npt(0) = 2
    db.rp2_xi(0, 0) = 1000 : db.rp2_yi(0, 0) = 15200 : db.rp2_zi(0, 0) = 7600
    db.rp2_xi(0, 1) = 10000 : db.rp2_yi(0, 1) = 15200 : db.rp2_zi(0, 1) = 7600
    Assert.Equal(0, db.rp3_infittisci_tri_rilevato_(0, Module1.g_dp.ParGlo(0).ParDouble(2), Module1.g_dp.ParGlo(0).ParDouble(3)))
    db.rp3_trasla_vertici_su_rilevato(0)
    ' i vertici sotto la cresta (y = 150 m, quota 75 m) salgono alla cresta: 76 + 4 m
    Dim sotto As IEnumerable(Of Integer) = Enumerable.Range(0, db.ve2_nro).Where(Function(i) db.ve2_y(i) = 15000 AndAlso db.ve2_x(i) >= 1000 AndAlso db.ve2_x(i) <= 10000)
    Assert.Equal(10, sotto.Count)
    Assert.All(sotto, Sub(i) Assert.Equal(8000.0, db.ve2_z(i)))
    ' e l'analisi seguente ne tiene conto: i massi urtano il rilevato e vi si fermano o ne sono deviati
    CalcoliGlob.calcola_traiettorie(db, Module1.g_ri, Nothing)
    Assert.All(Enumerable.Range(0, 5), Sub(i) Assert.True(SulRilevato(i) > 0))
  End Sub

  ''' <summary>
  ''' Dividere un triangolo interno e poi il lato che il suo vicino (oltre il lato 1) ha in comune
  ''' con esso lascia una mesh coerente che copre ancora il versante di 110 x 190 m, senza
  ''' sovrapposizioni.
  ''' </summary>
  <Fact>
  Public Sub Mesh_DividiTriangoloPoiLatoDelVicino()
    Dim db As DBGeoMassi = Module1.g_db
    ZonaInAlto(db)
    Assert.True(ImportaEsportaGlob.ApriFileAsc(db, VersanteAsc()))
    ' l'analisi calcola l'adiacenza della mesh
    CalcoliGlob.calcola_traiettorie(db, Module1.g_ri, Nothing)
    Dim it As Integer = Enumerable.Range(0, db.ve2_nind \ 3).First(Function(t) db.ve2_adi0t(t) >= 0 AndAlso db.ve2_adi1t(t) >= 0 AndAlso db.ve2_adi2t(t) >= 0)
    Dim iv As Integer = db.ve2_adi1t(it), lv As Integer = db.ve2_adi1l(it)
    Assert.Equal(0, db.db3_dividi_triangolo(it))
    Dim t1, t2, t3 As Integer
    Assert.Equal(0, db.db3_dividi_lato(iv, lv, t1, t2, t3))
    AdiacenzaCoerente(db)
    Dim area As Func(Of Integer, Double) = Function(t) Math.Abs((db.ve2_x(db.ve2_ind(3 * t + 1)) - db.ve2_x(db.ve2_ind(3 * t))) * (db.ve2_y(db.ve2_ind(3 * t + 2)) - db.ve2_y(db.ve2_ind(3 * t))) -
                                                                (db.ve2_x(db.ve2_ind(3 * t + 2)) - db.ve2_x(db.ve2_ind(3 * t))) * (db.ve2_y(db.ve2_ind(3 * t + 1)) - db.ve2_y(db.ve2_ind(3 * t)))) / 2
    Assert.Equal(11000.0 * 19000.0, Enumerable.Range(0, db.ve2_nind \ 3).Sum(area), 3)
  End Sub

  ''' <summary>Un montante inserito fra due montanti sul versante ricorda il triangolo su cui sta e prende la quota media.</summary>
  <Fact>
  Public Sub Barriera_InserisciMontante_TriangoloEAltezza()
    Dim db As DBGeoMassi = Module1.g_db
    Assert.True(ImportaEsportaGlob.ApriFileAsc(db, VersanteAsc()))
    ZonaInAlto(db)
    db.ba3_aggiungi_barriera() : db.ba2_npt(0) = 0
    db.ba3_aggiungi_punto(0, 3000, 10000) : db.ba3_aggiungi_punto(0, 7000, 10000)
    Dim x, y, z As Double
    Assert.True(db.ba3_base_barriera_(0, 0, x, y, z) AndAlso db.ba3_base_barriera_(0, 1, x, y, z))
    Assert.Equal(0, db.db3_inserisci_punto_barriera(0, 1, True))
    Dim it As Integer
    Assert.True(db.ve3_interseca_versante_(5000, 10000, z, it))
    Assert.Equal(it, db.ba2_ti(0, 1))
    Assert.Equal(400.0, db.ba2_hi(0, 1), 6)
  End Sub

  ' ogni lato ha il triangolo oltre di esso (e quel lato rimanda indietro) o -1 sul bordo
  Private Sub AdiacenzaCoerente(ByVal db As DBGeoMassi)
    For it As Integer = 0 To db.ve2_nind \ 3 - 1
      For il As Integer = 0 To 2
        Dim ia As Integer = db.ve3_adi_tri_(it, il)
        If ia < 0 Then Continue For
        Assert.Equal(it, db.ve3_adi_tri_(ia, db.ve3_adi_lat_(it, il)))
        Assert.Equal(db.ve2_ind(3 * it + il), db.ve2_ind(3 * ia + (db.ve3_adi_lat_(it, il) + 1) Mod 3))
      Next
    Next
  End Sub

  Private Function Fine(ByVal itr As Integer) As G3dPunto
    Dim tr As GeoCadutaMassi3D.DatiTraiettoria = Module1.g_ri.cm2_da.DatiTraiettorie.Traiettoria(itr)
    Return tr.Evento(tr.NumeroEventi - 1).Punto
  End Function

  ' eventi della traiettoria piu' di 1 m sopra il piano inclinato
  Private Function SulRilevato(ByVal itr As Integer) As Integer
    Dim tr As GeoCadutaMassi3D.DatiTraiettoria = Module1.g_ri.cm2_da.DatiTraiettorie.Traiettoria(itr)
    Return Enumerable.Range(0, tr.NumeroEventi).Count(Function(k) tr.Evento(k).Punto.z > tr.Evento(k).Punto.y / 2 + 100)
  End Function

End Class
