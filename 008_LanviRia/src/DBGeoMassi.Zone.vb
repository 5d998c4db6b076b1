' Keeps the table of zones as parallel zd2_ arrays indexed 0 to zd2_nro - 1, with zd2_nro as the
' live count. Slots are cleared, filled with defaults, appended, deleted with a shift down,
' emptied and copied one by one, following the same pattern as the forest and terrain tables.
Option Compare Text

Partial Class DBGeoMassi

  Friend Sub zd3_azzera_zona(ByVal ind As Integer)
    ' A cleared slot is inactive, of type Punto, with empty texts, zero numbers and black colours.
    zd2_att(ind) = False
    zd2_tipo(ind) = TipoDistacco.Punto
    zd2_desc(ind) = String.Empty
    zd2_cod(ind) = String.Empty
    zd2_x0(ind) = 0
    zd2_y0(ind) = 0
    zd2_z0(ind) = 0
    zd2_x1(ind) = 0
    zd2_y1(ind) = 0
    zd2_z1(ind) = 0
    zd2_r(ind) = 0
    zd2_t(ind) = 0
    zd2_col0(ind) = Color.Black
    zd2_col1(ind) = Color.Black
    zd2_di_pv(ind) = 0
    zd2_di_d(ind) = 0
    zd2_di_d_sdev(ind) = 0
    zd2_di_nro(ind) = 0
    zd2_di_velx(ind) = 0
    zd2_di_velx_sdev(ind) = 0
    zd2_di_vely(ind) = 0
    zd2_di_vely_sdev(ind) = 0
    zd2_di_velz(ind) = 0
    zd2_di_velz_sdev(ind) = 0
  End Sub

  Friend Sub zd3_predef_zona(ByVal ind As Integer)
    zd2_att(ind) = True
    zd2_tipo(ind) = TipoDistacco.Punto
    ' The name uses ind + 1, so slot 0 becomes "Zona 1" or "Zone 1"; the number is fixed at
    ' creation and does not follow later shifts.
    zd2_desc(ind) = lin_txt_($"Zona {ind + 1}", $"Zone {ind + 1}", g_dp.CodiceLingua)
    zd2_cod(ind) = "A"
    zd2_x0(ind) = 0
    zd2_y0(ind) = 0
    zd2_z0(ind) = 0
    zd2_x1(ind) = 0
    zd2_y1(ind) = 0
    zd2_z1(ind) = 0
    zd2_r(ind) = 0
    zd2_t(ind) = 0
    ' Both colours are read from the first global parameter set at the moment the zone is created.
    zd2_col0(ind) = g_dp.ParGlo(0).ParColor(colpar.indacc)
    zd2_col1(ind) = g_dp.ParGlo(0).ParColor(colpar.indmo)
    zd2_di_pv(ind) = 0.0025
    zd2_di_d(ind) = 40
    zd2_di_d_sdev(ind) = 0
    zd2_di_nro(ind) = 100
    zd2_di_velx(ind) = 0
    zd2_di_velx_sdev(ind) = 0
    zd2_di_vely(ind) = 0
    zd2_di_vely_sdev(ind) = 0
    zd2_di_velz(ind) = 0
    zd2_di_velz_sdev(ind) = 0
  End Sub

  Friend Sub zd3_aggiungi_zona()
    ' Fills slot zd2_nro before the count grows, so the arrays need room for the new zone.
    zd3_predef_zona(zd2_nro)
    zd2_nro += 1
  End Sub

  Friend Sub zd3_elimina_zona(ByVal ind As Integer)
    ' Later zones move down one slot and the last slot is cleared; deleting index 0 of three
    ' default zones leaves "Zone 2" and "Zone 3" at indices 0 and 1.
    For ii As Integer = ind To zd2_nro - 2
      zd3_copia_zona(ii + 1, ii)
    Next
    zd3_azzera_zona(zd2_nro - 1)
    zd2_nro -= 1
  End Sub

  Friend Sub zd3_svuota_zone()
    For ii As Integer = 0 To zd2_nro - 1
      zd3_azzera_zona(ii)
    Next
    zd2_nro = 0
  End Sub

  Friend Sub zd3_copia_zona(ByVal punori As Integer, ByVal pundest As Integer)
    zd2_att(pundest) = zd2_att(punori)
    zd2_tipo(pundest) = zd2_tipo(punori)
    zd2_desc(pundest) = zd2_desc(punori)
    zd2_cod(pundest) = zd2_cod(punori)
    zd2_x0(pundest) = zd2_x0(punori)
    zd2_y0(pundest) = zd2_y0(punori)
    zd2_z0(pundest) = zd2_z0(punori)
    zd2_x1(pundest) = zd2_x1(punori)
    zd2_y1(pundest) = zd2_y1(punori)
    zd2_z1(pundest) = zd2_z1(punori)
    zd2_r(pundest) = zd2_r(punori)
    zd2_t(pundest) = zd2_t(punori)
    zd2_col0(pundest) = zd2_col0(punori)
    zd2_col1(pundest) = zd2_col1(punori)
    zd2_di_pv(pundest) = zd2_di_pv(punori)
    zd2_di_d(pundest) = zd2_di_d(punori)
    zd2_di_d_sdev(pundest) = zd2_di_d_sdev(punori)
    zd2_di_nro(pundest) = zd2_di_nro(punori)
    zd2_di_velx(pundest) = zd2_di_velx(punori)
    zd2_di_velx_sdev(pundest) = zd2_di_velx_sdev(punori)
    zd2_di_vely(pundest) = zd2_di_vely(punori)
    zd2_di_vely_sdev(pundest) = zd2_di_vely_sdev(punori)
    zd2_di_velz(pundest) = zd2_di_velz(punori)
    zd2_di_velz_sdev(pundest) = zd2_di_velz_sdev(punori)
  End Sub

End Class
