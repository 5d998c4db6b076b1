' Keeps the table of forest types as parallel fo2_ arrays indexed 0 to fo2_nro - 1, where fo2_nro
' is the count of live entries shared by every method here. Loading the default set of four types,
' appending a default entry, deleting with a shift down and clearing all work on those arrays in
' place, using fo3_copia_tipoforesta and fo3_azzera_tipoforesta for single slots. Usage checks
' read ve2_ifor, which holds one forest index per triangle of the mesh.
Option Compare Text

Partial Class DBGeoMassi

  Friend Sub fo3_azzera_tipoforesta(ByVal ind As Integer)
    fo2_desc(ind) = String.Empty
    fo2_colr(ind) = Color.Black
    fo2_hz(ind) = 0
    fo2_hz_sdev(ind) = 0
    fo2_mx(ind) = 0
    fo2_mx_sdev(ind) = 0
    fo2_my(ind) = 0
    fo2_my_sdev(ind) = 0
    fo2_mz(ind) = 0
    fo2_mz_sdev(ind) = 0
    fo2_dtg(ind) = 0
  End Sub

  Friend Sub fo3_predef()
    ' Overwrites the first four slots and sets the count to four; entries beyond index 3 stay in
    ' the arrays but fall outside the live range.
    fo2_nro = 4

    ' The language code is compared ignoring case, so "EN" also selects the English texts; every
    ' other code gets the Italian ones.
    If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
      fo2_desc(0) = "No vegetation"
      fo2_desc(1) = "Light vegetation"
      fo2_desc(2) = "Medium vegetation"
      fo2_desc(3) = "Dense vegetation"
    Else
      fo2_desc(0) = "Assenza di vegetazione"
      fo2_desc(1) = "Bosco rado"
      fo2_desc(2) = "Bosco"
      fo2_desc(3) = "Foresta densa"
    End If
    fo2_colr(0) = Color.LightGray
    fo2_colr(1) = Color.LightGreen
    fo2_colr(2) = Color.ForestGreen
    fo2_colr(3) = Color.DarkGreen
    fo2_hz(0) = 0
    fo2_hz(1) = 200
    fo2_hz(2) = 500
    fo2_hz(3) = 1000
    fo2_hz_sdev(0) = 0
    fo2_hz_sdev(1) = 0
    fo2_hz_sdev(2) = 0
    fo2_hz_sdev(3) = 0
    fo2_mx(0) = 0
    fo2_mx(1) = 0.25
    fo2_mx(2) = 0.5
    fo2_mx(3) = 0.75
    fo2_mx_sdev(0) = 0
    fo2_mx_sdev(1) = 0
    fo2_mx_sdev(2) = 0
    fo2_mx_sdev(3) = 0
    fo2_my(0) = 0
    fo2_my(1) = 0.25
    fo2_my(2) = 0.5
    fo2_my(3) = 0.75
    fo2_my_sdev(0) = 0
    fo2_my_sdev(1) = 0
    fo2_my_sdev(2) = 0
    fo2_my_sdev(3) = 0
    fo2_mz(0) = 0
    fo2_mz(1) = 0.25
    fo2_mz(2) = 0.5
    fo2_mz(3) = 0.75
    fo2_mz_sdev(0) = 0
    fo2_mz_sdev(1) = 0
    fo2_mz_sdev(2) = 0
    fo2_mz_sdev(3) = 0
    fo2_dtg(0) = 1
    fo2_dtg(1) = 10
    fo2_dtg(2) = 7
    fo2_dtg(3) = 4
  End Sub

  Friend Sub fo3_predef_tipoforesta(ByVal ind As Integer)
    fo2_desc(ind) = lin_txt_("nuovo tipo", "new forest type", g_dp.CodiceLingua)
    fo2_colr(ind) = Color.Black
    fo2_hz(ind) = 500
    fo2_hz_sdev(ind) = 0
    fo2_mx(ind) = 0.25
    fo2_mx_sdev(ind) = 0
    fo2_my(ind) = 0.25
    fo2_my_sdev(ind) = 0
    fo2_mz(ind) = 0.25
    fo2_mz_sdev(ind) = 0
    fo2_dtg(ind) = 4
  End Sub

  Friend Sub fo3_aggiungi_tipoforesta()
    ' The new entry is written into slot fo2_nro before the count grows, so the arrays need room
    ' for one more element than the current count.
    fo3_predef_tipoforesta(fo2_nro)
    fo2_nro += 1
  End Sub

  Friend Sub fo3_elimina_tipoforesta(ByVal ind As Integer)
    ' Each later entry moves down one slot, then the freed last slot is cleared: with fo2_nro = 4
    ' and ind = 1, slot 2 goes to 1, slot 3 goes to 2, slot 3 is cleared and the count becomes 3.
    For ii As Integer = ind To fo2_nro - 2
      fo3_copia_tipoforesta(ii + 1, ii)
    Next
    fo3_azzera_tipoforesta(fo2_nro - 1)
    fo2_nro -= 1
  End Sub

  Friend Sub fo3_svuota_tipiforesta()
    For ii As Integer = 0 To fo2_nro - 1
      fo3_azzera_tipoforesta(ii)
    Next
    fo2_nro = 0
  End Sub

  Friend Sub fo3_copia_tipoforesta(ByVal punori As Integer, ByVal pundest As Integer)
    fo2_desc(pundest) = fo2_desc(punori)
    fo2_colr(pundest) = fo2_colr(punori)
    fo2_hz(pundest) = fo2_hz(punori)
    fo2_hz_sdev(pundest) = fo2_hz_sdev(punori)
    fo2_mx(pundest) = fo2_mx(punori)
    fo2_mx_sdev(pundest) = fo2_mx_sdev(punori)
    fo2_my(pundest) = fo2_my(punori)
    fo2_my_sdev(pundest) = fo2_my_sdev(punori)
    fo2_mz(pundest) = fo2_mz(punori)
    fo2_mz_sdev(pundest) = fo2_mz_sdev(punori)
    fo2_dtg(pundest) = fo2_dtg(punori)
  End Sub

  Friend Function fo3_foresta_utilizzato_(ByVal ind As Integer) As Boolean
    ' ve2_nind counts vertex indices, three per triangle, so ve2_nind \ 3 is the number of
    ' triangles; the scan returns at the first match.
    For ii As Integer = 0 To ve2_nind \ 3 - 1
      If ve2_ifor(ii) = ind Then
        Return True
      End If
    Next
    Return False
  End Function

  Friend Function fo3_numero_foreste_utilizzate_() As Integer
    Dim tt As Integer = 0
    ' Counts each type referenced by at least one triangle, doing one full triangle scan per type.
    For ii As Integer = 0 To fo2_nro - 1
      If fo3_foresta_utilizzato_(ii) Then tt = tt + 1
    Next
    Return tt
  End Function

End Class
