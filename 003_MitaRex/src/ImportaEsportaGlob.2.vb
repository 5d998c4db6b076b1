' Turns geometry held in a DBGeoMassi store into shapefiles, and turns barriers into 2D profile
' segments measured along a polyline. CreaBarriera2D walks each segment of one barrier. It
' intersects the barrier's base and top traces with the vertical plane of each polyline segment,
' then turns each hit into a distance along the line plus a height. EsportaDatiShpSingolo writes
' triangles, trajectories and iso-lines into one file, scaling by 0.01 and shifting by the grid
' origin that gr2_orda selects. EsportaDatiShpDatiMulti writes up to three files named from one
' root, reporting bilingual progress through the listener. After each save the writer is released
' and a garbage collection is forced.
Option Compare Text

Imports Microsoft.VisualBasic
Imports System
Imports System.Environment
Imports System.IO
Imports System.Collections.Generic
Imports System.Linq
Imports System.Reflection

Imports MideVan
Imports MideVan.ScriviShp
Imports MideVan.LeggiShp
Imports MideVan.LeggiDxf
Imports MitaRex.Module1Glob
Imports System.Data.OleDb
Imports System.Math

Imports MideVan.ImportaCsv

Partial Module ImportaEsportaGlob

  ''' <summary>
  ''' Returns Nothing when the polyline has fewer than two points. Otherwise it returns an array,
  ''' possibly empty, with one entry for each barrier segment that crosses a polyline segment inside
  ''' its extent.
  ''' </summary>
  Private Function CreaBarriera2D(ByVal db As DBGeoMassi, ByVal ibr As Integer, ByVal pi As MideVan.G3dPunto()) As MideVan.GeoMassi.EstGeoMassiDatiBarriera2D()
    If pi.Length < 2 Then Return Nothing
    Dim lb As New List(Of MideVan.GeoMassi.EstGeoMassiDatiBarriera2D)

    Dim i0 As Integer = 0

    Dim iv As Integer
    Dim xbi, xis, ybi, yis, zbi, zis, xbp, xsp, ybp, ysp, zbp, zsp As Double
    Dim pib, pis, pbp, psp As MideVan.G3dPunto
    ' Visits each segment of barrier ibr. There are ba2_npt(ibr) points, so there are ba2_npt(ibr)
    ' - 1 segments.
    For iv = i0 To db.ba2_npt(ibr) - 2
      db.ba3_base_barriera_(ibr, iv, xbi, ybi, zbi, xis, yis, zis)
      ' The top-point variables are seeded with the base coordinates before they are passed to
      ' ba3_sommita_barriera.
      xbp = xbi
      ybp = ybi
      zbp = zbi
      xsp = xis
      ysp = yis
      zsp = zis
      db.ba3_sommita_barriera(ibr, iv, xbp, ybp, zbp, xsp, ysp, zsp)
      pib = New G3dPunto(xbi, ybi, zbi)
      pis = New G3dPunto(xis, yis, zis)
      pbp = New G3dPunto(xbp, ybp, zbp)
      psp = New G3dPunto(xsp, ysp, zsp)

      Dim lin As G3dVettore
      Dim v1I As MideVan.G3dVettore
      Dim ipab, ipas As Integer
      Dim intI, intP As MideVan.G3dPunto
      ' d is the distance along the polyline from pi(0) to pi(ip). It restarts at zero for every
      ' barrier segment because the inner loop walks the whole polyline again.
      Dim d As Double = 0.0
      For ip = 0 To pi.Length - 2
        'Cerco l'intersezione delle tracce delle barriere con il piano della linea
        lin = New G3dVettore(pi(ip), pi(ip + 1))
        ' A segment whose squared length is at most 1e-6 (length at most 0.001) has no usable
        ' direction. Its length is still added to d so that later distances stay correct.
        If lin.Modulo2 <= 0.000001 Then
          d += G3d.DistanzaPuntoPunto(pi(ip), pi(ip + 1))
          Continue For
        End If
        ' Turning the segment by a quarter turn about the z axis gives a horizontal normal. The
        ' plane through pi(ip) with that normal is the vertical plane containing the segment. Both
        ' vectors are then made unit length, so later dot products with lin are true lengths.
        v1I = lin.Ruotato(1.5707963267948966, G3dVettore.VersoreKz)
        lin.Versore()
        v1I.Versore()
        ' Only a return of 1 counts as a hit. If either the base trace (pib–pis) or the top trace
        ' (pbp–psp) fails to cross the plane, this polyline segment is skipped.
        ipab = G3d.IntersecaSegmentoPiano(pib, pis, pi(ip), v1I, intI)
        If ipab <> 1 Then
          d += G3d.DistanzaPuntoPunto(pi(ip), pi(ip + 1))
          Continue For
        End If
        ipas = G3d.IntersecaSegmentoPiano(pbp, psp, pi(ip), v1I, intP)
        If ipas <> 1 Then
          d += G3d.DistanzaPuntoPunto(pi(ip), pi(ip + 1))
          Continue For
        End If

        Dim dab0, das0, dab1, das1 As Double
        ' Each crossing point is tested against the planes normal to the segment at its two ends.
        ' Values of opposite sign, such as 2 and -3 giving a product of -6, place the point
        ' strictly between the ends. A product of zero or more rejects it.
        dab0 = G3d.PosizionePuntoPiano(intI, pi(ip), lin)
        dab1 = G3d.PosizionePuntoPiano(intI, pi(ip + 1), lin)
        das0 = G3d.PosizionePuntoPiano(intP, pi(ip), lin)
        das1 = G3d.PosizionePuntoPiano(intP, pi(ip + 1), lin)

        'Se entrambe le codizioni sono vere, si tratta proprio dell'intersezione
        If (dab0 * dab1 < 0) AndAlso (das0 * das1 < 0) Then
          Dim bg As MideVan.GeoMassi.EstGeoMassiDatiBarriera2D = CreaBarriera2DBase(db, ibr)
          ' The distance is d plus the projection of the offset onto the unit direction. For
          ' example, with d = 10 and a projection of 3.5, X0 is 13.5. Z keeps the crossing point's
          ' own height.
          bg.X0 = d + (intI - pi(ip)) * lin
          bg.Z0 = intI.z
          bg.X1 = d + (intP - pi(ip)) * lin
          bg.Z1 = intP.z
          lb.Add(bg)
        End If
        ' Moves the distance on by this segment's length, whether or not a barrier was added.
        d += G3d.DistanzaPuntoPunto(pi(ip), pi(ip + 1))
      Next
    Next

    Return lb.ToArray
  End Function


  ''' <summary>
  ''' Builds one shapefile. Triangles and trajectories are written only when tra is set and
  ''' trajectory data exist. Iso-lines are written only when iso is set and triangle data exist. The
  ''' record layout is an "id" text field and a numeric field named by es2_shp_ncene (width 14, 6
  ''' decimals).
  ''' </summary>
  Friend Sub EsportaDatiShpSingolo(ByVal db As DBGeoMassi, ByVal dr As DBRisultati, ByVal tra As Boolean, ByVal iso As Boolean, ByVal nf As String)
    Dim shpi As New MideVan.ScriviShp()
    shpi.AggiungiCampoString("id", 10)
    shpi.AggiungiCampoDouble(db.es2_shp_ncene, 14, 6)

    If tra AndAlso (dr.cm2_da.DatiTraiettorie IsNot Nothing) Then
      'i triangoli
      Dim ie As Integer
      Dim ivt0, ivt1, ivt2 As MideVan.G3dPunto
      Dim lv As G3dPolilinea
      ' ve2_ind holds vertex indices in triples, so triangle number ie \ 3 uses entries ie, ie+1
      ' and ie+2.
      For ie = 0 To db.ve2_nind - 1 Step 3
        ' Triangles whose profile has NumFe of zero or less are left out.
        If dr.cm2_da.DatiTriangoli.TriangoloProfilo(ie \ 3).NumFe <= 0 Then Continue For
        ivt0 = db.ve3_punto_(db.ve2_ind(ie), 0.01)
        ivt1 = db.ve3_punto_(db.ve2_ind(ie + 1), 0.01)
        ivt2 = db.ve3_punto_(db.ve2_ind(ie + 2), 0.01)
        ' Points are shifted by the grid's lower-left or minimum corner, depending on the data
        ' source. For any other source they stay unshifted.
        If db.gr2_orda = OrigineDati.DaASC Then
          ivt0.Somma(db.gr2_asc_xlco, db.gr2_asc_ylco, 0.0)
          ivt1.Somma(db.gr2_asc_xlco, db.gr2_asc_ylco, 0.0)
          ivt2.Somma(db.gr2_asc_xlco, db.gr2_asc_ylco, 0.0)
        ElseIf db.gr2_orda = OrigineDati.DaXYZ Then
          ivt0.Somma(db.gr2_xyz_xmin, db.gr2_xyz_ymin, 0.0)
          ivt1.Somma(db.gr2_xyz_xmin, db.gr2_xyz_ymin, 0.0)
          ivt2.Somma(db.gr2_xyz_xmin, db.gr2_xyz_ymin, 0.0)
        End If
        ' The fourth vertex repeats the first, which closes the ring.
        lv = New G3dPolilinea(4)
        lv.Vertice(0) = ivt0
        lv.Vertice(1) = ivt1
        lv.Vertice(2) = ivt2
        lv.Vertice(3) = ivt0
        shpi.AggiungiPolygonZ(lv, Nothing, Nothing)
      Next

      'le traiettorie
      Dim itr As Integer
      Dim tr As G3dPolilinea
      Dim emx As Double
      Dim iv As Integer
      For itr = 0 To dr.cm2_da.DatiTraiettorie.NumeroTraiettorie - 1
        tr = dr.cm2_da.LineaTraiettoria(itr, 0.1, 10)
        For iv = 0 To tr.NumVertici - 1
          ' Trajectory coordinates are scaled by 0.01 and then shifted exactly as the triangles
          ' are, so the layers line up.
          tr.Vertice(iv) = New G3dPunto(tr.Vertice(iv).x * 0.01, tr.Vertice(iv).y * 0.01, tr.Vertice(iv).z * 0.01)
          If db.gr2_orda = OrigineDati.DaASC Then
            tr.Vertice(iv) = tr.Vertice(iv).Traslato(db.gr2_asc_xlco, db.gr2_asc_ylco, 0.0)
          ElseIf db.gr2_orda = OrigineDati.DaXYZ Then
            tr.Vertice(iv) = tr.Vertice(iv).Traslato(db.gr2_xyz_xmin, db.gr2_xyz_ymin, 0.0)
          End If
        Next
        ' The stored value is divided by 1000, so 2500 becomes 2.5.
        emx = dr.cm2_da.TraiettoriaEmax(itr) / 1000.0
        shpi.AggiungiPolyLineZ(tr, String.Format("tr{0}", itr + 1), emx)
      Next
    End If

    If iso AndAlso dr.cm2_da.DatiTriangoli IsNot Nothing Then
      'le isolinee
      Dim il, il1 As Integer
      Dim lineaIso As G3dPolilinea
      Dim liv As Double
      Dim iv As Integer
      For il = 0 To dr.cm2_da.DatiTriangoli.NumeroIsoProfiloEcin - 1
        For il1 = 0 To dr.cm2_da.DatiTriangoli.IsoProfiloEcin(il).NumeroLinee - 1
          ' Works on a clone so the isolines kept in DatiTriangoli are not rescaled.
          lineaIso = dr.cm2_da.DatiTriangoli.IsoProfiloEcin(il).Linea(il1).Clone
          For iv = 0 To lineaIso.NumVertici - 1
            Dim punto As MideVan.G3dPunto = lineaIso.Vertice(iv)
            punto.Moltiplica(0.01)
            If (db.gr2_orda = OrigineDati.DaASC) Then
              punto = punto.Traslato(db.gr2_asc_xlco, db.gr2_asc_ylco, 0.0)
            ElseIf (db.gr2_orda = OrigineDati.DaXYZ) Then
              punto = punto.Traslato(db.gr2_xyz_xmin, db.gr2_xyz_ymin, 0.0)
            End If
            ' The scaled and shifted point is stored back into the cloned line.
            lineaIso.Vertice(iv) = punto
          Next
          ' Each line in iso level il gets the name iso{il+1} and the level divided by 1000.
          liv = dr.cm2_da.DatiTriangoli.IsoProfiloEcin(il).Livello / 1000.0
          shpi.AggiungiPolyLineZ(lineaIso, String.Format("iso{0}", il + 1), liv)
        Next
      Next
    End If

    ' The writer is released and a collection is forced straight after saving, once the file is
    ' written.
    shpi.Salva(nf)
    shpi = Nothing
    GC.Collect()
    GC.WaitForPendingFinalizers()

  End Sub

  ''' <summary>
  ''' Writes each enabled layer to its own file. The messages are English when CodiceLingua equals
  ''' "en" ignoring case, and Italian otherwise. DoEvents after each message lets the UI show
  ''' progress during long loops.
  ''' </summary>
  Friend Sub EsportaDatiShpDatiMulti(ByVal db As DBGeoMassi, ByVal nf As String, ByVal ies As MideVan.IMsgAscoltatore)
    ' The extension is kept so that each layer's suffix can go before it.
    Dim v As String = Path.GetExtension(nf)

    If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
      ies.Messaggio("*** BEGIN EXPORT ***", MideVan.Msg.TipoMessaggio.Istruzione)
      ies.Messaggio(String.Format(" - file root name = {0}", nf), MideVan.Msg.TipoMessaggio.Istruzione)
    Else
      ies.Messaggio("*** AVVIO ESPORTAZIONE ***", MideVan.Msg.TipoMessaggio.Istruzione)
      ies.Messaggio(String.Format(" - radice del nome file = {0}", nf), MideVan.Msg.TipoMessaggio.Istruzione)
    End If
    Application.DoEvents()

    Dim ie As Integer
    Dim shpi As MideVan.ScriviShp
    Dim nome As String

    'Triangoli
    If db.es2_shp_d_getrp Then
      If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
        ies.Messaggio(" - EXPORTING TRIANGLES", MideVan.Msg.TipoMessaggio.Istruzione)
      Else
        ies.Messaggio(" - ESPORTO TRIANGOLI", MideVan.Msg.TipoMessaggio.Istruzione)
      End If
      Application.DoEvents()

      ' The name is the root without its extension, then "_", the layer suffix, then the
      ' extension. For example, "out.shp" with suffix "trp" gives "out_trp.shp", and "out" with no
      ' extension gives "out_trp".
      Dim snf As String = nf
      If v.Length > 0 Then
        snf = nf.Substring(0, nf.Length - v.Length)
      End If
      snf = String.Concat(snf, "_", db.es2_shp_d_pftrp, v)
      shpi = New MideVan.ScriviShp()
      shpi.AggiungiCampoString("id", 10)
      Dim ivt0, ivt1, ivt2 As MideVan.G3dPunto
      Dim lv As G3dPolilinea
      For ie = 0 To db.ve2_nind - 1 Step 3
        ' Reports progress once every 1000 triangles: on triangle 1, 1001, 2001 and so on.
        If (ie \ 3) Mod 1000 = 0 Then
          If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ies.Messaggio(String.Format(" - processing triangle {0} of {1}", (ie \ 3) + 1, db.ve2_nind \ 3), MideVan.Msg.TipoMessaggio.Istruzione)
          Else
            ies.Messaggio(String.Format(" - elaboro triangolo {0} di {1}", (ie \ 3) + 1, db.ve2_nind \ 3), MideVan.Msg.TipoMessaggio.Istruzione)
          End If
          Application.DoEvents()
        End If
        ' Unlike the single export, vertices are read without a scale factor and each one is
        ' converted through EsportaShpPunto.
        ivt0 = db.ve3_punto_(db.ve2_ind(ie))
        ivt0 = EsportaShpPunto(db, ivt0.x, ivt0.y, ivt0.z)
        ivt1 = db.ve3_punto_(db.ve2_ind(ie + 1))
        ivt1 = EsportaShpPunto(db, ivt1.x, ivt1.y, ivt1.z)
        ivt2 = db.ve3_punto_(db.ve2_ind(ie + 2))
        ivt2 = EsportaShpPunto(db, ivt2.x, ivt2.y, ivt2.z)
        lv = New G3dPolilinea(4)
        lv.Vertice(0) = ivt0
        lv.Vertice(1) = ivt1
        lv.Vertice(2) = ivt2
        lv.Vertice(3) = ivt0
        ' Triangle names are 1-based and follow the index triple, so tr1 is entries 0–2.
        nome = String.Format("tr{0}", (ie \ 3) + 1)
        shpi.AggiungiPolygonZ(lv, nome)
      Next
      If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
        ies.Messaggio(String.Format("   Processed {0} triangles out of {1}.", db.ve2_nind \ 3, db.ve2_nind \ 3), MideVan.Msg.TipoMessaggio.Istruzione)
      Else
        ies.Messaggio(String.Format("   Processati {0} triangoli su {1}.", db.ve2_nind \ 3, db.ve2_nind \ 3), MideVan.Msg.TipoMessaggio.Istruzione)
      End If
      Application.DoEvents()

      shpi.Salva(snf)
      If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
        ies.Messaggio(String.Format(" - SAVED IN {0}", snf), MideVan.Msg.TipoMessaggio.Comunicazione)
      Else
        ies.Messaggio(String.Format(" - SALVATO IN {0}", snf), MideVan.Msg.TipoMessaggio.Comunicazione)
      End If
      Application.DoEvents()
      shpi = Nothing
      GC.Collect()
      GC.WaitForPendingFinalizers()
    End If

    'Piani verticali
    If db.es2_shp_d_gel2d AndAlso db.se2_l2d_nro > 0 Then
      If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
        ies.Messaggio(" - EXPORTING TRACES OF VERTICAL PLANES", MideVan.Msg.TipoMessaggio.Istruzione)
      Else
        ies.Messaggio(" - ESPORTO TRACCE PIANI VERTICALI", MideVan.Msg.TipoMessaggio.Istruzione)
      End If
      Application.DoEvents()

      Dim snf As String = nf
      If v.Length > 0 Then
        snf = nf.Substring(0, nf.Length - v.Length)
      End If
      snf = String.Concat(snf, "_", db.es2_shp_d_pfl2d, v)
      shpi = New MideVan.ScriviShp()
      ' Each trace record fills the "id" field with l2d{n} and the "name" field with its
      ' description.
      shpi.AggiungiCampoString("id", 10)
      shpi.AggiungiCampoString("name", 32)
      Dim iv As Integer
      Dim x, y, z As Double
      Dim lj As G3dPolilinea
      Dim desc As String
      For ie = 0 To db.se2_l2d_nro - 1
        ' Reports progress once every 10 traces.
        If ie Mod 10 = 0 Then
          If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ies.Messaggio(String.Format(" - processing trace {0} of {1}", ie + 1, db.se2_l2d_nro), MideVan.Msg.TipoMessaggio.Istruzione)
          Else
            ies.Messaggio(String.Format(" - elaboro traccia {0} di {1}", ie + 1, db.se2_l2d_nro), MideVan.Msg.TipoMessaggio.Istruzione)
          End If
          Application.DoEvents()
        End If
        ' A trace with fewer than two vertices cannot form a line. It is skipped, but its number
        ' is still used up, so the names keep the gap.
        If db.se2_l2d_nve(ie) < 2 Then Continue For
        lj = New G3dPolilinea(db.se2_l2d_nve(ie))
        For iv = 0 To db.se2_l2d_nve(ie) - 1
          x = db.se2_l2d_xver(ie, iv)
          y = db.se2_l2d_yver(ie, iv)
          ' Traces are flat, so z is fixed at zero before conversion.
          z = 0.0
          lj.Vertice(iv) = EsportaShpPunto(db, x, y, z)
        Next
        nome = String.Format("l2d{0}", ie + 1)
        desc = db.se2_l2d_desc(ie)
        shpi.AggiungiPolyLineZ(lj, nome, desc)
      Next
      If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
        ies.Messaggio(String.Format("   Processed {0} traces out of {1}.", db.se2_l2d_nro, db.se2_l2d_nro), MideVan.Msg.TipoMessaggio.Istruzione)
      Else
        ies.Messaggio(String.Format("   Processate {0} tracce su {1}.", db.se2_l2d_nro, db.se2_l2d_nro), MideVan.Msg.TipoMessaggio.Istruzione)
      End If
      Application.DoEvents()

      shpi.Salva(snf)
      If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
        ies.Messaggio(String.Format(" - SAVED IN {0}", snf), MideVan.Msg.TipoMessaggio.Comunicazione)
      Else
        ies.Messaggio(String.Format(" - SALVATO IN {0}", snf), MideVan.Msg.TipoMessaggio.Comunicazione)
      End If
      Application.DoEvents()
      shpi = Nothing
      GC.Collect()
      GC.WaitForPendingFinalizers()
    End If

    'Cilindri verticali
    If db.es2_shp_d_gea2d AndAlso db.se2_a2d_nro > 0 Then
      If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
        ies.Messaggio(" - EXPORTING VERTICAL POLYGONS", MideVan.Msg.TipoMessaggio.Istruzione)
      Else
        ies.Messaggio(" - ESPORTO POLIGONI DEI CILINDRI VERTICALI", MideVan.Msg.TipoMessaggio.Istruzione)
      End If
      Application.DoEvents()

      Dim snf As String = nf
      If v.Length > 0 Then
        snf = nf.Substring(0, nf.Length - v.Length)
      End If
      snf = String.Concat(snf, "_", db.es2_shp_d_pfa2d, v)
      shpi = New MideVan.ScriviShp()
      shpi.AggiungiCampoString("id", 10)
      shpi.AggiungiCampoString("name", 32)
      Dim iv As Integer
      Dim x, y, z As Double
      Dim lj As G3dPolilinea
      Dim desc As String
      For ie = 0 To db.se2_a2d_nro - 1
        If ie Mod 10 = 0 Then
          If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ies.Messaggio(String.Format(" - processing polygon {0} of {1}", ie + 1, db.se2_a2d_nro), MideVan.Msg.TipoMessaggio.Istruzione)
          Else
            ies.Messaggio(String.Format(" - elaboro poligono {0} di {1}", ie + 1, db.se2_a2d_nro), MideVan.Msg.TipoMessaggio.Istruzione)
          End If
          Application.DoEvents()
        End If
        ' A polygon needs at least three vertices. The ring gets one extra slot so the last vertex
        ' can repeat the first.
        If db.se2_a2d_nve(ie) < 3 Then Continue For
        lj = New G3dPolilinea(db.se2_a2d_nve(ie) + 1)
        For iv = 0 To db.se2_a2d_nve(ie) - 1
          x = db.se2_a2d_xver(ie, iv)
          y = db.se2_a2d_yver(ie, iv)
          z = 0.0
          lj.Vertice(iv) = EsportaShpPunto(db, x, y, z)
        Next
        ' Closes the ring by copying vertex 0 into the extra last slot.
        lj.Vertice(db.se2_a2d_nve(ie)) = lj.Vertice(0)
        nome = String.Format("a2d{0}", ie + 1)
        desc = db.se2_a2d_desc(ie)
        shpi.AggiungiPolygonZ(lj, nome, desc)
      Next
      If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
        ies.Messaggio(String.Format("   Processed {0} polygons out of {1}.", db.se2_a2d_nro, db.se2_a2d_nro), MideVan.Msg.TipoMessaggio.Istruzione)
      Else
        ies.Messaggio(String.Format("   Processati {0} poligoni su {1}.", db.se2_a2d_nro, db.se2_a2d_nro), MideVan.Msg.TipoMessaggio.Istruzione)
      End If
      Application.DoEvents()

      ' The save uses the suffixed name built above. The root nf is never written directly.
      shpi.Salva(snf)
      If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
        ies.Messaggio(String.Format(" - SAVED IN {0}", snf), MideVan.Msg.TipoMessaggio.Comunicazione)
      Else
        ies.Messaggio(String.Format(" - SALVATO IN {0}", snf), MideVan.Msg.TipoMessaggio.Comunicazione)
      End If
      Application.DoEvents()
      shpi = Nothing
      GC.Collect()
      GC.WaitForPendingFinalizers()
    End If

  End Sub


End Module
