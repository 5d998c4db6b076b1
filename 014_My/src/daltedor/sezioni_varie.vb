' Builds and edits cross-sections held in sezioni_database objects: standard shapes are generated,
' then moved, rotated, inset by a cover distance, compared and deduplicated. Geometry lives in the
' object's per-contour arrays of Z, Y and a radius per vertex. se3_sezione_limiti turns that
' geometry into derived values by first calling se3_creaSezioEsplosa, which rewrites the
' module-wide se4_ arrays, and then integrating over those arrays. The se4_ arrays are shared
' state that each exploded build overwrites, so readers such as se3_punto_dentro_sezione_ rebuild
' them before reading. Many editing routines report through a ByRef ritorno: 1 for success, 0 for
' refusal or failure.
Namespace daltedor
Module sezioni_varie

    '
#Region "COSTANTI"
    ''' <summary>
    ''' Tolerances of 1e-7: values below them count as zero in the length, area, angle and
    ''' coordinate comparisons made across this module.
    ''' </summary>
    Const NULLOLOC_generico As Double = 0.0000001
    Const NULLOLOC_geometria As Double = 0.0000001
    '
    Const DISTANZAMAXARCHI As Double = 2
    Const SUDDMAXARCHI As Integer = 20
    Const SUDDMINARCHI As Integer = 5
    '
    Public Const SE1002 As Integer = 10
    Public Const SE1003 As Integer = 100
    Public Const SE1004 As Integer = 300
    '
#End Region

