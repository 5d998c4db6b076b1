' Edits a triangulated surface stored in parallel arrays: ve2_x/ve2_y/ve2_z hold vertex
' coordinates counted by ve2_nro, and ve2_ind is a flat index list in which each run of three
' entries is one triangle, counted by ve2_nind. One path removes zero-area triangles and then
' unreferenced vertices, reporting progress through the listener in English or Italian according
' to g_dp.CodiceLingua. The split routines append a vertex and new triangles at the array ends
' and, when ve2_adi is 0, rewire the per-side neighbour arrays, which pair a triangle index with a
' side number. The other methods wrap add, delete and clear operations for several tables under
' fixed caps, and renumber the references that triangles, barriers or rp2 entries hold whenever an
' entry is deleted.
Option Compare Text

Partial Friend Class DBGeoMassi

  ''' <summary>
  ''' Eliminazione dei triangoli singolari
  ''' </summary>
  Friend Sub db3_elimina_triangoli_singolari(ByVal ies As MideVan.IMsgEsecuzione)
    Dim i As Integer
    Dim npuntiori As Integer
    Dim ntriangoliori As Integer

    ' Starting counts are captured before anything is removed, so that the closing messages can
    ' report removed items as differences from them.
    npuntiori = ve2_nro
    If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
      ies.MsgAscoltatore.Messaggio(String.Format("Number of vertices: {0}", npuntiori), MideVan.Msg.TipoMessaggio.Info)
    Else
      ies.MsgAscoltatore.Messaggio(String.Format("Numero punti: {0}", npuntiori), MideVan.Msg.TipoMessaggio.Info)
    End If
    ' DoEvents lets pending UI messages run, so each listener message can appear while this long
    ' routine keeps the thread busy.
    Application.DoEvents()
    ' Each triangle takes three index entries, so integer division gives the triangle count.
    ntriangoliori = ve2_nind \ 3
    If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
      ies.MsgAscoltatore.Messaggio(String.Format("Number of triangles: {0}", ntriangoliori), MideVan.Msg.TipoMessaggio.Info)
    Else
      ies.MsgAscoltatore.Messaggio(String.Format("Numero triangoli: {0}", ntriangoliori), MideVan.Msg.TipoMessaggio.Info)
    End If
    Application.DoEvents()
    If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
      ies.MsgAscoltatore.Messaggio("*** BEGIN CHECK ***", MideVan.Msg.TipoMessaggio.Info)
    Else
      ies.MsgAscoltatore.Messaggio("*** AVVIO CONTROLLO ***", MideVan.Msg.TipoMessaggio.Info)
    End If
    Application.DoEvents()
    If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
      ies.MsgAscoltatore.Messaggio(" - Removing triangles.", MideVan.Msg.TipoMessaggio.Info)
    Else
      ies.MsgAscoltatore.Messaggio(" - Eliminazione triangoli.", MideVan.Msg.TipoMessaggio.Info)
    End If
    Application.DoEvents()

    Dim noper As Integer

    ' Eliminazione triangoli singolari
    '---------------------------------
    i = 0
    noper = 0
    ' The bound is re-read on every pass because ve2_nind shrinks as triangles are removed. i
    ' advances only when a triangle is kept, so after a removal the triangle now in slot i is
    ' checked next.
    Do While (i <= ve2_nind \ 3 - 1)
      Dim ico0 As Double
      Dim ico1 As Double
      Dim ico2 As Double
      Dim ico0y As Double
      Dim ico1y As Double
      Dim ico2y As Double
      Dim ico0z As Double
      Dim ico1z As Double
      Dim ico2z As Double
      Dim linead As Boolean
      Dim vet01 As MideVan.G3dVettore
      Dim vet02 As MideVan.G3dVettore
      Dim ves12 As MideVan.G3dVettore

      ' Corner coordinates are read through ve2_ind, because a triangle stores vertex numbers and
      ' not coordinates.
      ico0 = ve2_x(ve2_ind(3 * i))
      ico1 = ve2_x(ve2_ind(3 * i + 1))
      ico2 = ve2_x(ve2_ind(3 * i + 2))
      ico0y = ve2_y(ve2_ind(3 * i))
      ico1y = ve2_y(ve2_ind(3 * i + 1))
      ico2y = ve2_y(ve2_ind(3 * i + 2))
      ico0z = ve2_z(ve2_ind(3 * i))
      ico1z = ve2_z(ve2_ind(3 * i + 1))
      ico2z = ve2_z(ve2_ind(3 * i + 2))

      linead = False
      ' Controllo allineamento dei vertici
      vet01 = New MideVan.G3dVettore(ico1 - ico0, ico1y - ico0y, ico1z - ico0z)
      vet02 = New MideVan.G3dVettore(ico2 - ico0, ico2y - ico0y, ico2z - ico0z)
      ves12 = vet01.ProdVett(vet02)
      ' The 1e-6 tolerance also catches near-flat slivers, not only exact zeros.
      If ves12.Modulo2 <= 0.000001 Then
        linead = True
      End If
      If linead Then
        ' Eliminazione manuale del triangolo
        Call db3_elimina_triangolo(i)
      Else
        i = i + 1
      End If
      ' Every pass either keeps or removes one triangle, so noper counts the triangles handled,
      ' not the value of i.
      noper += 1
      If noper Mod 500 = 0 Then
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
          ies.MsgAscoltatore.Messaggio(String.Format("   Processed {0} triangles out of {1}.", noper, ntriangoliori), MideVan.Msg.TipoMessaggio.Info)
        Else
          ies.MsgAscoltatore.Messaggio(String.Format("   Processati {0} triangoli su {1}.", noper, ntriangoliori), MideVan.Msg.TipoMessaggio.Info)
        End If
        Application.DoEvents()
      End If
    Loop
    ' The final count is printed in full, whatever point the last 500-step message reached.
    If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
      ies.MsgAscoltatore.Messaggio(String.Format("   Processed {0} triangles out of {1}.", ntriangoliori, ntriangoliori), MideVan.Msg.TipoMessaggio.Info)
    Else
      ies.MsgAscoltatore.Messaggio(String.Format("   Processati {0} triangoli su {1}.", ntriangoliori, ntriangoliori), MideVan.Msg.TipoMessaggio.Info)
    End If
    Application.DoEvents()

    ' Eliminazione vertici inutilizzati
    '----------------------------------
    Call elimina_vertici_inutilizzati(ies, npuntiori, 500)
    ' Vertex removal has already run at this point, so both differences below cover the whole
    ' operation: triangles dropped by the loop and vertices left unreferenced afterwards.
    If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
      ies.MsgAscoltatore.Messaggio(String.Format("   Removed {0} triangles.", ntriangoliori - ve2_nind \ 3), MideVan.Msg.TipoMessaggio.Risultato)
    Else
      ies.MsgAscoltatore.Messaggio(String.Format("   Eliminati {0} triangoli.", ntriangoliori - ve2_nind \ 3), MideVan.Msg.TipoMessaggio.Risultato)
    End If
    Application.DoEvents()
    If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
      ies.MsgAscoltatore.Messaggio(String.Format("   Removed {0} vertices.", npuntiori - ve2_nro), MideVan.Msg.TipoMessaggio.Risultato)
    Else
      ies.MsgAscoltatore.Messaggio(String.Format("   Eliminati {0} vertici.", npuntiori - ve2_nro), MideVan.Msg.TipoMessaggio.Risultato)
    End If
    Application.DoEvents()
    If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
      ies.MsgAscoltatore.Messaggio("*** OPERATION COMPLETED ***", MideVan.Msg.TipoMessaggio.Info)
    Else
      ies.MsgAscoltatore.Messaggio("*** OPERAZIONE CONCLUSA ***", MideVan.Msg.TipoMessaggio.Info)
    End If
    Application.DoEvents()
  End Sub

  ''' <summary>
  ''' Elimina i punti non utilizzati
  ''' </summary>
  Private Sub elimina_vertici_inutilizzati(ByVal ies As MideVan.IMsgEsecuzione, ByVal npori As Integer, ByVal passo As Integer)
    ' Eliminazione dei vertici
    ' dopo lo switch dei triangoli
    '---------------------------
    If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
      ies.MsgAscoltatore.Messaggio(" - Removing vertices.", MideVan.Msg.TipoMessaggio.Info)
    Else
      ies.MsgAscoltatore.Messaggio(" - Eliminazione vertici.", MideVan.Msg.TipoMessaggio.Info)
    End If
    Application.DoEvents()
    Dim i As Integer
    Dim j As Integer
    i = 0
    j = 0
    ' The same pattern as the triangle loop: ve2_nro is re-read on each pass, and i stays put
    ' after db3_elimina_punto, so the vertex then in slot i is tested next.
    Do While (i <= ve2_nro - 1)
      If ve3_punto_utilizzato_(i) = False Then
        Call db3_elimina_punto(i)
      Else
        i = i + 1
      End If
      j = j + 1
      ' passo sets how often progress is reported. A passo of 0 would make the integer Mod throw a
      ' DivideByZeroException.
      If j Mod passo = 0 Then
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
          ies.MsgAscoltatore.Messaggio(String.Format("   Processed {0} vertices out of {1}.", j, npori), MideVan.Msg.TipoMessaggio.Info)
        Else
          ies.MsgAscoltatore.Messaggio(String.Format("   Processati {0} vertici su {1}.", j, npori), MideVan.Msg.TipoMessaggio.Info)
        End If
        Application.DoEvents()
      End If
    Loop
    If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
      ies.MsgAscoltatore.Messaggio(String.Format("   Processed {0} vertices out of {1}.", npori, npori), MideVan.Msg.TipoMessaggio.Info)
    Else
      ies.MsgAscoltatore.Messaggio(String.Format("   Processati {0} vertici su {1}.", npori, npori), MideVan.Msg.TipoMessaggio.Info)
    End If
    Application.DoEvents()
  End Sub

  ''' <summary>
  ''' Takes the split point from ve3_medio of the triangle's three corner vertices and delegates to
  ''' the overload that splits at an explicit point.
  ''' </summary>
  Friend Function db3_dividi_triangolo(ByVal itri As Integer) As Integer
    Dim x As Double, y As Double, z As Double
    Call ve3_medio(ve2_ind(3 * itri), ve2_ind(3 * itri + 1), ve2_ind(3 * itri + 2), x, y, z)
    Return db3_dividi_triangolo(itri, x, y, z)
  End Function

  ''' <summary>
  ''' Splits triangle itri into three at point (px, py, pz). It returns 1 when the vertex capacity
  ''' VE1001 is full, 2 when the index capacity VE1002 or the triangle capacity VE1003 would be
  ''' exceeded, and 0 on success. All checks run before any write, so a refused call leaves the
  ''' arrays unchanged.
  ''' </summary>
  Friend Function db3_dividi_triangolo(ByVal itri As Integer _
                                       , ByVal px As Double _
                                       , ByVal py As Double _
                                       , ByVal pz As Double _
                                       ) As Integer
    If ve2_nro >= Module1Glob.VE1001 Then
      Return 1
    End If

    ' Two new triangles need six more index entries and two more triangle slots.
    If ve2_nind + 6 > Module1Glob.VE1002 Then
      Return 2
    End If
    If ve2_nind \ 3 + 2 > Module1Glob.VE1003 Then
      Return 2
    End If

    Dim it1 As Integer
    Dim il1 As Integer
    Dim it2 As Integer
    Dim il2 As Integer

    ' The neighbours across sides 1 and 2 are saved before the adjacency of itri is overwritten.
    ' Side 0 keeps its neighbour, because corners 0 and 1 of itri do not change.
    it1 = ve2_adi1t(itri)
    il1 = ve2_adi1l(itri)
    it2 = ve2_adi2t(itri)
    il2 = ve2_adi2l(itri)

    Dim ipun0 As Integer
    Dim ipun1 As Integer
    Dim ipun2 As Integer
    Dim indtri_1 As Integer
    Dim indtri_2 As Integer

    ipun0 = ve2_ind(3 * itri)
    ipun1 = ve2_ind(3 * itri + 1)
    ipun2 = ve2_ind(3 * itri + 2)
    ' The two new triangles take the next two free triangle slots.
    indtri_1 = ve2_nind \ 3
    indtri_2 = ve2_nind \ 3 + 1

    ' The new vertex is appended at position ve2_nro.
    ve2_x(ve2_nro) = px
    ve2_y(ve2_nro) = py
    ve2_z(ve2_nro) = pz
    ve2_nro = ve2_nro + 1

    ' Example with corners A, B, C and new point P: itri becomes (A,B,P), indtri_1 is (B,C,P) and
    ' indtri_2 is (C,A,P). Side k runs from corner k to corner k+1, so each triangle keeps one
    ' original side as side 0.
    ve2_ind(3 * itri + 2) = ve2_nro - 1
    ve2_ind(ve2_nind) = ipun1
    ve2_ind(ve2_nind + 1) = ipun2
    ve2_ind(ve2_nind + 2) = ve2_nro - 1
    ve2_ind(ve2_nind + 3) = ipun2
    ve2_ind(ve2_nind + 4) = ipun0
    ve2_ind(ve2_nind + 5) = ve2_nro - 1
    ve2_nind = ve2_nind + 6

    ' Adjacency is rewired only when ve2_adi is 0. Inside, itri side 1 (B-P) faces indtri_1 side
    ' 2, itri side 2 (P-A) faces indtri_2 side 1, and indtri_1 side 1 (C-P) faces indtri_2 side 2.
    If ve2_adi = 0 Then
      ve2_adi1t(itri) = indtri_1
      ve2_adi1l(itri) = 2
      ve2_adi2t(itri) = indtri_2
      ve2_adi2l(itri) = 1
      ve2_adi0t(indtri_1) = it1
      ve2_adi0l(indtri_1) = il1
      ve2_adi1t(indtri_1) = indtri_2
      ve2_adi1l(indtri_1) = 2
      ve2_adi2t(indtri_1) = itri
      ve2_adi2l(indtri_1) = 1
      ve2_adi0t(indtri_2) = it2
      ve2_adi0l(indtri_2) = il2
      ve2_adi1t(indtri_2) = itri
      ve2_adi1l(indtri_2) = 2
      ve2_adi2t(indtri_2) = indtri_1
      ve2_adi2l(indtri_2) = 1
      ' The old neighbours across sides 1 and 2 now border side 0 of the new triangles.
      If it1 >= 0 AndAlso il1 >= 0 Then
        Call ve3_adi_tri(it1, il1, indtri_1)
        Call ve3_adi_lat(it1, il1, 0)
      End If
      If it2 >= 0 AndAlso il2 >= 0 Then
        Call ve3_adi_tri(it2, il2, indtri_2)
        Call ve3_adi_lat(it2, il2, 0)
      End If
    End If

    Return 0
  End Function

  ''' <summary>
  ''' Takes the split point from ve3_medio of the two end vertices of side ilat, which runs from
  ''' corner ilat to corner (ilat+1) Mod 3, then delegates.
  ''' </summary>
  Friend Function db3_dividi_lato(ByVal itri As Integer _
                                  , ByVal ilat As Integer _
                                  , ByRef it1 As Integer _
                                  , ByRef it2 As Integer _
                                  , ByRef it3 As Integer _
                                  ) As Integer
    Dim x As Double, y As Double, z As Double
    Call ve3_medio(ve2_ind(3 * itri + ilat) _
                   , ve2_ind(3 * itri + (ilat + 1) Mod 3) _
                   , x, y, z _
                  )
    Return db3_dividi_lato(itri, ilat, x, y, z, it1, it2, it3)
  End Function

  ''' <summary>
  ''' Splits side ilat of itri at the given point, and also splits the neighbour across that side
  ''' when there is one. It returns -1 when ve2_adi is non-zero or the neighbour does not share the
  ''' side's vertices, 1 or 2 on capacity limits, and 0 on success. it1 receives the neighbour, and
  ''' it2/it3 the new triangles, with it3 set to -1 without a neighbour.
  ''' </summary>
  Friend Function db3_dividi_lato(ByVal itri As Integer _
                                  , ByVal ilat As Integer _
                                  , ByVal px As Double _
                                  , ByVal py As Double _
                                  , ByVal pz As Double _
                                  , ByRef it1 As Integer _
                                  , ByRef it2 As Integer _
                                  , ByRef it3 As Integer _
                                  ) As Integer
    Dim ntri As Integer, nlat As Integer
    ' Inizializzazione
    it1 = -1
    it2 = -1
    it3 = -1
    ' Verifica la struttura triangolare
    If ve2_adi <> 0 Then
      Return -1
    End If
    ' Verifica il punto
    If ve2_nro >= Module1Glob.VE1001 Then
      Return 1
    End If

    ntri = itri
    nlat = ilat

    Dim it11 As Integer
    Dim copp As Boolean

    ' Triangoli adiacenti
    '--------------------
    it1 = ve3_adi_tri_(ntri, nlat)
    it11 = ve3_adi_lat_(ntri, nlat)
    ' Triangolo coppo
    '----------------
    copp = False
    ' Two new triangles are needed when a neighbour exists, and one when the side is on the
    ' border.
    If it1 >= 0 AndAlso it11 >= 0 Then
      ' Verifiche
      If ve2_nind + 6 > Module1Glob.VE1002 Then
        Return 2
      End If
      If ve2_nind \ 3 + 2 > Module1Glob.VE1003 Then
        Return 2
      End If
      ' copp records the neighbour's direction along the shared side. With our side running A→B, a
      ' neighbour side A→B gives copp False and must also end at B, while a neighbour side B→A
      ' gives copp True.
      If ve2_ind(3 * ntri + nlat) = ve2_ind(3 * it1 + it11) Then
        copp = False
        If ve2_ind(3 * ntri + (nlat + 1) Mod 3) <> ve2_ind(3 * it1 + (it11 + 1) Mod 3) Then
          Return -1
        End If
      Else
        copp = True
        If ve2_ind(3 * ntri + (nlat + 1) Mod 3) <> ve2_ind(3 * it1 + it11) Then
          Return -1
        End If
      End If
    Else
      ' Verifiche
      If ve2_nind + 3 > Module1Glob.VE1002 Then
        Return 2
      End If
      If ve2_nind \ 3 + 1 > Module1Glob.VE1003 Then
        Return 2
      End If
    End If

    ' Aggiunta punto
    '---------------
    ve2_x(ve2_nro) = px
    ve2_y(ve2_nro) = py
    ve2_z(ve2_nro) = pz
    ve2_nro = ve2_nro + 1

    ' Aggiunta triangolo
    '-------------------
    Dim ipun1 As Integer
    Dim ipun2 As Integer
    Dim ipun3 As Integer
    Dim ipun4 As Integer

    ' ipun1 and ipun2 are the start and end of the split side, ipun3 is the opposite corner of
    ' ntri, and ipun4 is the neighbour's corner off the shared side.
    ipun1 = ve2_ind(3 * ntri + nlat)
    ipun2 = ve2_ind(3 * ntri + (nlat + 1) Mod 3)
    ipun3 = ve2_ind(3 * ntri + (nlat + 2) Mod 3)
    ipun4 = -1
    If it1 >= 0 AndAlso it11 >= 0 Then
      ipun4 = ve2_ind(3 * it1 + (it11 + 2) Mod 3)
    End If

    ' Inserisce il punto nel triangolo 1
    ve2_ind(3 * ntri + (nlat + 1) Mod 3) = ve2_nro - 1
    ' Inserisce il nuovo triangolo : 3 punti 4 indici
    ve2_ind(ve2_nind) = ve2_nro - 1
    ' Example with ntri (A,B,C), nlat 0 and new point M: the end corner of ntri was just replaced,
    ' so ntri is now (A,M,C), and the triangle appended here is it2 = (M,B,C).
    ve2_ind(ve2_nind + 1) = ipun2
    ve2_ind(ve2_nind + 2) = ipun3
    ve2_nind = ve2_nind + 3
    ' it2 is the slot of the triangle just appended.
    it2 = ve2_nind \ 3 - 1
    it3 = -1
    If it1 >= 0 AndAlso it11 >= 0 Then
      ' The neighbour slot that held ipun2 is moved to M, which is slot it11 when copp is set and
      ' it11+1 otherwise. The appended it3 holds M, ipun2 and ipun4, ordered to match the
      ' neighbour's direction.
      If copp Then
        ' Inserisce il punto nel triangolo 2
        ve2_ind(3 * it1 + it11) = ve2_nro - 1
        ' Inserisce il nuovo triangolo : 3 punti 4 indici
        ve2_ind(ve2_nind) = ve2_nro - 1
        ve2_ind(ve2_nind + 1) = ipun4
        ve2_ind(ve2_nind + 2) = ipun2
      Else
        ' Inserisce il punto nel triangolo 2
        ve2_ind(3 * it1 + (it11 + 1) Mod 3) = ve2_nro - 1
        ' Inserisce il nuovo triangolo : 3 punti 4 indici
        ve2_ind(ve2_nind) = ve2_nro - 1
        ve2_ind(ve2_nind + 1) = ipun2
        ve2_ind(ve2_nind + 2) = ipun4
      End If
      ve2_nind = ve2_nind + 3
      it3 = ve2_nind \ 3 - 1
    End If

    ' Adiacenze
    '----------
    Dim it120 As Integer
    Dim il120 As Integer
    Dim it110 As Integer
    Dim il110 As Integer

    ' Adiacenza triangolo 1
    it120 = ve3_adi_tri_(ntri, (nlat + 1))
    il120 = ve3_adi_lat_(ntri, (nlat + 1))
    ' Adiacenza triangolo 2
    it110 = -1
    il110 = -1
    If it1 >= 0 AndAlso it11 >= 0 Then
      If copp Then
        it110 = ve3_adi_tri_(it1, (it11 + 2))
        il110 = ve3_adi_lat_(it1, (it11 + 2))
      Else
        it110 = ve3_adi_tri_(it1, (it11 + 1))
        il110 = ve3_adi_lat_(it1, (it11 + 1))
      End If
    End If

    ' Triangolo 1 : inserimento del triangolo 2
    Call ve3_adi_tri(ntri, (nlat + 1), it2)
    Call ve3_adi_lat(ntri, (nlat + 1), 2)
    ' Triangolo 2 : aggiornamento in fase di inserimento di tri 3
    ' Triangolo 3 : inserimento adiacenza triangolo 2
    If it1 >= 0 AndAlso it11 >= 0 Then
      ' That same neighbour side now ends at M and faces it3. It faces side 0 of it3 when copp is
      ' set, and side 2 otherwise.
      If copp Then
        Call ve3_adi_tri(it1, (it11 + 2), it3)
        Call ve3_adi_lat(it1, (it11 + 2), 0)
      Else
        Call ve3_adi_tri(it1, (it11 + 1), it3)
        Call ve3_adi_lat(it1, (it11 + 1), 2)
      End If
    End If
    ' Triangolo 2 : inserimento adiacenza triangolo 1,3
    If it1 >= 0 AndAlso it11 >= 0 Then
      If copp Then
        Call ve3_adi_tri(it2, 0, it3)
        Call ve3_adi_lat(it2, 0, 2)
      Else
        Call ve3_adi_tri(it2, 0, it3)
        Call ve3_adi_lat(it2, 0, 0)
      End If
    Else
      Call ve3_adi_tri(it2, 0, -1)
      Call ve3_adi_lat(it2, 0, -1)
    End If
    ' Side 1 of it2 (B→C) inherits the outside neighbour that ntri had on that side, and side 2
    ' faces ntri.
    Call ve3_adi_tri(it2, 1, it120)
    Call ve3_adi_lat(it2, 1, il120)
    Call ve3_adi_tri(it2, 2, ntri)
    Call ve3_adi_lat(it2, 2, (nlat + 1))
    ' Triangolo 3 : inserimento adiacenza triangolo 2, 2'
    If it120 >= 0 AndAlso il120 >= 0 Then
      Call ve3_adi_tri(it120, il120, it2)
      Call ve3_adi_lat(it120, il120, 1)
    End If
    ' Triangolo 3 : inserimento adiacenza triangolo 1,2'
    If it1 >= 0 AndAlso it11 >= 0 Then
      If copp Then
        Call ve3_adi_tri(it3, 0, it1)
        Call ve3_adi_lat(it3, 0, (it11 + 2))
        Call ve3_adi_tri(it3, 1, it110)
        Call ve3_adi_lat(it3, 1, il110)
        Call ve3_adi_tri(it3, 2, it2)
        Call ve3_adi_lat(it3, 2, 0)
      Else
        Call ve3_adi_tri(it3, 0, it2)
        Call ve3_adi_lat(it3, 0, 0)
        Call ve3_adi_tri(it3, 1, it110)
        Call ve3_adi_lat(it3, 1, il110)
        Call ve3_adi_tri(it3, 2, it1)
        Call ve3_adi_lat(it3, 2, (it11 + 1))
      End If
    End If
    ' Triangolo 2' : inserimento di adiacenza triangolo 3
    If it110 >= 0 AndAlso il110 >= 0 Then
      Call ve3_adi_tri(it110, il110, it3)
      Call ve3_adi_lat(it110, il110, 1)
    End If

    Return 0
  End Function

  Friend Sub db3_svuota_isoipse()
    Call ii3_svuota_isoipse()
  End Sub

  ''' <summary>
  ''' Each add wrapper returns 1 without adding once its fixed cap is reached (200 entries here) and
  ''' returns 0 after adding.
  ''' </summary>
  Friend Function db3_aggiungi_tipoterreno() As Integer

    If te2_nro >= 200 Then
      Return 1
    End If
    Call te3_aggiungi_tipoterreno()
    Return 0
  End Function

  ''' <summary>
  ''' After the entry is removed, references equal to ind fall back to 0 and larger ones shift down
  ''' by one to follow the compaction. Example with ind 3: a reference of 3 becomes 0, 5 becomes 4,
  ''' and 2 stays. This covers ve2_iter on each triangle and six fields on each rp2 entry.
  ''' </summary>
  Friend Sub db3_elimina_tipoterreno(ByVal ind As Integer)
    Dim i As Integer

    Call te3_elimina_tipoterreno(ind)

    For i = 0 To ve2_nind \ 3 - 1
      If ve2_iter(i) = ind Then
        ve2_iter(i) = 0
      ElseIf ve2_iter(i) > ind Then
        ve2_iter(i) -= 1
      End If
    Next i
    For i = 0 To rp2_nro - 1
      If rp2_rtts(i) = ind Then
        rp2_rtts(i) = 0
      ElseIf rp2_rtts(i) > ind Then
        rp2_rtts(i) -= 1
      End If
      If rp2_rtt0(i) = ind Then
        rp2_rtt0(i) = 0
      ElseIf rp2_rtt0(i) > ind Then
        rp2_rtt0(i) -= 1
      End If
      If rp2_rtt1(i) = ind Then
        rp2_rtt1(i) = 0
      ElseIf rp2_rtt1(i) > ind Then
        rp2_rtt1(i) -= 1
      End If
      If rp2_fttb(i) = ind Then
        rp2_fttb(i) = 0
      ElseIf rp2_fttb(i) > ind Then
        rp2_fttb(i) -= 1
      End If
      If rp2_ftt0(i) = ind Then
        rp2_ftt0(i) = 0
      ElseIf rp2_ftt0(i) > ind Then
        rp2_ftt0(i) -= 1
      End If
      If rp2_ftt1(i) = ind Then
        rp2_ftt1(i) = 0
      ElseIf rp2_ftt1(i) > ind Then
        rp2_ftt1(i) -= 1
      End If
    Next

  End Sub

  ''' <summary>
  ''' Every reference is reset to 0 first. One entry is then added to the emptied table, so index 0
  ''' exists again for those references.
  ''' </summary>
  Friend Sub db3_svuota_tipiterreno()
    Dim i As Integer

    For i = 0 To ve2_nind \ 3 - 1
      ve2_iter(i) = 0
    Next i

    For i = 0 To rp2_nro - 1
      g_db.rp2_rtts(i) = 0
      g_db.rp2_rtt0(i) = 0
      g_db.rp2_rtt1(i) = 0
      g_db.rp2_fttb(i) = 0
      g_db.rp2_ftt0(i) = 0
      g_db.rp2_ftt1(i) = 0
    Next i

    Call te3_svuota_tipiterreno()
    Call te3_aggiungi_tipoterreno()
  End Sub

  ''' <summary>
  ''' Cap of 50 entries.
  ''' </summary>
  Friend Function db3_aggiungi_tipoforesta() As Integer

    If fo2_nro >= 50 Then
      Return 1
    End If
    Call fo3_aggiungi_tipoforesta()
    Return 0
  End Function

  ''' <summary>
  ''' The same reset-or-shift renumbering as for terrain types, applied to ve2_ifor on each
  ''' triangle.
  ''' </summary>
  Friend Sub db3_elimina_tipoforesta(ByVal ind As Integer)
    Dim i As Integer

    Call fo3_elimina_tipoforesta(ind)

    For i = 0 To ve2_nind \ 3 - 1
      If ve2_ifor(i) = ind Then
        ve2_ifor(i) = 0
      ElseIf ve2_ifor(i) > ind Then
        ve2_ifor(i) -= 1
      End If
    Next i
  End Sub

  ''' <summary>
  ''' All ve2_ifor references are reset to 0, and a single fresh entry is added back after the table
  ''' is emptied.
  ''' </summary>
  Friend Sub db3_svuota_tipiforesta()
    Dim i As Integer

    For i = 0 To ve2_nind \ 3 - 1
      ve2_ifor(i) = 0
    Next i

    Call fo3_svuota_tipiforesta()
    Call fo3_aggiungi_tipoforesta()
  End Sub

  ''' <summary>
  ''' Cap of 150 entries.
  ''' </summary>
  Friend Function db3_aggiungi_zonadistacco() As Integer

    If zd2_nro >= 150 Then
      Return 1
    End If
    Call zd3_aggiungi_zona()
    Return 0
  End Function

  Friend Sub db3_elimina_zonadistacco(ByVal ind As Integer)
    Call zd3_elimina_zona(ind)
  End Sub

  Friend Sub db3_svuota_zonedistacco()
    Call zd3_svuota_zone()
  End Sub

  ''' <summary>
  ''' Cap of 80 entries.
  ''' </summary>
  Friend Function db3_aggiungi_barriera() As Integer

    If ba2_nro >= 80 Then
      Return 1
    End If
    Call ba3_aggiungi_barriera()
    Return 0
  End Function

  Friend Sub db3_elimina_barriera(ByVal ind As Integer)
    Call ba3_elimina_barriera(ind)
  End Sub

  Friend Sub db3_svuota_barriere()
    Call ba3_svuota_barriere()
  End Sub

  ''' <summary>
  ''' Each barrier holds at most 30 points. The appended point's ba2_ti starts at -1, meaning no
  ''' triangle is recorded for it.
  ''' </summary>
  Friend Function db3_aggiungi_punto_barriera(ByVal ibar As Integer) As Integer

    If ba2_npt(ibar) >= 30 Then
      Return 1
    End If
    Call ba3_aggiungi_punto(ibar)
    ba2_ti(ibar, ba2_npt(ibar) - 1) = -1
    Return 0
  End Function

  ''' <summary>
  ''' Inserts a point at position ind and keeps ba2_ti aligned with the points. When calhb is set,
  ''' it also derives ba2_hi for the new point from its two neighbours.
  ''' </summary>
  Friend Function db3_inserisci_punto_barriera(ByVal ibar As Integer _
                                               , ByVal ind As Integer _
                                               , ByVal calhb As Boolean _
                                               ) As Integer

    If ba2_npt(ibar) >= 30 Then
      Return 1
    End If

    Call ba3_inserisci_punto(ibar, ind)

    ' Inserimento triangoli
    '----------------------
    Dim i As Integer
    ' Copying runs from the top down, so no slot is overwritten before it is moved. Example: with
    ' 5 points after insertion and ind 2, ti(4)=ti(3), then ti(3)=ti(2), then ti(2) is set to -1.
    For i = ba2_npt(ibar) - 2 To ind Step -1
      ba2_ti(ibar, i + 1) = ba2_ti(ibar, i)
    Next
    ba2_ti(ibar, ind) = -1

    ' Calcolo HG
    '-----------
    If calhb Then
      If ind >= ba2_npt(ibar) - 1 Then
        Return 0
      End If
      If ba2_ti(ibar, ind - 1) < 0 Then
        Return 0
      End If
      If ba2_ti(ibar, ind + 1) < 0 Then
        Return 0
      End If
      Dim hleft As Double
      Dim itleft As Integer
      Dim intleft As Boolean
      Dim happ As Double
      hleft = 0.0#
      itleft = -1
      ' This finds the triangle under the new point and the height hleft there. With no hit, the
      ' method returns 0 and ba2_ti stays -1.
      intleft = ve3_interseca_versante_(ba2_xi(ibar, ind), ba2_yi(ibar, ind) _
                                        , hleft, itleft _
                                       )
      If intleft = False Then
        Return 0
      End If
      ba2_ti(ibar, ind) = itleft

      Dim hi0 As Double
      Dim inti0 As Boolean
      Dim hi1 As Double
      Dim inti1 As Boolean
      hi0 = 0.0#
      inti0 = ve3_interseca_triangolo_(ba2_xi(ibar, ind - 1) _
                                       , ba2_yi(ibar, ind - 1) _
                                       , ba2_ti(ibar, ind - 1) _
                                       , hi0 _
                                      )
      hi1 = 0.0#
      inti1 = ve3_interseca_triangolo_(ba2_xi(ibar, ind + 1) _
                                       , ba2_yi(ibar, ind + 1) _
                                       , ba2_ti(ibar, ind + 1) _
                                       , hi1 _
                                      )
      ' Each neighbour contributes its ground height plus its own ba2_hi. The mean of the two,
      ' minus hleft, becomes the new point's ba2_hi. Example: (10+2) and (12+4) give 14, and with
      ' hleft 11 the stored value is 3.
      happ = 0.5 * (hi0 + ba2_hi(ibar, ind - 1) + hi1 + ba2_hi(ibar, ind + 1))
      ba2_hi(ibar, ind) = happ - hleft
    End If

    Return 0
  End Function

  ''' <summary>
  ''' After ba3_elimina_punto, ba2_ti entries shift down by one to follow the points. The loop bound
  ''' and the cleared slot use ba2_npt read after that call.
  ''' </summary>
  Friend Sub db3_elimina_punto_barriera(ByVal ibar As Integer, ByVal ind As Integer)
    Call ba3_elimina_punto(ibar, ind)

    Dim i As Integer

    For i = ind To ba2_npt(ibar) - 1
      ba2_ti(ibar, i) = ba2_ti(ibar, i + 1)
    Next i
    ba2_ti(ibar, ba2_npt(ibar)) = -1

  End Sub

  ''' <summary>
  ''' Clears 31 ba2_ti slots, indices 0 to 30, to -1.
  ''' </summary>
  Friend Sub db3_svuota_punti_barriera(ByVal ibar As Integer)
    Dim i As Integer

    Call ba3_svuota_punti(ibar)
    For i = 0 To 30
      ba2_ti(ibar, i) = -1
    Next i

  End Sub

  ''' <summary>
  ''' Cap of 10 entries.
  ''' </summary>
  Friend Function db3_aggiungi_fs_barriera() As Integer

    If ba2_fsb_nro >= 10 Then
      Return 1
    End If
    Call ba3_aggiungi_fs_barriera()
    Return 0
  End Function

  ''' <summary>
  ''' The same reset-or-shift renumbering as for the other tables, applied to ba2_ifs on each
  ''' barrier.
  ''' </summary>
  Friend Sub db3_elimina_fs_barriera(ByVal ind As Integer)
    Dim i As Integer

    Call ba3_elimina_fs_barriera(ind)

    For i = 0 To ba2_nro - 1
      If ba2_ifs(i) = ind Then
        ba2_ifs(i) = 0
      ElseIf ba2_ifs(i) > ind Then
        ba2_ifs(i) -= 1
      End If
    Next i

  End Sub

  ''' <summary>
  ''' All ba2_ifs references are reset to 0, and one entry is added back so index 0 exists.
  ''' </summary>
  Friend Sub db3_svuota_fs_barriere()
    Dim i As Integer

    For i = 0 To ba2_nro - 1
      ba2_ifs(i) = 0
    Next

    Call ba3_svuota_fs_barriere()
    Call ba3_aggiungi_fs_barriera()
  End Sub

  ''' <summary>
  ''' Cap of 80 entries.
  ''' </summary>
  Friend Function db3_aggiungi_rilevato() As Integer

    If rp2_nro >= 80 Then
      Return 1
    End If
    Call rp3_aggiungi_rilevato()
    Return 0
  End Function

  Friend Sub db3_elimina_rilevato(ByVal ind As Integer)
    Call rp3_elimina_rilevato(ind)
  End Sub

  Friend Sub db3_svuota_rilevati()
    Call rp3_svuota_rilevati()
  End Sub

  ''' <summary>
  ''' For each rp2 entry, builds two names. A blank description gives a numbered default, such as
  ''' "Embankment 1" in English, and a description "North" gives "North (Embankment)". Each name is
  ''' looked up in the terrain table, added when missing, filled from template indril or indfos, and
  ''' assigned to three rp2 fields. Running it again reuses the same named entries.
  ''' </summary>
  Friend Function db3_crea_terreni_rilevati( _
      ByVal crearil As Boolean _
      , ByVal indril As Integer _
      , ByVal creafos As Boolean _
      , ByVal indfos As Integer _
      ) As Integer
    Dim i As Integer
    Dim desc_ril As String
    Dim desc_fos As String

    For i = 0 To rp2_nro - 1
      desc_ril = rp2_desc(i)
      desc_fos = rp2_desc(i)
      If String.IsNullOrWhiteSpace(rp2_desc(i)) Then
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
          desc_ril = String.Format("Embankment {0}", i + 1)
          desc_fos = String.Format("Rocktrap {0}", i + 1)
        Else
          desc_ril = String.Format("Rilevato {0}", i + 1)
          desc_fos = String.Format("Fossato {0}", i + 1)
        End If
      Else
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
          desc_ril = String.Format("{0} (Embankment)", rp2_desc(i))
          desc_fos = String.Format("{0} (Rocktrap)", rp2_desc(i))
        Else
          desc_ril = String.Format("{0} (Rilevato)", rp2_desc(i))
          desc_fos = String.Format("{0} (Fossato)", rp2_desc(i))
        End If
      End If
      Dim ind_ril As Integer
      Dim ind_fos As Integer
      If crearil AndAlso indril >= 0 Then
        ind_ril = g_db.te3_trova_terreno_(desc_ril)
        ' te2_nro - 1 is taken as the new entry, so an add is expected to append at the end.
        If ind_ril < 0 Then
          ' A full terrain table returns 1 mid-loop. Entries handled before that keep their
          ' changes.
          If g_db.db3_aggiungi_tipoterreno() <> 0 Then
            Return 1
          End If
          ind_ril = g_db.te2_nro - 1
        End If
        Call g_db.te3_copia_tipoterreno(indril, ind_ril)
        g_db.te2_desc(ind_ril) = desc_ril
        g_db.rp2_rtts(i) = ind_ril
        g_db.rp2_rtt0(i) = ind_ril
        g_db.rp2_rtt1(i) = ind_ril
      End If
      If creafos AndAlso indfos >= 0 Then
        ind_fos = g_db.te3_trova_terreno_(desc_fos)
        If ind_fos < 0 Then
          If g_db.db3_aggiungi_tipoterreno() <> 0 Then
            Return 1
          End If
          ind_fos = g_db.te2_nro - 1
        End If
        Call g_db.te3_copia_tipoterreno(indfos, ind_fos)
        g_db.te2_desc(ind_fos) = desc_fos
        g_db.rp2_fttb(i) = ind_fos
        g_db.rp2_ftt0(i) = ind_fos
        g_db.rp2_ftt1(i) = ind_fos
      End If
    Next i

    Return 0
  End Function

  ''' <summary>
  ''' Runs nim passes, and each pass calls db3_modella_rilevato once per entry with a step of 1. A
  ''' False result exits only the inner loop, so the next pass starts again from entry 0.
  ''' </summary>
  Friend Sub db3_modella_rilevati(ByVal usaimsril As Boolean, ByVal usaimsfos As Boolean _
                                  , ByVal nim As Integer _
                                  , ByVal appter As Boolean _
                                  , ByVal ies As MideVan.IMsgEsecuzione _
                                  )
    Dim i As Integer
    Dim j As Integer
    For j = 1 To nim
      For i = 0 To rp2_nro - 1
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
          ies.MsgAscoltatore.Messaggio(String.Format("Shaping Embankment {0} of {1}, step {2} of {3}" _
                                                     , i + 1, rp2_nro, j, nim) _
                                       , MideVan.Msg.TipoMessaggio.Info)
        Else
          ies.MsgAscoltatore.Messaggio(String.Format("Modello Rilevato {0} di {1}, passaggio {2} di {3}" _
                                                     , i + 1, rp2_nro, j, nim) _
                                       , MideVan.Msg.TipoMessaggio.Info)
        End If
        If db3_modella_rilevato(i, usaimsril, usaimsfos, 1, False, ies) = False Then
          Exit For
        End If
      Next i
    Next j
    ' After all passes, terrain types are assigned to both parts of every entry when appter is
    ' set.
    If appter Then
      For i = 0 To rp2_nro - 1
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
          ies.MsgAscoltatore.Messaggio(String.Format("Assigning terrain to Embankment {0} of {1}" _
                                                     , i + 1, rp2_nro) _
                                       , MideVan.Msg.TipoMessaggio.Info)
        Else
          ies.MsgAscoltatore.Messaggio(String.Format("Assegno terreno a Rilevato {0} di {1}" _
                                                     , i + 1, rp2_nro) _
                                       , MideVan.Msg.TipoMessaggio.Info)
        End If
        Call rp3_assegna_tipiterreno_su_rilevato(i)
        Call rp3_assegna_tipiterreno_su_fossato(i)
      Next i
    End If
  End Sub

End Class
