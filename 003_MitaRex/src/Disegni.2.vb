Option Compare Text

Imports MideVan
Imports XColor = Microsoft.Xna.Framework.Color

''' <summary>
''' Elementi della vista 3D del versante e delle opere: versante (un colore, per tipo di terreno, per
''' quota, per risultato sui triangoli), barriere, rilevati e fossati, sezioni di controllo, piano del
''' profilo 2D e loro evidenziazioni. Ogni triangolo e' un poligono pieno; la vista GDI+ non usa le luci
''' ne' lo sfumato, per cui i parametri relativi sono accettati e non cambiano il disegno.
''' </summary>
Partial Module Disegni

#Region "D3D - Versante e opere"

    ''' <summary>
    ''' Passes a single colour and zero lift for every triangle to d3D_versante_; sfum and luci are
    ''' not read here.
    ''' </summary>
    Friend Sub d3D_versante_dati_monocromatico(ByVal db As DBGeoMassi, ByVal iele As List(Of XnaElemento), ByVal col As System.Drawing.Color,
                                               ByVal sfum As Boolean, ByVal bordi As Boolean, ByVal trsp As Boolean, ByVal luci As Boolean)
        ' The colour is converted once, outside the per-triangle lambda, so every triangle gets
        ' the same XColor value.
        Dim c As XColor = d3D_colore_(col, trsp)
        d3D_versante_(db, iele, Function(it) c, Function(it) 0.0, bordi, trsp)
    End Sub

    Friend Sub d3D_versante_dati_tipoterreno(ByVal db As DBGeoMassi, ByVal iele As List(Of XnaElemento),
                                             ByVal sfum As Boolean, ByVal bordi As Boolean, ByVal trsp As Boolean, ByVal luci As Boolean)
        ' Each triangle's terrain index from ve2_iter is clamped into 0..te2_nro-1 before indexing
        ' te2_colr. With 3 terrains, index 5 becomes 2 and -1 becomes 0.
        d3D_versante_(db, iele, Function(it) d3D_colore_(db.te2_colr(Math.Max(0, Math.Min(db.ve2_iter(it), db.te2_nro - 1))), trsp),
                      Function(it) 0.0, bordi, trsp)
    End Sub

    Friend Sub d3D_versante_dati_perquota(ByVal db As DBGeoMassi, ByVal iele As List(Of XnaElemento),
                                          ByVal sfum As Boolean, ByVal bordi As Boolean, ByVal trsp As Boolean, ByVal luci As Boolean)
        ' zmin and zmax are the extremes of the whole mesh, so the colour scale is the same for
        ' every triangle.
        Dim zmin, zmax As Double
        db.ve3_z_minmax(zmin, zmax)
        ' The colour is taken at the mean height of the triangle's three vertices. For vertex
        ' heights 100, 130 and 160 the colour is read at 130.
        d3D_versante_(db, iele, Function(it) d3D_colore_da_quote_(zmin, zmax,
                                    (db.ve2_z(db.ve2_ind(3 * it)) + db.ve2_z(db.ve2_ind(3 * it + 1)) + db.ve2_z(db.ve2_ind(3 * it + 2))) / 3, trsp),
                      Function(it) 0.0, bordi, trsp)
    End Sub

    ''' <summary>Triangoli colorati col risultato pmr e sollevati di elev volte il valore normalizzato.</summary>
    Friend Sub d3D_versante_risultati_tri(ByVal db As DBGeoMassi, ByVal ri As DBRisultati, ByVal iele As List(Of XnaElemento),
                                          ByVal pmr As ColoreTriangoli, ByVal trsp As Boolean, ByVal elev As Double)
        ' Without results for the triangles, the mesh is drawn in the plain colour ParColor(28),
        ' with no borders, instead of drawing nothing.
        If ri.cm2_da Is Nothing OrElse ri.cm2_da.DatiTriangoli Is Nothing Then
            d3D_versante_dati_monocromatico(db, iele, g_dp.ParGlo(Pgl.R0).ParColor(28), False, False, trsp, False)
            Return
        End If
        ' Lift is applied only when elev exceeds 1e-6; otherwise triangles stay on the ground.
        ' Result triangles are always drawn without borders.
        d3D_versante_(db, iele, Function(it) d3D_colore_da_risultati_tri(ri, it, pmr, trsp),
                      Function(it) If(elev > 0.000001, elev * d3D_coe_da_risultati_tri(ri, it, pmr), 0.0), False, trsp)
    End Sub

    ''' <summary>
    ''' Does the shared work for every slope colouring: turns each triangle into a 3-vertex polygon
    ''' and asks the two callbacks, by triangle index, for its colour and its vertical offset.
    ''' </summary>
    Private Sub d3D_versante_(ByVal db As DBGeoMassi, ByVal iele As List(Of XnaElemento), ByVal colore As Func(Of Integer, XColor),
                              ByVal dz As Func(Of Integer, Double), ByVal bordi As Boolean, ByVal trsp As Boolean)
        ' ve2_ind holds three vertex indices per triangle, so integer division gives the triangle
        ' count. With ve2_nind = 7, only triangles 0 and 1 are built and the last index is
        ' ignored.
        For it As Integer = 0 To db.ve2_nind \ 3 - 1
            Dim pl As New G3dPolilinea(3)
            ' The offset is read once per triangle and added to all three vertices, so the
            ' triangle is raised rigidly and keeps its shape.
            Dim h As Double = dz(it)
            For k As Integer = 0 To 2
                Dim iv As Integer = db.ve2_ind(3 * it + k)
                pl.Vertice(k) = New G3dPunto(db.ve2_x(iv), db.ve2_y(iv), db.ve2_z(iv) + h)
            Next
            ' The sn field in the tag is the triangle index, the same index passed to the colour
            ' and lift callbacks.
            iele.Add(New XnaEleIVBPoligono3dColori(pl, colore(it), bordi, trsp, String.Format("|vid=geomassi|pid=versante|sn={0}|", it)))
        Next
    End Sub

    ''' <summary>Moduli delle barriere (rete e montanti) con l'etichetta del primo montante.</summary>
    Friend Sub d3D_barriere(ByVal db As DBGeoMassi, ByVal ri As DBRisultati, ByVal iele As List(Of XnaElemento), ByVal bardisa As Boolean,
                            ByVal trsp As Boolean, ByVal luci As Boolean, ByVal tes As Boolean, ByVal graf As GeoCadutaMassi3D.DatiMoto)
        ' ParDouble(0) of the general options sets the size of every barrier label.
        Dim rsca As Single = System.Convert.ToSingle(g_dp.ParGlo(Pgl.R0).ParDouble(0))
        For ib As Integer = 0 To db.ba2_nro - 1
            ' Inactive barriers are skipped entirely, labels included, unless bardisa asks for
            ' them.
            If Not bardisa AndAlso Not db.ba2_att(ib) Then Continue For
            ' One module lies between each pair of consecutive posts, so a barrier with 4 posts
            ' gives modules 0, 1 and 2.
            For ip As Integer = 0 To db.ba2_npt(ib) - 2
                ' Active barriers use their own colour; inactive ones drawn because of bardisa use
                ' ParColor(36).
                d3D_barriera_(db, ib, ip, If(db.ba2_att(ib), db.ba2_colr(ib), g_dp.ParGlo(Pgl.R0).ParColor(36)), trsp,
                              String.Format("|vid=geomassi|pid=barriera|sn={0}|pn={1}|", ib, ip), iele)
            Next
            ' A label needs at least one post, because it is anchored on post 0.
            If tes AndAlso db.ba2_npt(ib) > 0 Then
                Dim x0, y0, z0 As Double
                ' If the base of post 0 is not found, only the label is dropped; the modules
                ' already added stay in iele.
                If Not db.ba3_base_barriera_(ib, 0, x0, y0, z0) Then Continue For
                ' The label sits at the top of the first post, its base height plus ba2_hi for
                ' post 0.
                Dim p As New G3dPunto(x0, y0, z0 + db.ba2_hi(ib, 0))
                Dim t As New XnaEleTesto2D(p, d3D_testo_barriera_(db, ri, ib), rsca, String.Format("|vid=geomassi|pid=barriera|sn={0}|", ib))
                t.Allineamento = G2d.Allineamento.SopraCentro
                iele.Add(t)
            End If
        Next
    End Sub

    Friend Sub d3D_barriera_evi(ByVal ibr As Integer, ByVal ipt As Integer, ByVal inf As String, ByVal db As DBGeoMassi, ByVal iele As List(Of XnaElemento))
        ' Valid module indices run from 0 to ba2_npt - 2, matching the loop in d3D_barriere.
        If ibr < 0 OrElse ibr >= db.ba2_nro OrElse ipt < 0 OrElse ipt > db.ba2_npt(ibr) - 2 Then Return
        ' The highlight is always opaque, in the selection colour ParColor(19).
        d3D_barriera_(db, ibr, ipt, g_dp.ParGlo(Pgl.R0).ParColor(19), False, inf, iele)
    End Sub

    Private Sub d3D_barriera_(ByVal db As DBGeoMassi, ByVal ib As Integer, ByVal ip As Integer, ByVal col As System.Drawing.Color, ByVal trsp As Boolean,
                              ByVal inf As String, ByVal iele As List(Of XnaElemento))
        Dim vx() As Double = Nothing, vy() As Double = Nothing, vz() As Double = Nothing
        Dim ind() As Integer = Nothing
        Dim zon() As GeoCadutaMassi3D.ZonaBarriera = Nothing
        ' Calls ba3_tri_barriera_ with False, while calcola_traiettorie calls it with True. If it
        ' returns False, the module is not drawn.
        If Not db.ba3_tri_barriera_(ib, ip, False, vx, vy, vz, ind, zon) Then Return
        d3D_triangoli_(vx, vy, vz, ind, d3D_colore_(col, trsp), True, trsp, inf, iele)
    End Sub

    ''' <summary>Rilevati (rp2_rht &gt; 0) e fossati (rp2_fht &gt; 0), tratto per tratto.</summary>
    Friend Sub d3D_rilevati(ByVal db As DBGeoMassi, ByVal ri As DBRisultati, ByVal iele As List(Of XnaElemento),
                            ByVal trsp As Boolean, ByVal luci As Boolean, ByVal tes As Boolean)
        ' Each segment between two consecutive points of an entry can produce both an embankment
        ' and a ditch, and both share one tag.
        For irp As Integer = 0 To db.rp2_nro - 1
            For ipt As Integer = 0 To db.rp2_npt(irp) - 2
                Dim vx() As Double = Nothing, vy() As Double = Nothing, vz() As Double = Nothing
                Dim ind() As Integer = Nothing
                Dim inf As String = String.Format("|vid=geomassi|pid=rilevato|sn={0}|pn={1}|", irp, ipt)
                ' The same vx, vy, vz and ind variables are reused for the ditch below, which
                ' reads them only if rp3_tri_fossato_ succeeds.
                If db.rp2_rht(irp) > 0 AndAlso db.rp3_tri_rilevato_(irp, ipt, vx, vy, vz, ind) Then
                    d3D_triangoli_(vx, vy, vz, ind, d3D_colore_(g_dp.ParGlo(Pgl.R0).ParColor(31), trsp), True, trsp, inf, iele)
                End If
                If db.rp2_fht(irp) > 0 AndAlso db.rp3_tri_fossato_(irp, ipt, vx, vy, vz, ind) Then
                    d3D_triangoli_(vx, vy, vz, ind, d3D_colore_(g_dp.ParGlo(Pgl.R0).ParColor(32), trsp), True, trsp, inf, iele)
                End If
            Next
        Next
    End Sub

    ''' <summary>Sezioni di controllo: piani verticali dalla quota minima alla massima del versante.</summary>
    Friend Sub d3D_sezioni(ByVal db As DBGeoMassi, ByVal ri As DBRisultati, ByVal iele As List(Of XnaElemento),
                           ByVal trsp As Boolean, ByVal luci As Boolean, ByVal tes As Boolean, ByVal graf As GeoCadutaMassi3D.DatiMoto)
        ' Sections use the same label size as barriers, from ParDouble(0).
        Dim rsca As Single = System.Convert.ToSingle(g_dp.ParGlo(Pgl.R0).ParDouble(0))
        For isz As Integer = 0 To db.sc2_nro - 1
            Dim inf As String = String.Format("|vid=geomassi|pid=sezione|sn={0}|", isz)
            d3D_sezione_(db, isz, g_dp.ParGlo(Pgl.R0).ParColor(18), trsp, inf, iele)
            If tes Then
                Dim zmin, zmax As Double
                db.ve3_z_minmax(zmin, zmax)
                ' The label is placed above the midpoint of the section line, at the highest point
                ' of the mesh, so it sits on top of the vertical plane drawn by d3D_sezione_.
                Dim t As New XnaEleTesto2D(New G3dPunto((db.sc2_x0(isz) + db.sc2_x1(isz)) / 2, (db.sc2_y0(isz) + db.sc2_y1(isz)) / 2, zmax),
                                           d3D_testo_sezione_(db, ri, isz), rsca, inf)
                t.Allineamento = G2d.Allineamento.SopraCentro
                iele.Add(t)
            End If
        Next
    End Sub

    Friend Sub d3D_sezione_evi(ByVal isz As Integer, ByVal inf As String, ByVal db As DBGeoMassi, ByVal iele As List(Of XnaElemento))
        ' Out-of-range indices draw nothing rather than throwing.
        If isz < 0 OrElse isz >= db.sc2_nro Then Return
        d3D_sezione_(db, isz, g_dp.ParGlo(Pgl.R0).ParColor(19), False, inf, iele)
    End Sub

    Private Sub d3D_sezione_(ByVal db As DBGeoMassi, ByVal isz As Integer, ByVal col As System.Drawing.Color, ByVal trsp As Boolean,
                             ByVal inf As String, ByVal iele As List(Of XnaElemento))
        ' The section is a vertical rectangle over its plan line, built by d3D_piano_verticale_.
        d3D_piano_verticale_(db.sc2_x0(isz), db.sc2_y0(isz), db.sc2_x1(isz), db.sc2_y1(isz), db, d3D_colore_(col, trsp), trsp, inf, iele)
    End Sub

    ''' <summary>Piano verticale del profilo 2D (se2_p2d), semitrasparente, nel colore delle selezioni.</summary>
    Friend Sub d3D_piano2d(ByVal db As DBGeoMassi, ByVal iele As List(Of XnaElemento), ByVal luci As Boolean)
        Dim col As System.Drawing.Color = g_dp.ParGlo(Pgl.R0).ParColor(7)
        ' The 2D profile plane always uses alpha 125, whatever trsp a caller might use elsewhere.
        d3D_piano_verticale_(db.se2_p2d_x0, db.se2_p2d_y0, db.se2_p2d_x1, db.se2_p2d_y1, db, New XColor(col.R, col.G, col.B, 125), True,
                             "|vid=geomassi|pid=piano_2d|sn=0|", iele)
    End Sub

    Private Sub d3D_piano_verticale_(ByVal x0 As Double, ByVal y0 As Double, ByVal x1 As Double, ByVal y1 As Double, ByVal db As DBGeoMassi,
                                     ByVal c As XColor, ByVal trsp As Boolean, ByVal inf As String, ByVal iele As List(Of XnaElemento))
        ' The plane spans the full height range of the mesh, so it cuts through the whole slope
        ' wherever it lies.
        Dim zmin, zmax As Double
        db.ve3_z_minmax(zmin, zmax)
        Dim pl As New G3dPolilinea(4)
        ' The vertices follow the rectangle's edge (bottom 0 to 1, then top 1 to 0), so the
        ' polygon does not cross itself.
        pl.Vertice(0) = New G3dPunto(x0, y0, zmin)
        pl.Vertice(1) = New G3dPunto(x1, y1, zmin)
        pl.Vertice(2) = New G3dPunto(x1, y1, zmax)
        pl.Vertice(3) = New G3dPunto(x0, y0, zmax)
        iele.Add(New XnaEleIVBPoligono3dColori(pl, c, True, trsp, inf))
    End Sub

    Private Sub d3D_triangoli_(ByVal vx() As Double, ByVal vy() As Double, ByVal vz() As Double, ByVal ind() As Integer, ByVal c As XColor,
                               ByVal bordi As Boolean, ByVal trsp As Boolean, ByVal inf As String, ByVal iele As List(Of XnaElemento))
        ' ind holds three vertex indices per triangle into vx, vy and vz. Any one or two leftover
        ' indices are ignored.
        For it As Integer = 0 To ind.Length \ 3 - 1
            Dim pl As New G3dPolilinea(3)
            For k As Integer = 0 To 2
                Dim iv As Integer = ind(3 * it + k)
                pl.Vertice(k) = New G3dPunto(vx(iv), vy(iv), vz(iv))
            Next
            iele.Add(New XnaEleIVBPoligono3dColori(pl, c, bordi, trsp, inf))
        Next
    End Sub

    ''' <summary>Colore XNA da un colore di sistema; trasparente vuol dire alfa 125, come i piani di selezione.</summary>
    Private Function d3D_colore_(ByVal col As System.Drawing.Color, ByVal trsp As Boolean) As XColor
        ' Opaque means alpha 255. Transparent is fixed at 125, the same alpha d3D_piano2d uses.
        Return New XColor(col.R, col.G, col.B, If(trsp, 125, 255))
    End Function

#End Region

End Module