#Region "VARIABILI PUBBLICHE"
    '
    ' SEZIONE ESPLOSA
    '
    ' sez contorni
    Public se4_nroCoE As Integer
    ''' <summary>
    ''' Vertex count of each exploded contour. The valid vertices of contour c are indices 0 to
    ''' se4_nroVeE(c) - 1, and se4_nroCoE tells how many contours are valid.
    ''' </summary>
    Public se4_nroVeE(SE1002) As Integer           ' 0-based
    ''' <summary>
    ''' The two extra columns past SE1004 hold the copies of vertices 0 and 1 written by
    ''' se5_assegnaPuntiEsterni, so loops can read index v + 1 or v + 2 past the last vertex without
    ''' wrapping.
    ''' </summary>
    Public se4_ZveE(SE1002, SE1004 + 2) As Double
    Public se4_YveE(SE1002, SE1004 + 2) As Double
    ''' <summary>
    ''' Filled by creaSezioneEsplosa through its last argument, in the same call that fills the
    ''' exploded coordinates.
    ''' </summary>
    Public se4_pveOri(SE1002, SE1004) As Integer
    '
#End Region

#Region "SUBROUTINE VARIE"

    '---------------------------
    Public Sub se5_assegnaPuntiEsterni()
        ' Closes every exploded contour by appending copies of its first two vertices after the
        ' last one: with 4 vertices, slots 4 and 5 receive vertices 0 and 1. It must run after
        ' each exploded build, because se3_sezione_limiti reads vertex v + 1 at v = n - 1 and
        ' relies on that copy to close the last side.
        Dim c As Integer

        For c = 0 To se4_nroCoE - 1
            se4_ZveE(c, se4_nroVeE(c)) = se4_ZveE(c, 0)
            se4_ZveE(c, se4_nroVeE(c) + 1) = se4_ZveE(c, 1)
            se4_YveE(c, se4_nroVeE(c)) = se4_YveE(c, 0)
            se4_YveE(c, se4_nroVeE(c) + 1) = se4_YveE(c, 1)
        Next

    End Sub
    '---------------------------
    Public Function se5_Zve_(ByVal puncon As Integer, ByVal punver As Integer) As Double


        ' The ByRef wrap changes only this function's own copy of punver. A caller index of -1 on
        ' a 4-vertex contour reads vertex 3, and the caller's variable stays unchanged.
        se5_PunVeRagionato(puncon, punver)
        se5_Zve_ = se4_ZveE(puncon, punver)

    End Function
    '---------------------------
    Public Function se5_Yve_(ByVal puncon As Integer, ByVal punver As Integer) As Double
        '
        se5_PunVeRagionato(puncon, punver)
        se5_Yve_ = se4_YveE(puncon, punver)

    End Function
    '---------------------------
    Public Sub se5_PunVeRagionato(ByVal puncon As Integer, ByRef punver As Integer)

        ' Folds an index that is one lap out of range back into 0..n-1: with n = 4, index 5
        ' becomes 1 and -1 becomes 3. Only a single lap is folded.
        If punver > se4_nroVeE(puncon) - 1 Then
            punver = punver - se4_nroVeE(puncon)
        Else
            If punver < 0 Then
                punver = punver + se4_nroVeE(puncon)
            End If
        End If

    End Sub

    '---------------------------
    Public Sub se3_annullaRaggi(ByVal ds1 As sezioni_database)
        ' Sets every vertex radius of every contour to zero. The rectangle and polygon builders
        ' rely on this so that no radius left from earlier contents stays on their new sides.
        Dim b As Integer
        Dim v As Integer
        '
        For b = 0 To ds1.se2_nroCon - 1
            For v = 0 To ds1.se2_NroVer(b) - 1
                ds1.se2_Rver(b, v) = 0
            Next
        Next

    End Sub
    '---------------------------
    Public Sub se3_inserisciSezioneStandard(ByVal ds1 As sezioni_database,
                                            ByVal tipo As String, ByRef ritorno As Integer,
                                            ByVal dim0 As Double, Optional ByVal dim1 As Double = 0,
                                            Optional ByVal par1 As Integer = 0,
                                            Optional ByVal posizioneorigine As Integer = 0,
                                            Optional ByVal assegnatiposezione As String = "non_definito")
        '
        Dim d As Double
        Dim g As Double
        Dim v As Integer
        Dim tiposezione As String
        '
        tiposezione = ""
        ' ritorno starts at 1 and becomes 0 only for an unknown type, bad polygon data or a
        ' failure in se3_sezione_limiti. Invalid rectangle or circle sizes are replaced by 30
        ' after a warning, and the build continues.
        ritorno = 1
        '
        If UCase(tipo) = "RETTANGOLARE" Or UCase(tipo) = "GENERICA" Then
            '
            '  RETTANGOLARE / GENERICA
            '
            If dim0 < NULLOLOC_geometria Or dim1 < NULLOLOC_geometria Then
                MsgBox("Dimensione non ammessa.", vbExclamation + vbOKOnly, "INSERISCI SEZIONE STANDARD")
                If dim0 < NULLOLOC_geometria Then dim0 = 30.0#
                If dim1 < NULLOLOC_geometria Then dim1 = 30.0#
            End If
            '
            tiposezione = UCase(tipo)
            '
            ds1.se2_nroCon = 1
            ' Setting the count to 1 drops any other contours ds1 held; their array contents
            ' remain, but the loops bounded by se2_nroCon no longer read them.
            ds1.se2_NroVer(0) = 4
            '
            ds1.se2_Zver(0, 0) = -dim0 / 2
            ds1.se2_Zver(0, 1) = dim0 / 2
            ds1.se2_Zver(0, 2) = dim0 / 2
            ds1.se2_Zver(0, 3) = -dim0 / 2
            ds1.se2_Yver(0, 0) = dim1 / 2
            ds1.se2_Yver(0, 1) = dim1 / 2
            ds1.se2_Yver(0, 2) = -dim1 / 2
            ds1.se2_Yver(0, 3) = -dim1 / 2
            '
            se3_annullaRaggi(ds1)
            '
        ElseIf UCase(tipo) = "CIRCOLARE" Then
            '
            '  CIRCOLARE
            '
            If dim0 < NULLOLOC_geometria Then
                MsgBox("Dimensione non ammessa.", vbExclamation + vbOKOnly, "INSERISCI SEZIONE STANDARD")
                dim0 = 30.0#
            End If
            '
            Dim npun As Integer = 4
            ' Four vertices a quarter turn apart, with Z from the sine and Y from the cosine, so
            ' they start at the top and run clockwise. dim0 = 30 gives (0,15), (15,0), (0,-15),
            ' (-15,0), and each vertex carries radius 15.
            Dim di As Double = 2 * Math.PI / npun
            d = dim0 / 2
            '
            tiposezione = "CIRCOLARE"
            '
            ds1.se2_nroCon = 1
            ds1.se2_NroVer(0) = npun
            '
            For v = 0 To npun - 1
                ' Rounding to 3 decimals turns results such as 15*cos(pi/2) into an exact 0.
                ds1.se2_Zver(0, v) = Math.Round(d * Math.Sin(di * v), 3)
                ds1.se2_Yver(0, v) = Math.Round(d * Math.Cos(di * v), 3)
                ds1.se2_Rver(0, v) = d
            Next
            '
        ElseIf UCase(tipo) = "POLIGONALE" Then
            '
            '  POLIGONALE
            '
            If dim0 < NULLOLOC_geometria Or par1 < 3 Then
                ' Bad polygon data leaves ds1 untouched and returns 0, unlike the rectangle and
                ' circle cases, which substitute a default size.
                MsgBox("Sezione poligonale: dati errati.", vbExclamation + vbOKOnly, "INSERISCI SEZIONE STANDARD")
                ritorno = 0
                Exit Sub
            End If
            '
            tiposezione = "POLIGONALE"
            '
            ds1.se2_nroCon = 1
            ds1.se2_NroVer(0) = par1
            '
            g = dim1
            For v = 0 To par1 - 1
                ' Vertex v lies at angle dim1 - 2*pi*v/par1 on a circle of diameter dim0, with
                ' dim1 read as a start angle in radians. par1 = 4, dim0 = 20, dim1 = 0 gives
                ' (10,0), (0,-10), (-10,0), (0,10).
                g = dim1 - 2 * Math.PI / par1 * v
                ds1.se2_Zver(0, v) = dim0 / 2 * Math.Cos(g)
                ds1.se2_Yver(0, v) = dim0 / 2 * Math.Sin(g)
            Next
            '
            se3_annullaRaggi(ds1)
            '
        Else
            '
            MsgBox("Sezione non riconosciuta.", vbExclamation + vbOKOnly, "INSERISCI SEZIONE STANDARD")
            ritorno = 0
            Exit Sub
            '
        End If
        '
        If assegnatiposezione = "non_definito" Then
            ' A label passed in assegnatiposezione overrides the computed type; se3_ruotasezione
            ' and se3_sezioniUguali_ later read this field.
            ds1.se2_tipo = tiposezione
        Else
            ds1.se2_tipo = assegnatiposezione
        End If
        '
        se3_poszionaSezione(ds1, posizioneorigine)
        se3_sezione_limiti(ds1, ritorno, 1)
        '
        If ritorno = 0 Then
            Exit Sub
        End If

    End Sub
    '---------------------------
    Public Sub se3_ruotasezione(ByVal ds1 As sezioni_database,
                                ByVal angolo As Double, Optional ByVal gestiscitipo As Integer = 1)
        ' Rotates every vertex by angolo about the origin (zc = yc = 0) and leaves radii
        ' unchanged. For rectangular and circular types it then either rebuilds the standard shape
        ' or relabels it GENERICA, depending on whether the angle is a whole number of quarter
        ' turns.
        Dim t As Double
        Dim b As Integer
        Dim v As Integer
        Dim zp As Double
        Dim yp As Double
        Dim zn As Double
        Dim yn As Double
        Dim vettore(2) As Double
        Dim zc As Double = 0
        Dim yc As Double = 0
        '
        If Math.Abs(angolo) < NULLOLOC_generico Then Exit Sub
        For b = 0 To ds1.se2_nroCon - 1
            For v = 0 To ds1.se2_NroVer(b) - 1
                ' vettore orientato verso il vertice in esame
                ' e intensita del vettore unitaria
                v2d.op_vett_piani_cond.vettore_da_segmento(zc, yc, ds1.se2_Zver(b, v), ds1.se2_Yver(b, v), vettore)
                v2d.op_vett_piani_cond.ruota_vettore(vettore, angolo)
                v2d.op_vett_piani_cond.puntopiuvettore(0, 0, zn, yn, vettore)
                ' Rounding to 4 decimals keeps quarter-turn rotations on exact values.
                ds1.se2_Zver(b, v) = Math.Round(zn, 4)
                ds1.se2_Yver(b, v) = Math.Round(yn, 4)
            Next
        Next
        '
        If gestiscitipo = 1 Then
            If LCase(Trim(ds1.se2_tipo)) = "rettangolare" Then
                ' t counts quarter turns. angolo = pi/4 gives t = 0.5, and the type becomes
                ' GENERICA. angolo = pi gives t = 2, and the rectangle is rebuilt by
                ' se3_inserisciSezioneStandard from ds1.zing_() and ds1.ying_() and repositioned
                ' with mode 0.
                t = angolo / (Math.PI / 2)
                If Math.Abs(t - Math.Round(t)) > NULLOLOC_generico Then
                    ds1.se2_tipo = "GENERICA"
                Else
                    se3_inserisciSezioneStandard(ds1, "RETTANGOLARE", b, ds1.zing_(), ds1.ying_())
                End If
            ElseIf LCase(Trim(ds1.se2_tipo)) = "circolare" Then
                ' Same quarter-turn test for the circular type; the rebuild passes only
                ' ds1.zing_() as the diameter.
                t = angolo / (Math.PI / 2)
                If Math.Abs(t - Math.Round(t)) > NULLOLOC_generico Then
                    ds1.se2_tipo = "GENERICA"
                Else
                    se3_inserisciSezioneStandard(ds1, "CIRCOLARE", b, ds1.zing_())
                End If
            Else
            End If
        End If

    End Sub
    '---------------------------
    Public Sub se3_poszionaSezione(ByVal ds1 As sezioni_database, ByVal posizioneorigine As Integer)
        ' Shifts Z so the midpoint of zmin_ and zmax_ lands on 0. For Y, posizioneorigine 0
        ' centres ymin_..ymax_, 1 puts ymax_ at 0, and any other value puts ymin_ at 0. With ymin_
        ' = -5 and ymax_ = 15, modes 0, 1 and 2 give dy = -5, -15 and 5.
        Dim ym As Double
        Dim yMx As Double
        Dim dy As Double
        Dim zm As Double
        Dim zMx As Double
        Dim dz As Double
        '
        yMx = ds1.ymax_
        ym = ds1.ymin_
        zMx = ds1.zmax_
        zm = ds1.zmin_
        '
        dz = -(zMx + zm) / 2
        If posizioneorigine = 0 Then
            dy = -(yMx + ym) / 2
        ElseIf posizioneorigine = 1 Then
            dy = -yMx
        Else
            dy = -ym
        End If
        ' No translation is made when both shifts are below the geometry tolerance.
        If Math.Abs(dy) < NULLOLOC_geometria And Math.Abs(dz) < NULLOLOC_geometria Then Exit Sub
        se3_traslaSezione(ds1, dz, dy)
        '
    End Sub
    '---------------------------
    Public Sub se3_traslaSezione(ByVal ds1 As sezioni_database, ByVal dz As Double, ByVal dy As Double)
        ' Adds dz and dy to the vertex coordinates of every contour; radii are left alone because
        ' a translation keeps arc sizes.
        Dim v As Integer
        Dim b As Integer
        '
        For b = 0 To ds1.se2_nroCon - 1
            For v = 0 To ds1.se2_NroVer(b)
                ds1.se2_Zver(b, v) = ds1.se2_Zver(b, v) + dz
                ds1.se2_Yver(b, v) = ds1.se2_Yver(b, v) + dy
            Next
        Next

    End Sub
    '---------------------------
    Public Sub se3_arrotondaCoordinate(ByVal ds1 As sezioni_database, Optional ByVal decimali As Integer = 3)
        ' Rounds each stored Z and Y to decimali places, 3 by default; radii are left as stored.
        Dim v As Integer
        Dim b As Integer
        '
        For b = 0 To ds1.se2_nroCon - 1
            For v = 0 To ds1.se2_NroVer(b)
                ds1.se2_Zver(b, v) = Math.Round(ds1.se2_Zver(b, v), decimali)
                ds1.se2_Yver(b, v) = Math.Round(ds1.se2_Yver(b, v), decimali)
            Next
        Next

    End Sub
    '---------------------------
    Public Sub se3_invertiRotazione(ByVal ds1 As sezioni_database, ByVal puncon As Integer, ByRef ritorno As Integer)
        ' Reverses the travel direction of one contour and keeps vertex 0 as its start, so new
        ' vertex k is old vertex n - k. With n = 5 the coordinate swaps are 1<->4 and 2<->3, and
        ' the radius swaps are 0<->4 and 1<->3, which pairs each side with its reversed
        ' counterpart. Every radius is then negated.
        Dim v As Integer
        Dim inv As Integer
        '
        ritorno = 1
        '
        inv = CType(ds1.se2_NroVer(puncon) / 2 - 0.0001, Integer)
        For v = 0 To inv - 1
            VarBan.VarieBanali.scambio(ds1.se2_Zver(puncon, v + 1), ds1.se2_Zver(puncon, ds1.se2_NroVer(puncon) - 1 - v))
            VarBan.VarieBanali.scambio(ds1.se2_Yver(puncon, v + 1), ds1.se2_Yver(puncon, ds1.se2_NroVer(puncon) - 1 - v))
            VarBan.VarieBanali.scambio(ds1.se2_Rver(puncon, v), ds1.se2_Rver(puncon, ds1.se2_NroVer(puncon) - 1 - v))
        Next
        For v = 0 To ds1.se2_NroVer(puncon) - 1
            ds1.se2_Rver(puncon, v) = -ds1.se2_Rver(puncon, v)
        Next

    End Sub
    '---------------------------
    Public Sub se3_aggiungiVertice(ByVal ds1 As sezioni_database, _
                                   ByVal puncon As Integer, ByVal punver As Integer,
                                   ByRef ritorno As Integer)
        ' -------------------------------------
        ' Inserisce un nuovo vertice alla
        ' posizione punver.
        ' La posizione del nuovo vertice e
        ' coincidente con il vertice in essere
        ' ------------------------------------
        Dim v As Integer
        '
        ritorno = VarBan.VarieBanali.incrIndice_(ds1.se2_NroVer(puncon), _
                                     UBound(ds1.se2_Zver, 2), "vertici sezione", 1, 0)
        If ritorno = 0 Then Exit Sub
        ' Moves vertices punver+1 .. count-1 up one slot, working from the top down so nothing is
        ' overwritten before it is copied. Afterwards slots punver and punver+1 both hold the old
        ' vertex punver, including its radius. If incrIndice_ returns 0, the routine exits before
        ' any vertex moves.
        For v = ds1.se2_NroVer(puncon) - 1 To punver + 1 Step -1
            ds1.se2_Zver(puncon, v) = ds1.se2_Zver(puncon, v - 1)
            ds1.se2_Yver(puncon, v) = ds1.se2_Yver(puncon, v - 1)
            ds1.se2_Rver(puncon, v) = ds1.se2_Rver(puncon, v - 1)
        Next

    End Sub
    '------------------------------
    Public Function se3_numeroverticitototale_(ByVal ds1 As sezioni_database) As Integer
        ' Sums the vertex counts of all contours in ds1's own arrays, not in the exploded se4_
        ' arrays.
        Dim v As Integer
        Dim nroverticitot As Integer
        '
        nroverticitot = 0
        For v = 0 To ds1.se2_nroCon - 1
            nroverticitot += ds1.se2_NroVer(v)
        Next

        se3_numeroverticitototale_ = nroverticitot

    End Function
    '---------------------------
    Public Sub se3_eliminaVertice(ByVal ds1 As sezioni_database, _
                                  ByVal puncon As Integer, ByVal punver As Integer,
                                  ByRef ritorno As Integer)
        ' -------------------------------------
        ' Elimina il vertice alla posizione punver
        ' -------------------------------------
        Dim v As Integer
        '
        ritorno = 1
        ' Refused, with ritorno 0 and nothing changed, when punver is past the last vertex or the
        ' contour has fewer than 3 vertices.
        If punver > ds1.se2_NroVer(puncon) - 1 Or ds1.se2_NroVer(puncon) < 3 Then
            ritorno = 0
            Exit Sub
        End If
        ds1.se2_NroVer(puncon) -= 1
        ' Each later vertex moves down one slot together with its radius. The last old slot keeps
        ' its values, but it now lies outside the count.
        For v = punver To ds1.se2_NroVer(puncon) - 1
            ds1.se2_Zver(puncon, v) = ds1.se2_Zver(puncon, v + 1)
            ds1.se2_Yver(puncon, v) = ds1.se2_Yver(puncon, v + 1)
            ds1.se2_Rver(puncon, v) = ds1.se2_Rver(puncon, v + 1)
        Next

    End Sub
    '---------------------------
    Public Sub se3_eliminaContorno(ByVal ds1 As sezioni_database, _
                                   ByVal puncon As Integer,
                                   ByRef ritorno As Integer)
        Dim c As Integer
        Dim v As Integer
        '
        ritorno = 1
        ' The only remaining contour cannot be deleted, and an out-of-range puncon is refused;
        ' both cases return 0 without changes.
        If ds1.se2_nroCon < 2 Or puncon > ds1.se2_nroCon - 1 Then
            ritorno = 0
            Exit Sub
        End If
        ds1.se2_nroCon -= 1
        ' Later contours move down one slot together with their counts and radii. Only geometry
        ' moves here; the derived seC_ values are not recomputed.
        For c = puncon To ds1.se2_nroCon - 1
            ds1.se2_NroVer(c) = ds1.se2_NroVer(c + 1)
            For v = 0 To ds1.se2_NroVer(c)
                ds1.se2_Zver(c, v) = ds1.se2_Zver(c + 1, v)
                ds1.se2_Yver(c, v) = ds1.se2_Yver(c + 1, v)
                ds1.se2_Rver(c, v) = ds1.se2_Rver(c + 1, v)
            Next
        Next

    End Sub
    '---------------------------
    Public Sub se3_eliminaSezione(ByVal sb1() As sezioni_database, ByVal punsez As Integer,
                                  ByRef nrosez As Integer, ByRef ritorno As Integer)
        Dim b As Integer
        '
        ritorno = 1
        ' Refused when punsez is past the end or only one section exists. The count is reduced
        ' before shifting, so the loop moves sections punsez+1 .. old count-1 down by one.
        If punsez > nrosez - 1 Or nrosez < 2 Then
            ritorno = 0
            Exit Sub
        End If
        nrosez -= 1
        For b = punsez To nrosez - 1
            se3_copiaSezione(sb1(b + 1), sb1(b))
            ' se3_copiaSezione carries only type, description and geometry, so the derived values
            ' of each moved section are recomputed here. The first failure returns 0; nrosez has
            ' already been reduced by then, and the later sections are not yet shifted.
            se3_sezione_limiti(sb1(b), ritorno, 1)
            If ritorno = 0 Then Exit Sub
        Next

    End Sub
    '---------------------------
    Public Sub se3_copiaSezione(ByVal ds1 As sezioni_database, ByVal ds2 As sezioni_database)
        Dim b As Integer
        Dim v As Integer
        '
        ds2.se2_tipo = ds1.se2_tipo
        ds2.se2_descr = ds1.se2_descr
        ds2.se2_nroCon = ds1.se2_nroCon
        For b = 0 To ds2.se2_nroCon - 1
            ds2.se2_NroVer(b) = ds1.se2_NroVer(b)
            For v = 0 To ds2.se2_NroVer(b) - 1
                ds2.se2_Zver(b, v) = ds1.se2_Zver(b, v)
                ds2.se2_Yver(b, v) = ds1.se2_Yver(b, v)
                ds2.se2_Rver(b, v) = ds1.se2_Rver(b, v)
            Next
        Next

    End Sub
    '---------------------------
    Public Sub se3_creaSezioEsplosa(ByVal ds1 As sezioni_database, ByRef ritorno As Integer,
                                    Optional ByVal visualizzaerrore As Integer = 1)
        ' -----------------------------------------------
        ' Crea la sezione esplosa
        ' -----------------------------------------------
        '
        SezBan.SezBan_cond.creaSezioneEsplosa(ds1.se2_nroCon, ds1.se2_NroVer, _
                                ds1.se2_Zver, ds1.se2_Yver, ds1.se2_Rver, _
                               se4_nroCoE, se4_nroVeE, se4_ZveE, se4_YveE, ritorno,
                               visualizzaerrore,
                               DISTANZAMAXARCHI, SUDDMAXARCHI, SUDDMINARCHI, 0, Nothing, Nothing, se4_pveOri)
        ' Follows the exploded build, which overwrites the se4_ arrays from ds1's counts,
        ' coordinates and radii. This call fills ds1.seS_archi and ds1.seC_archi from the counts
        ' and radii, and se5_assegnaPuntiEsterni then pads the new exploded contours.
        SezBan.SezBan_cond.presenzadiarchiinsezione(ds1.se2_nroCon, ds1.se2_NroVer, ds1.se2_Rver, _
                                   ds1.seS_archi, ds1.seC_archi)
        '
        se5_assegnaPuntiEsterni()

    End Sub
    '---------------------------
    Public Function se3_punto_dentro_sezione_(ByVal ds1 As sezioni_database,
                                              ByVal zpun As Double, ByVal ypun As Double) As Integer
        ' Returns 1 when (zpun, ypun) lies in exploded contour 0 according to RegionMember_ with
        ' tolerance 1e-6, and 0 otherwise. Other contours are not consulted, and a failed exploded
        ' build returns 0. As a side effect, the se4_ arrays now describe ds1.
        Dim v As Integer
        Dim ritorno As Integer
        Dim zcont(SE1004) As Double
        Dim ycont(SE1004) As Double
        '
        se3_creaSezioEsplosa(ds1, ritorno)
        If ritorno = 0 Then
            se3_punto_dentro_sezione_ = 0
            Exit Function
        End If
        '
        For v = 0 To se4_nroVeE(0) - 1
            zcont(v + 1) = se4_ZveE(0, v)
            ycont(v + 1) = se4_YveE(0, v)
        Next
        If VarBan.VarieBanali.RegionMember_(zpun, ypun, se4_nroVeE(0), zcont, ycont, 0.000001) = 0 Then
            se3_punto_dentro_sezione_ = 0
        Else
            se3_punto_dentro_sezione_ = 1
        End If
        '
    End Function
    '---------------------------
    Public Sub se3_sezione_ridotta(ByVal ds1 As sezioni_database, ByVal ds2 As sezioni_database,
                                   ByVal copriferro As Double)
        ' Builds in ds2 a copy of ds1 with each vertex moved inward by copriferro, taking the new
        ' point from ds1.vertice_interno. Where that call returns itro = 0, the vertex keeps the
        ' copied position and radius.
        Dim b As Integer
        Dim v As Integer
        Dim itro As Integer
        Dim yint As Double
        Dim zint As Double
        '
        se3_copiaSezione(ds1, ds2)
        For b = 0 To ds1.se2_nroCon - 1
            For v = 0 To ds1.se2_NroVer(b) - 1
                ' sezone ridotta del copriferro nei vertici con raggio nullo
                ' e nei vertici appartenenti a solo un segmento
                ds1.vertice_interno(b, v, copriferro, zint, yint, itro)
                If itro Then
                    ds2.se2_Zver(b, v) = zint
                    ds2.se2_Yver(b, v) = yint
                    ' se arco ridotto allo spicco minimo e di raggio maggiore del copriferro
                    ' (il vertice interno sarebbe coincidente con il vertice iniziale)
                    If Math.Abs(ds1.se2_Rver(b, v)) > NULLOLOC_geometria AndAlso
                       ds1.lungh_lato_(b, v) > 2 * copriferro Then
                        ' With R = 50, a side length of 100 and copriferro = 3, the new radius is
                        ' 47. A zero radius, or a side no longer than 6, gives radius 0 in ds2.
                        ds2.se2_Rver(b, v) = ds1.se2_Rver(b, v) - copriferro
                    Else
                        ds2.se2_Rver(b, v) = 0
                    End If
                End If
            Next
        Next


    End Sub
    '---------------------------
    Public Sub se3_sezione_limiti(ByVal ds1 As sezioni_database, ByRef ritorno As Integer,
                                  Optional ByVal visualizzaerrore As Integer = 1)
        ' -------------------------------------------
        ' Aggiorna le proprieta della sezione
        ' in ds1:
        ' - archi del contorno e delle varie parti
        ' - maximi e minimi del contorno e della sez
        ' - perimetro e area geometrica
        ' - posizione del ccg e momenti d'inerzia baricentrici
        ' -------------------------------------------
        Dim zza As Double
        ' Each side from exploded vertex a to b is integrated as a straight segment. The terms
        ' below are closed forms of the integrals over z of y, y^2/2 and y^3/3 and of the matching
        ' z terms. Per contour this gives Acls = signed area, zb30 = first moment in y, zb20 =
        ' second moment in y, zb12 = first moment in z and zb02 = second moment in z.
        Dim yya As Double
        Dim zzb As Double
        Dim yyb As Double
        Dim zza2 As Double
        Dim zza3 As Double
        Dim zza4 As Double
        Dim yya2 As Double
        Dim yya3 As Double
        Dim yya4 As Double
        Dim zzb2 As Double
        Dim zzb3 As Double
        Dim zzb4 As Double
        Dim yyb2 As Double
        Dim yyb3 As Double
        Dim yyb4 As Double
        Dim v As Integer
        Dim b As Integer
        Dim zb02 As Double
        Dim zb20 As Double
        Dim zb30 As Double
        Dim zb12 As Double
        Dim yb02 As Double
        Dim yb20 As Double
        Dim yb30 As Double
        Dim yb12 As Double
        '
        ' crezione sezione esplosa
        '
        se3_creaSezioEsplosa(ds1, ritorno, visualizzaerrore)
        If ritorno = 0 Then Exit Sub
        ' inizializzazione min, max
        ds1.seS_zmin = se4_ZveE(0, 0)
        ds1.seS_ymin = se4_YveE(0, 0)
        ds1.seS_zmax = se4_ZveE(0, 0)
        ds1.seS_ymax = se4_YveE(0, 0)
        ds1.seS_pcls = 0
        ds1.seS_Acls = 0
        '
        ' integrazione sulle sigole parti
        '
        yb30 = 0
        yb20 = 0
        yb12 = 0
        yb02 = 0
        ' Contours are summed with their signs: a contour traversed so that its area comes out
        ' negative subtracts its area and moments from the totals.
        For b = 0 To se4_nroCoE - 1
            zb30 = 0
            zb20 = 0
            zb12 = 0
            zb02 = 0
            ' inizializzazione min, max
            ds1.seC_zmin(b) = se4_ZveE(b, 0)
            ds1.seC_ymin(b) = se4_YveE(b, 0)
            ds1.seC_zmax(b) = se4_ZveE(b, 0)
            ds1.seC_ymax(b) = se4_YveE(b, 0)
            '
            ds1.seC_Acls(b) = 0
            ds1.seC_pcls(b) = 0
            '
            ' integrazione arco per arco delle singole parti
            '
            For v = 0 To se4_nroVeE(b) - 1
                zza = se4_ZveE(b, v)
                yya = se4_YveE(b, v)
                zzb = se4_ZveE(b, v + 1)
                yyb = se4_YveE(b, v + 1)
                ' Extremes are widened with vertex v + 1 only. Since v + 1 runs from 1 to n and
                ' slot n holds the padded copy of vertex 0, every vertex is counted.
                ds1.seC_zmin(b) = Math.Min(ds1.seC_zmin(b), zzb)
                ds1.seC_zmax(b) = Math.Max(ds1.seC_zmax(b), zzb)
                ds1.seC_ymin(b) = Math.Min(ds1.seC_ymin(b), yyb)
                ds1.seC_ymax(b) = Math.Max(ds1.seC_ymax(b), yyb)
                ' perimetro
                ds1.seC_pcls(b) += Math.Pow((yya - yyb) * (yya - yyb) + (zzb - zza) * (zzb - zza), 0.5)
                ' area geometrica
                If Math.Abs(zzb - zza) < NULLOLOC_geometria Then Continue For
                ' Sides with no change in Z are skipped just above. Every term here is a multiple
                ' of zzb - zza, so such sides add nothing to area or moments, and their length has
                ' already gone into the perimeter.
                zza2 = zza * zza
                zza3 = zza2 * zza
                zza4 = zza3 * zza
                yya2 = yya * yya
                yya3 = yya2 * yya
                yya4 = yya3 * yya
                zzb2 = zzb * zzb
                zzb3 = zzb2 * zzb
                zzb4 = zzb3 * zzb
                yyb2 = yyb * yyb
                yyb3 = yyb2 * yyb
                yyb4 = yyb3 * yyb
                ' Trapezoid rule: (zzb - zza)(yya + yyb)/2. For the 30 x 20 rectangle the top side
                ' adds 30*20/2 = 300, and the bottom side, run with z decreasing at y = -10, adds
                ' another 300, for a total of 600.
                ds1.seC_Acls(b) += (-zza * yyb - yya * zza + zzb * yyb + yya * zzb) / 2
                zb30 += (-zza * yyb2 - zza * yyb * yya - zza * yya2 + yyb2 * zzb + yyb * yya * zzb + yya2 * zzb) / 6
                zb12 += (-zza2 * yyb - 2 * zza2 * yya + yya * zzb * zza - zza * yyb * zzb + 2 * zzb2 * yyb + zzb2 * yya) / 6
                ' For the same rectangle the top and bottom sides each add 30*4*1000/12 = 10000 to
                ' zb20, giving 20000 = 30*20^3/12.
                zb20 += (-zza * yyb3 - zza * yyb2 * yya - zza * yyb * yya2 - zza * yya3 + yyb3 * zzb + yyb2 * yya * zzb + yya2 * zzb * yyb + yya3 * zzb) / 12
                zb02 += (-zza3 * yyb - 3 * zza3 * yya + zza2 * yya * zzb - zza2 * zzb * yyb + zza * zzb2 * yya - zzb2 * zza * yyb + 3 * zzb3 * yyb + zzb3 * yya) / 12
            Next
            ' A negative signed area marks the contour as void in seC_vuoto.
            If ds1.seC_Acls(b) < 0 Then
                ds1.seC_vuoto(b) = 1
            Else
                ds1.seC_vuoto(b) = 0
            End If
            ' contributo globale
            ds1.seS_zmin = Math.Min(ds1.seS_zmin, ds1.seC_zmin(b))
            ds1.seS_ymin = Math.Min(ds1.seS_ymin, ds1.seC_ymin(b))
            ds1.seS_zmax = Math.Max(ds1.seS_zmax, ds1.seC_zmax(b))
            ds1.seS_ymax = Math.Max(ds1.seS_ymax, ds1.seC_ymax(b))
            ds1.seS_pcls = ds1.seS_pcls + ds1.seC_pcls(b)
            ' A contour with near-zero area ends the routine with ritorno 0, showing a message
            ' only when visualizzaerrore = 1. The global extremes and perimeter already include
            ' this contour, while later contours and the global area and moments keep what they
            ' held.
            If Math.Abs(ds1.seC_Acls(b)) < NULLOLOC_geometria Then
                If visualizzaerrore = 1 Then
                    MsgBox("Contorno" & Str(b) & " - Area nulla.", vbExclamation + vbOKOnly, p_gest.gest.Gestionale.ge2_TITOLOPROG)
                End If
                ritorno = 0
                Exit Sub
            End If
            ' The centroid is the first moment divided by the area. The inertia is then moved to
            ' the centroid with the parallel-axis rule: J = second moment - A * bar^2.
            ds1.seC_ybar(b) = zb30 / ds1.seC_Acls(b)
            ds1.seC_jzgcls(b) = zb20 - ds1.seC_Acls(b) * ds1.seC_ybar(b) * ds1.seC_ybar(b)
            ds1.seC_zbar(b) = zb12 / ds1.seC_Acls(b)
            ds1.seC_jygcls(b) = zb02 - ds1.seC_Acls(b) * ds1.seC_zbar(b) * ds1.seC_zbar(b)
            ' contributo globale
            yb30 += zb30
            yb20 += zb20
            yb12 += zb12
            yb02 += zb02
            ds1.seS_Acls += ds1.seC_Acls(b)
        Next

        ' valori finali
        If Math.Abs(ds1.seS_Acls) < NULLOLOC_geometria Then
            ds1.seS_ybar = 0
            ds1.seS_jzgcls = yb20
            ds1.seS_zbar = 0
            ds1.seS_jygcls = yb02
            Exit Sub
        End If
        ds1.seS_ybar = yb30 / ds1.seS_Acls
        ds1.seS_jzgcls = yb20 - ds1.seS_Acls * ds1.seS_ybar * ds1.seS_ybar
        ds1.seS_zbar = yb12 / ds1.seS_Acls
        ds1.seS_jygcls = yb02 - ds1.seS_Acls * ds1.seS_zbar * ds1.seS_zbar
        '
    End Sub
    '---------------------------
    Public Function se3_punsezCercaAggiungi_(ByVal sb1() As sezioni_database, ByRef nrosez As Integer,
                                             ByRef ritorno As Integer,
                                             Optional ByRef creataNuova As Integer = 0,
                                             Optional ByVal lanciasezionelimiti As Integer = 1) As Integer

        Dim b As Integer
        '
        ritorno = 1
        ' The candidate section must already sit in sb1(nrosez), the slot just past the used ones.
        ' If an equal section exists among 0 .. nrosez-1, its index is returned with creataNuova =
        ' 0 and ritorno = 1.
        creataNuova = 0
        For b = 0 To nrosez - 1
            If se3_sezioniUguali_(sb1(b), sb1(nrosez)) = 1 Then
                se3_punsezCercaAggiungi_ = b
                Exit Function
            End If
        Next
        ' Otherwise the count is raised through incrIndice_ against UBound(sb1). If the count grew
        ' by one, nrosez - 1 is the candidate's slot: its derived values are computed when
        ' lanciasezionelimiti = 1, and the index is returned with creataNuova = 1.
        ritorno = VarBan.VarieBanali.incrIndice_(nrosez, UBound(sb1), "sezioni", 1, 0)
        If ritorno Then
            If lanciasezionelimiti = 1 Then
                se3_sezione_limiti(sb1(nrosez - 1), ritorno, 1)
                If ritorno = 0 Then
                    GoTo fine
                End If
            End If
            creataNuova = 1
            Return nrosez - 1
        End If
fine:
        ' Failure paths also return index 0, so callers must test ritorno to tell a failure from a
        ' match at index 0.
        ritorno = 0
        Return 0
        '
    End Function
    '---------------------------
    Public Function se2_simmetria_(ByVal ds1 As sezioni_database) As Integer
        ' Tests mirror symmetry of the vertices about lines through the stored centroid (seS_zbar,
        ' seS_ybar), so se3_sezione_limiti must have run first. The first pass pairs each vertex
        ' with another vertex of equal Y whose Z lies the same distance on the other side of
        ' seS_zbar. The second pass pairs equal Z across seS_ybar. The result is 2 for both, 1 for
        ' only the second, 0 for only the first and -1 for neither. Radii are ignored, and
        ' partners are sought only within the same contour.
        Dim dz As Double
        Dim dy As Double
        Dim ys As Integer
        Dim yd As Integer
        Dim zs As Integer
        Dim zd As Integer
        Dim trovato As Integer
        Dim ritorno_y As Integer
        Dim ritorno_z As Integer
        '
        ritorno_y = 1
        For ys = 0 To ds1.se2_nroCon - 1
            For yd = 0 To ds1.se2_NroVer(ys) - 1
                dy = ds1.se2_Zver(ys, yd) - ds1.seS_zbar
                ' Vertices lying on the axis need no partner. For the centred 30 x 20 rectangle,
                ' (-15,10) pairs with (15,10) here and with (-15,-10) in the second pass, so the
                ' result is 2.
                If Math.Abs(dy) < NULLOLOC_generico Then Continue For
                trovato = 0
                For zd = 0 To ds1.se2_NroVer(ys) - 1
                    If yd = zd Then Continue For
                    If Math.Abs(dy + (ds1.se2_Zver(ys, zd) - ds1.seS_zbar)) < NULLOLOC_generico Then
                        If Math.Abs(ds1.se2_Yver(ys, zd) - ds1.se2_Yver(ys, yd)) < NULLOLOC_generico Then
                            trovato = 1
                            Exit For
                        End If
                    End If
                Next
                If trovato = 0 Then
                    ritorno_y = 0
                    Exit For
                End If
            Next
            If ritorno_y = 0 Then Exit For
        Next
        '
        ritorno_z = 1
        For zs = 0 To ds1.se2_nroCon - 1
            For zd = 0 To ds1.se2_NroVer(zs) - 1
                dz = ds1.se2_Yver(zs, zd) - ds1.seS_ybar
                If Math.Abs(dz) < NULLOLOC_generico Then Continue For
                trovato = 0
                For yd = 0 To ds1.se2_NroVer(zs) - 1
                    If yd = zd Then Continue For
                    If Math.Abs(dz + (ds1.se2_Yver(zs, yd) - ds1.seS_ybar)) < NULLOLOC_generico Then
                        If Math.Abs(ds1.se2_Zver(zs, yd) - ds1.se2_Zver(zs, zd)) < NULLOLOC_generico Then
                            trovato = 1
                            Exit For
                        End If
                    End If
                Next
                If trovato = 0 Then
                    ritorno_z = 0
                    Exit For
                End If
            Next
            If ritorno_z = 0 Then Exit For
        Next
        '
        If ritorno_y = 1 And ritorno_z = 1 Then
            se2_simmetria_ = 2
        ElseIf ritorno_z = 1 Then
            se2_simmetria_ = 1
        ElseIf ritorno_y = 1 Then
            se2_simmetria_ = 0
        Else
            se2_simmetria_ = -1
        End If

    End Function
    '---------------------------
    Public Function se3_sezioniUguali_(ByVal ds1 As sezioni_database, ByVal ds2 As sezioni_database) As Integer
        Dim d As Integer
        Dim v As Integer
        '
        If ds1.se2_tipo <> ds2.se2_tipo Then Return 0
        If ds1.se2_nroCon <> ds2.se2_nroCon Then Return 0
        For d = 0 To ds1.se2_nroCon - 1
            If ds1.se2_NroVer(d) <> ds2.se2_NroVer(d) Then Return 0
            For v = 0 To ds1.se2_NroVer(d) - 1
                If Math.Abs(ds1.se2_Zver(d, v) - ds2.se2_Zver(d, v)) > NULLOLOC_generico Then Return 0
                If Math.Abs(ds1.se2_Yver(d, v) - ds2.se2_Yver(d, v)) > NULLOLOC_generico Then Return 0
                If Math.Abs(ds1.se2_Rver(d, v) - ds2.se2_Rver(d, v)) > NULLOLOC_generico Then Return 0
            Next
        Next
        Return 1

    End Function

    '----- VERTICE INTERNO DI UN VERTICE DI UN CONTORNO DISTANTE DA
    '      ESSO DATA DISTANZA (X > 0) E APPARTENENTE AL NUOVO CONTORNO

    Public Sub se3_vertice_interno_segmento_segmento(ByVal zvp As Double, ByVal yvp As Double,
                                                     ByVal zve As Double, ByVal yve As Double,
                                                     ByVal zvs As Double, ByVal yvs As Double,
                                                     ByVal distanza As Double,
                                                     ByRef zint As Double, ByRef yint As Double)
        ' Finds the corner of the offset outline at ve, between the sides vp-ve and ve-vs. Both
        ' sides are shifted by distanza with retta_parallela, and the two shifted lines are
        ' intersected.
        Dim z6 As Double
        Dim y6 As Double
        Dim z7 As Double
        Dim y7 As Double
        Dim z8 As Double
        Dim y8 As Double
        Dim ri As Integer
        Dim winter(1) As Double
        Dim vint(1) As Double
        '
        v2d.op_vett_piani_cond.retta_parallela(zve, yve, zvp, yvp, distanza, z6, y6, z8, 0)
        v2d.op_vett_piani_cond.retta_parallela(zvs, yvs, zve, yve, distanza, z7, y7, y8, 0)
        v2d.op_vett_piani_cond.intersezione_rette(z6, y6, z8, z7, y7, y8, zint, yint, ri)
        ' When intersezione_rette returns ri = 1, the result is replaced by ve moved distanza
        ' along the normal to the ve-vs side.
        If ri = 1 Then
            ' vertice interno distante distanza
            v2d.op_vett_piani_cond.versore_da_segmento(zvs, yvs, zve, yve, winter)
            v2d.op_vett_piani_cond.vettoreortogonale(winter, vint)
            v2d.op_vett_piani_cond.fissa_lunghezza_vettore(vint, distanza, 0)
            v2d.op_vett_piani_cond.puntopiuvettore(zve, yve, zint, yint, vint)
        End If

    End Sub
    '------------------------
    '----- VERTICE INTERNO DI UN VERTICE DI UN CONTORNO DISTANTE DA
    '      ESSO DATA DISTANZA (X > 0) E APPARTENENTE AL NUOVO CONTORNO

    Public Sub se3_vertice_interno_segmento_arco(
                ByVal zvp As Double, ByVal yvp As Double,
                ByVal zve As Double, ByVal yve As Double,
                ByVal zvs As Double, ByVal yvs As Double, ByVal rvs As Double,
                ByVal distanza As Double,
                ByRef zint As Double, ByRef yint As Double,
                Optional ByVal dove As Integer = 0)
        ' Handles the corner between a straight side vp-ve and an arc ve-vs of radius rvs. The
        ' side is shifted by distanza, the arc's centre is found from its end points, and the
        ' shifted line is intersected with the circle of adjusted radius.
        Dim z6 As Double
        Dim y6 As Double
        Dim z7 As Double
        Dim y7 As Double
        Dim z8 As Double
        Dim ri As Double
        Dim winter(1) As Double
        Dim vint(1) As Double
        Dim yc As Double
        Dim zc As Double
        Dim i1 As Integer
        Dim y As Double
        Dim z As Double
        Dim yb(1) As Double
        Dim zb(1) As Double
        '
        ' retta parallela al segmento dato e distante distanza
        '
        v2d.op_vett_piani_cond.retta_parallela(zve, yve, zvp, yvp, distanza, z6, y6, z8, dove)
        ' arco ridotto
        v2d.op_vett_piani_cond.arco_per_due_punti_e_raggio(zve, yve, zvs, yvs, rvs, zc, yc, z7, y7, 1)

        ' The radius shrinks by distanza when dove = 0 and grows by distanza for any other dove,
        ' but only when |rvs| exceeds distanza: rvs = 20 with distanza = 3 gives 17 or 23, while
        ' rvs = 2 stays 2.
        If Math.Abs(rvs) > distanza Then
            If dove = 0 Then
                rvs = rvs - distanza
            Else
                rvs = rvs + distanza
            End If
        End If

        v2d.op_vett_piani_cond.intersezioni_retta_cerchio(z6, y6, z8, zc, yc, rvs, zb, yb, i1, 1.0#)
        ' il punto vicino a segmento è quello di interesse
        If i1 = 2 Then
            If VarBan.VarieBanali.lunghezza_segmento_piano_(zb(0), yb(0), zve, yve) < VarBan.VarieBanali.lunghezza_segmento_piano_(zb(1), yb(1), zve, yve) Then
                zint = zb(0)
                yint = yb(0)
            Else
                zint = zb(1)
                yint = yb(1)
            End If
        ElseIf i1 = 1 Then
            zint = zb(0)
            yint = yb(0)
        Else
            zint = zve
            yint = yve
        End If
        '
    End Sub
    '------------------------
    '----- VERTICE INTERNO DI UN VERTICE DI UN CONTORNO DISTANTE DA
    '      ESSO DATA DISTANZA (X > 0) E APPARTENENTE AL NUOVO CONTORNO

    Public Sub se3_vertice_interno_arco_arco(ByVal zvp As Double, ByVal yvp As Double, ByVal rvp As Double,
                                             ByVal zve As Double, ByVal yve As Double,
                                             ByVal zvs As Double, ByVal yvs As Double, ByVal rvs As Double,
                                             ByVal distanza As Double,
                                             ByRef zint As Double, ByRef yint As Double,
                                             Optional ByVal dove As Integer = 0, Optional ByRef ritorno As Integer = 1)
        ' Handles the corner between two arcs. Both circles are found from their end points and
        ' radii, both radii are adjusted as in se3_vertice_interno_segmento_arco, and the circles
        ' are intersected.
        Dim z6 As Double
        Dim y6 As Double
        Dim ri As Double
        Dim yc As Double
        Dim zc As Double
        Dim i1 As Integer
        Dim y As Double
        Dim z As Double
        Dim yb(1) As Double
        Dim zb(1) As Double
        Dim yc2 As Double
        Dim zc2 As Double
        Dim y62 As Double
        Dim z62 As Double
        Dim yb2(1) As Double
        Dim zb2(1) As Double
        '
        ritorno = 1
        v2d.op_vett_piani_cond.arco_per_due_punti_e_raggio(zvp, yvp, zve, yve, rvp, zc, yc, z6, y6, 1)
        ' arco ridotto
        v2d.op_vett_piani_cond.arco_per_due_punti_e_raggio(zve, yve, zvs, yvs, rvs, zc2, yc2, z62, y62, 1)

        If Math.Abs(rvp) > distanza Then
            If dove = 0 Then
                rvp = rvp - distanza
            Else
                rvp = rvp + distanza
            End If
        End If
        If Math.Abs(rvs) > distanza Then
            If dove = 0 Then
                rvs = rvs - distanza
            Else
                rvs = rvs + distanza
            End If
        End If
        ' When the centres coincide, equal adjusted radii give the point at distance |rvp| from
        ' the centre towards ve. Unequal radii return ritorno = 0 and leave zint and yint as
        ' passed.
        If VarBan.VarieBanali.lunghezza_segmento_piano_(zc, yc, zc2, yc2) < NULLOLOC_geometria Then
            If Math.Abs(rvp - rvs) < NULLOLOC_geometria Then
                Dim vett(1) As Double
                v2d.op_vett_piani_cond.vettore_da_segmento_e_fissa_lunghezza(zc, yc, zve, yve, vett, Math.Abs(rvp))
                v2d.op_vett_piani_cond.puntopiuvettore(zc, yc, zint, yint, vett)
                Exit Sub
            End If
            ritorno = 0
            Exit Sub
        End If

        v2d.op_vett_piani_cond.intersezioni_cerchi(zc, yc, Math.Abs(rvp), zc2, yc2, Math.Abs(rvs), zb2, yb2, i1)
        ' il punto vicino è quello di interesse
        If i1 = 2 Then
            If VarBan.VarieBanali.lunghezza_segmento_piano_(zb2(0), yb2(0), zve, yve) <
                VarBan.VarieBanali.lunghezza_segmento_piano_(zb2(1), yb2(1), zve, yve) Then
                zint = zb2(0)
                yint = yb2(0)
            Else
                zint = zb2(1)
                yint = yb2(1)
            End If
        ElseIf i1 = 1 Then
            zint = zb2(0)
            yint = yb2(0)
        Else
            ritorno = 0
            zint = zve
            yint = yve
        End If
        '
    End Sub

#End Region

End Module
End Namespace
