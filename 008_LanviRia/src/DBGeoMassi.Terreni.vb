' Keeps the table of terrain types as parallel te2_ arrays indexed 0 to te2_nro - 1, with the same
' add, delete-with-shift, clear and copy pattern as the forest types. The default set fills ten
' types, while a newly added entry gets a randomly blended colour from the global palette. Usage
' checks read ve2_iter, one terrain index per triangle, and a lookup by description returns an
' index or -1. A separate function collects the terrain indices named by the g_db records counted
' by rp2_nro.
Option Compare Text

Imports MideVan

Partial Class DBGeoMassi

  Friend Sub te3_azzera_tipoterreno(ByVal ind As Integer)
    te2_desc(ind) = String.Empty
    te2_colr(ind) = Color.Black
    te2_rt(ind) = 0
    te2_rt_sdev(ind) = 0
    te2_rn(ind) = 0
    te2_rn_sdev(ind) = 0
    te2_de(ind) = 0
    te2_de_sdev(ind) = 0
    te2_mu(ind) = 0
    te2_mu_sdev(ind) = 0
    te2_sr(ind) = 0
  End Sub

  Friend Sub te3_predef()
    ' Overwrites slots 0 to 9 and sets the count to ten; every _sdev value and every te2_sr value
    ' is zero.
    te2_nro = 10

    ' The language code is compared ignoring case, so "en" in any casing gives the English texts
    ' and anything else gives the Italian ones.
    If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
      te2_desc(0) = "Bedrock"
      te2_desc(1) = "Bedrock covered by debris"
      te2_desc(2) = "Coarse rock fragments with no vegetation"
      te2_desc(3) = "Medium and this rock fragments with no vegetation"
      te2_desc(4) = "Talus with some vegetation"
      te2_desc(5) = "Talus covered by vegetation"
      te2_desc(6) = "Soft soil or lawn"
      te2_desc(7) = "Asphalt roadway"
      te2_desc(8) = "Embankment"
      te2_desc(9) = "Rocktrap"
    Else
      te2_desc(0) = "Roccia in posto"
      te2_desc(1) = "Affioramenti di roccia con detrito"
      te2_desc(2) = "Detrito grossolano non vegetato"
      te2_desc(3) = "Detrito medio fine non vegetato"
      te2_desc(4) = "Detrito vegetato ad arbusti"
      te2_desc(5) = "Detrito vegetato a bosco"
      te2_desc(6) = "Terreno nudo o prato"
      te2_desc(7) = "Superfici pavimentate"
      te2_desc(8) = "Rilevato"
      te2_desc(9) = "Fossato"
    End If
    te2_colr(0) = Color.Gainsboro
    te2_colr(1) = Color.DimGray
    te2_colr(2) = Color.Ivory
    te2_colr(3) = Color.Moccasin
    te2_colr(4) = Color.Olive
    te2_colr(5) = Color.DarkOliveGreen
    te2_colr(6) = Color.PaleGreen
    te2_colr(7) = Color.DarkGray
    te2_colr(8) = Color.ForestGreen
    te2_colr(9) = Color.MintCream

    te2_rt(0) = 0.87
    te2_rt(1) = 0.85
    te2_rt(2) = 0.85
    te2_rt(3) = 0.83
    te2_rt(4) = 0.7
    te2_rt(5) = 0.6
    te2_rt(6) = 0.55
    te2_rt(7) = 0.99
    te2_rt(8) = 0.5
    te2_rt(9) = 0.5

    te2_rt_sdev(0) = 0
    te2_rt_sdev(1) = 0
    te2_rt_sdev(2) = 0
    te2_rt_sdev(3) = 0
    te2_rt_sdev(4) = 0
    te2_rt_sdev(5) = 0
    te2_rt_sdev(6) = 0
    te2_rt_sdev(7) = 0
    te2_rt_sdev(8) = 0
    te2_rt_sdev(9) = 0

    te2_rn(0) = 0.4
    te2_rn(1) = 0.38
    te2_rn(2) = 0.35
    te2_rn(3) = 0.31
    te2_rn(4) = 0.3
    te2_rn(5) = 0.28
    te2_rn(6) = 0.25
    te2_rn(7) = 0.4
    te2_rn(8) = 0.1
    te2_rn(9) = 0.1

    te2_rn_sdev(0) = 0
    te2_rn_sdev(1) = 0
    te2_rn_sdev(2) = 0
    te2_rn_sdev(3) = 0
    te2_rn_sdev(4) = 0
    te2_rn_sdev(5) = 0
    te2_rn_sdev(6) = 0
    te2_rn_sdev(7) = 0
    te2_rn_sdev(8) = 0
    te2_rn_sdev(9) = 0

    te2_de(0) = 20
    te2_de(1) = 20
    te2_de(2) = 30
    te2_de(3) = 30
    te2_de(4) = 34
    te2_de(5) = 38
    te2_de(6) = 36
    te2_de(7) = 15
    te2_de(8) = 40
    te2_de(9) = 40

    te2_de_sdev(0) = 0
    te2_de_sdev(1) = 0
    te2_de_sdev(2) = 0
    te2_de_sdev(3) = 0
    te2_de_sdev(4) = 0
    te2_de_sdev(5) = 0
    te2_de_sdev(6) = 0
    te2_de_sdev(7) = 0
    te2_de_sdev(8) = 0
    te2_de_sdev(9) = 0

    te2_mu(0) = 0.4
    te2_mu(1) = 0.5
    te2_mu(2) = 0.55
    te2_mu(3) = 0.75
    te2_mu(4) = 0.75
    te2_mu(5) = 0.95
    te2_mu(6) = 0.6
    te2_mu(7) = 0.4
    te2_mu(8) = 0.6
    te2_mu(9) = 0.85
    te2_mu_sdev(0) = 0
    te2_mu_sdev(1) = 0
    te2_mu_sdev(2) = 0
    te2_mu_sdev(3) = 0
    te2_mu_sdev(4) = 0
    te2_mu_sdev(5) = 0
    te2_mu_sdev(6) = 0
    te2_mu_sdev(7) = 0
    te2_mu_sdev(8) = 0
    te2_mu_sdev(9) = 0

    te2_sr(0) = 0
    te2_sr(1) = 0
    te2_sr(2) = 0
    te2_sr(3) = 0
    te2_sr(4) = 0
    te2_sr(5) = 0
    te2_sr(6) = 0
    te2_sr(7) = 0
    te2_sr(8) = 0
    te2_sr(9) = 0

  End Sub

  Friend Sub te3_predef_tipoterreno(ByVal ind As Integer)
    te2_desc(ind) = lin_txt_("nuovo tipo", "new terrain type", g_dp.CodiceLingua)
    ' The colour is the only default here that can vary between calls.
    te2_colr(ind) = te3_colore_nuovo_tipoterreno_()
    te2_rt(ind) = 0.1
    te2_rt_sdev(ind) = 0
    te2_rn(ind) = 0.1
    te2_rn_sdev(ind) = 0
    te2_de(ind) = 20
    te2_de_sdev(ind) = 0
    te2_mu(ind) = 0.4
    te2_mu_sdev(ind) = 0
    te2_sr(ind) = 0
  End Sub

  Private Function te3_colore_nuovo_tipoterreno_() As Color
    Dim c0, c1 As Color
    Dim nr As Single
    Dim rnd As New Random
    c0 = Color.Gray
    c1 = Color.Gray
    ' The first random number picks one of four neighbouring palette pairs by quarter, wrapping
    ' from ideg4 back to ideg1; for example, 0.6 falls in [0.5, 0.75) and selects ideg3 with
    ' ideg4. A second random number is then passed with the pair to Col.ColoreMedio.
    nr = rnd.NextDouble
    If nr < 0.25 Then
      c0 = g_dp.ParGlo(0).ParColor(colpar.ideg1)
      c1 = g_dp.ParGlo(0).ParColor(colpar.ideg2)
    ElseIf nr < 0.5 Then
      c0 = g_dp.ParGlo(0).ParColor(colpar.ideg2)
      c1 = g_dp.ParGlo(0).ParColor(colpar.ideg3)
    ElseIf nr < 0.75 Then
      c0 = g_dp.ParGlo(0).ParColor(colpar.ideg3)
      c1 = g_dp.ParGlo(0).ParColor(colpar.ideg4)
    Else
      c0 = g_dp.ParGlo(0).ParColor(colpar.ideg4)
      c1 = g_dp.ParGlo(0).ParColor(colpar.ideg1)
    End If
    nr = rnd.NextDouble
    Return Col.ColoreMedio(c0, c1, nr)
  End Function

  Friend Sub te3_aggiungi_tipoterreno()
    ' Writes into slot te2_nro before incrementing, so the arrays need spare capacity for the new
    ' entry.
    te3_predef_tipoterreno(te2_nro)
    te2_nro += 1
  End Sub

  Friend Sub te3_elimina_tipoterreno(ByVal ind As Integer)
    ' Shifts later entries down one slot and clears the freed last one; with te2_nro = 10 and ind
    ' = 9, the loop does not run and only slot 9 is cleared.
    For ii As Integer = ind To te2_nro - 2
      te3_copia_tipoterreno(ii + 1, ii)
    Next
    te3_azzera_tipoterreno(te2_nro - 1)
    te2_nro -= 1
  End Sub

  Friend Sub te3_svuota_tipiterreno()
    For ii As Integer = 0 To te2_nro - 1
      te3_azzera_tipoterreno(ii)
    Next
    te2_nro = 0
  End Sub

  Friend Sub te3_copia_tipoterreno(ByVal punori As Integer, ByVal pundest As Integer)
    te2_desc(pundest) = te2_desc(punori)
    te2_colr(pundest) = te2_colr(punori)
    te2_rt(pundest) = te2_rt(punori)
    te2_rt_sdev(pundest) = te2_rt_sdev(punori)
    te2_rn(pundest) = te2_rn(punori)
    te2_rn_sdev(pundest) = te2_rn_sdev(punori)
    te2_de(pundest) = te2_de(punori)
    te2_de_sdev(pundest) = te2_de_sdev(punori)
    te2_mu(pundest) = te2_mu(punori)
    te2_mu_sdev(pundest) = te2_mu_sdev(punori)
    te2_sr(pundest) = te2_sr(punori)
  End Sub

  Friend Function te3_terreno_utilizzato_(ByVal ind As Integer) As Boolean
    ' There are three vertex indices per triangle, so the loop covers ve2_nind \ 3 triangles and
    ' stops at the first one using this type.
    For ii As Integer = 0 To ve2_nind \ 3 - 1
      If ve2_iter(ii) = ind Then
        Return True
      End If
    Next
    Return False
  End Function

  Friend Function te3_trova_terreno_(ByVal desc As String) As Integer
    For ii As Integer = 0 To te2_nro - 1
      ' Two-argument String.Compare is case-sensitive regardless of Option Compare Text; when
      ' descriptions repeat, the lowest matching index is returned.
      If String.Compare(te2_desc(ii), desc) = 0 Then Return ii
    Next
    Return -1
  End Function

  Friend Function te3_numero_terreni_utilizzati_() As Integer
    Dim tt As Integer = 0
    ' Counts types referenced by at least one triangle, doing one full triangle scan per type.
    For ii As Integer = 0 To te2_nro - 1
      If te3_terreno_utilizzato_(ii) Then tt = tt + 1
    Next
    Return tt
  End Function

  'deve usare g_db
  Friend Function te3_lista_terreni_da_rilevati_() As Integer()
    Dim lstt As New List(Of Integer)
    ' A record with a positive rp2_rht adds rp2_rtts, rp2_rtt0 and rp2_rtt1, and one with a
    ' positive rp2_fht adds rp2_fttb, rp2_ftt0 and rp2_ftt1, so a record can add both groups, one
    ' group or neither.
    For ii As Integer = 0 To g_db.rp2_nro - 1
      If g_db.rp2_rht(ii) > 0 Then
        'terreno vegetale sopra il rilevato
        lstt.Add(g_db.rp2_rtts(ii))
        lstt.Add(g_db.rp2_rtt0(ii))
        lstt.Add(g_db.rp2_rtt1(ii))
      End If
      If g_db.rp2_fht(ii) > 0 Then
        lstt.Add(g_db.rp2_fttb(ii))
        lstt.Add(g_db.rp2_ftt0(ii))
        lstt.Add(g_db.rp2_ftt1(ii))
      End If
    Next
    ' Values are collected in record order, three per qualifying group, then passed to
    ' Sda.VetOrdinaCrescente and Sda.VetEliminaUgualiConsecutivi before being returned; with no
    ' qualifying record, the list stays empty and an empty array is returned.
    Sda.VetOrdinaCrescente(lstt, lstt.Count)
    Sda.VetEliminaUgualiConsecutivi(lstt)
    Return lstt.ToArray
  End Function

End Class
