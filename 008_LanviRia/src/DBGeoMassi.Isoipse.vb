' Edits the triangle mesh held in the ve2_ arrays, where ve2_ind lists three vertex indices per
' triangle and ve2_ifor stores one forest type per triangle. Forest types are assigned to the
' triangles whose elevations fall in a band or whose plan positions fall in a polygon, using one
' of three selection rules. Vertices inside a polygon can be shifted or set to fixed coordinates.
' The isoline store is reset separately by ii3_svuota_isoipse.
Option Compare Text

Imports MideVan

Partial Class DBGeoMassi

  Friend Sub ve3_assegna_foresta_per_z(ByVal zmin As Double, ByVal zmax As Double, ByVal tfo As Integer, ByVal tass As TipoSelezioneTriangolo)
    ' An empty or inverted band does nothing, bounds are inclusive, and triangles that fail the
    ' test keep their current forest type. Example with vertex z of 100, 110 and 130 and a band of
    ' 105 to 120: the centroid at 113.3 passes, the at-least-one-vertex rule passes through 110,
    ' and the all-vertices rule fails.
    If zmax <= zmin Then Exit Sub

    Dim ii As Integer
    Dim z0, z1, z2, zb As Double
    For ii = 0 To ve2_nind - 1 Step 3
      z0 = ve2_z(ve2_ind(ii))
      z1 = ve2_z(ve2_ind(ii + 1))
      z2 = ve2_z(ve2_ind(ii + 2))
      If tass = TipoSelezioneTriangolo.BaricentroIncluso Then
        zb = (z0 + z1 + z2) / 3
        If Not (zb >= zmin AndAlso zb <= zmax) Then Continue For
        ve2_ifor(ii \ 3) = tfo
      ElseIf tass = TipoSelezioneTriangolo.AlmenoUnVertice Then
        Dim zin0, zin1, zin2 As Boolean
        zin0 = (z0 >= zmin AndAlso z0 <= zmax)
        zin1 = (z1 >= zmin AndAlso z1 <= zmax)
        zin2 = (z2 >= zmin AndAlso z2 <= zmax)
        If zin0 OrElse zin1 OrElse zin2 Then
          ve2_ifor(ii \ 3) = tfo
        Else
          Continue For
        End If
      Else  'TipoSelezioneTriangolo.TuttiVertici
        Dim zin0, zin1, zin2 As Boolean
        zin0 = (z0 >= zmin AndAlso z0 <= zmax)
        zin1 = (z1 >= zmin AndAlso z1 <= zmax)
        zin2 = (z2 >= zmin AndAlso z2 <= zmax)
        If zin0 AndAlso zin1 AndAlso zin2 Then
          ve2_ifor(ii \ 3) = tfo
        Else
          Continue For
        End If

      End If

    Next

  End Sub

  Friend Sub ve3_assegna_foresta_per_poligono(ByVal pol As G2dPoligono, ByVal tfo As Integer, ByVal tass As TipoSelezioneTriangolo)
    ' Polygons with fewer than three vertices are ignored; only x and y are tested, so elevation
    ' plays no part in the selection.
    If pol.NumVertici < 3 Then Exit Sub

    Dim ii As Integer
    Dim x0, x1, x2, y0, y1, y2, xb, yb As Double
    For ii = 0 To ve2_nind - 1 Step 3
      x0 = ve2_x(ve2_ind(ii))
      x1 = ve2_x(ve2_ind(ii + 1))
      x2 = ve2_x(ve2_ind(ii + 2))
      y0 = ve2_y(ve2_ind(ii))
      y1 = ve2_y(ve2_ind(ii + 1))
      y2 = ve2_y(ve2_ind(ii + 2))
      If tass = TipoSelezioneTriangolo.BaricentroIncluso Then
        xb = (x0 + x1 + x2) / 3
        yb = (y0 + y1 + y2) / 3
        If Not pol.Contiene(New G2dPunto(xb, yb)) Then Continue For
        ve2_ifor(ii \ 3) = tfo
      ElseIf tass = TipoSelezioneTriangolo.AlmenoUnVertice Then
        ' OrElse stops at the first contained vertex, so the remaining Contiene calls are skipped.
        If pol.Contiene(New G2dPunto(x0, y0)) OrElse _
           pol.Contiene(New G2dPunto(x1, y1)) OrElse _
           pol.Contiene(New G2dPunto(x2, y2)) Then
          ve2_ifor(ii \ 3) = tfo
        Else
          Continue For
        End If
      Else  'TipoSelezioneTriangolo.TuttiVertici
        If pol.Contiene(New G2dPunto(x0, y0)) AndAlso _
           pol.Contiene(New G2dPunto(x1, y1)) AndAlso _
           pol.Contiene(New G2dPunto(x2, y2)) Then
          ve2_ifor(ii \ 3) = tfo
        Else
          Continue For
        End If
      End If

    Next

  End Sub

  Friend Sub ve3_trasla_vertici_per_poligono(ByVal pol As G2dPoligono, ByVal dx As Double, ByVal dy As Double, ByVal dz As Double)
    If pol.NumVertici < 3 Then Exit Sub

    Dim ii As Integer
    Dim x, y As Double
    ' Loops over vertices rather than triangles, so a vertex shared by several triangles moves
    ' only once; the containment test uses the position before the shift.
    For ii = 0 To ve2_nro - 1
      x = ve2_x(ii)
      y = ve2_y(ii)
      If pol.Contiene(New G2dPunto(x, y)) Then
        ve2_x(ii) += dx
        ve2_y(ii) += dy
        ve2_z(ii) += dz
      End If
    Next

  End Sub

  Friend Sub ve3_assegna_vertici_per_poligono(ByVal pol As G2dPoligono, ByVal vx As Double?, ByVal vy As Double?, ByVal vz As Double?)
    If pol.NumVertici < 3 Then Exit Sub

    Dim ii As Integer
    Dim x, y As Double
    For ii = 0 To ve2_nro - 1
      x = ve2_x(ii)
      y = ve2_y(ii)
      If pol.Contiene(New G2dPunto(x, y)) Then
        ' A Nothing argument leaves that coordinate unchanged, so passing only vz sets every
        ' enclosed vertex to one elevation.
        ve2_x(ii) = If(vx Is Nothing, ve2_x(ii), vx)
        ve2_y(ii) = If(vy Is Nothing, ve2_y(ii), vy)
        ve2_z(ii) = If(vz Is Nothing, ve2_z(ii), vz)
      End If
    Next

  End Sub

  'nro e valore isoipse

  Friend Sub ii3_svuota_isoipse()
    ii2_isoip = 1 'per indicare che l'azione non e' piu aperta
    ii2_nro = 0
    ' Clears fixed extents of 21 × 11 × 1001 elements whatever ii2_nro was, so the arrays must be
    ' at least that large.
    For ii As Integer = 0 To 20
      ii2_lz(ii) = 0
      ii2_nc(ii) = 0
      For jj As Integer = 0 To 10
        ii2_npt(ii, jj) = 0
        For kk As Integer = 0 To 1000
          ii2_px(ii, jj, kk) = 0
          ii2_py(ii, jj, kk) = 0
          ii2_pz(ii, jj, kk) = 0
        Next
      Next
    Next
  End Sub

End Class
