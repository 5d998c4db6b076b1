' Imports shapefile geometry with attribute records into a DBGeoMassi database. Points and
' polylines become detachment zones, and polygons become polygon selections. Both public routines
' write progress to ies.MsgAscoltatore in English or Italian, chosen by g_dp.CodiceLingua, and can
' first clear existing records. Then, for each shape, they append a record through a
' db3_aggiungi_* call and fill the last slot, at index count minus one. Coordinates pass through
' ImportaShpPuntoX/Y/Z with the scale factor db.im2_shp_csc. Attribute values are found by
' matching configured field names against ncam with ImportaShpTrovaCampo.
Option Compare Text
Imports System
Imports System.Collections.Generic
Imports MideVan
Imports IOL = IS_MideVanBase.OutputListener
Imports ISC = IS_MideVanBase.ImpostazioniControlli
Imports IS_MideVanBase
Imports IS3 = IS_MideVanCond03


Partial Module ImportaEsportaGlob

#Region "Importazione Shape"

#Region "Disgaggi"

    ''' <summary>
    ''' Each list holds tuples of a geometry and its attribute row, whose values line up with the
    ''' field names in ncam. The lists are processed in a fixed order: 2D points, 3D points, 2D
    ''' polylines, then 3D polylines. When the zone table is full, Exit For leaves only the current
    ''' loop, so every later loop tries again and logs the limit warning once more.
    ''' </summary>
    Friend Sub ImportaShpDisgaggi(db As DBGeoMassi,
                                  c2d As IList(Of Tuple(Of G2dPunto, Object())),
                                  c3d As IList(Of Tuple(Of G3dPunto, Object())),
                                  p2d As IList(Of Tuple(Of G2dPolilinea, Object())),
                                  p3d As IList(Of Tuple(Of G3dPolilinea, Object())),
                                  ncam As IList(Of String),
                                  ies As IMsgEsecuzione)

        ' The scale factor is read once and passed to every coordinate conversion, so all shapes
        ' in one import share the same scaling.
        Dim csc As Double = db.im2_shp_csc
        ' String.Compare with ignoreCase True accepts "en" in any letter case; every other
        ' language code falls through to the Italian messages.
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ies.MsgAscoltatore.Messaggio("*** BEGIN IMPORT ***", 1)
            ies.MsgAscoltatore.Messaggio(" - scale factor = " & csc,
                                         1)
        Else
            ies.MsgAscoltatore.Messaggio("*** AVVIO IMPORTAZIONE ***", 1)
            ies.MsgAscoltatore.Messaggio(" - fattore di scala = " & csc,
                                         1)
        End If
        ' Processing pending UI messages lets the listener show output while the long loops run on
        ' the UI thread.
        Application.DoEvents()

        ' svuotamento
        If db.im2_shp_zd_impdat AndAlso
           db.im2_shp_zd_svudat Then
            ' Existing zones are cleared only when both the import-data flag and the clear flag
            ' are set; otherwise the new zones are appended after the existing ones.
            db.db3_svuota_zonedistacco()
        End If

        ' zone punti 2d
        For i As Integer = 0 To c2d.Count - 1
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                ies.MsgAscoltatore.Messaggio(" - processing Point 2D " & (i + 1) & " of " & c2d.Count,
                                             1)
            Else
                ies.MsgAscoltatore.Messaggio(" - elaboro Point 2D " & (i + 1) & " di " & c2d.Count,
                                             1)
            End If
            Application.DoEvents()
            ' A nonzero return is treated as a full table. The remaining code in this loop relies
            ' on a zero return having grown zd2_nro by one, so that zd2_nro - 1 is the new zone.
            If db.db3_aggiungi_zonadistacco() <> 0 Then
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    ies.MsgAscoltatore.Messaggio("Reached the maximum number of detachment niches.",
                                                 3)
                Else
                    ies.MsgAscoltatore.Messaggio("Raggiunto il numero massimo di zone di distacco.",
                                                 3)
                End If
                Application.DoEvents()
                Exit For
            End If
            ' Defaults are applied first so that any property not assigned below, or not found
            ' among the attributes, keeps its predefined value.
            db.zd3_predef_zona(db.zd2_nro - 1)
            ' Active and point type are set here, but ImportaShpDisgaggiCampi can overwrite both
            ' when data import is on and the fields exist.
            db.zd2_att(db.zd2_nro - 1) = True
            db.zd2_tipo(db.zd2_nro - 1) = TipoDistacco.Punto
            db.zd2_x0(db.zd2_nro - 1) = ImportaShpPuntoX(db,
                                                         c2d(i).Item1,
                                                         csc)
            db.zd2_y0(db.zd2_nro - 1) = ImportaShpPuntoY(db,
                                                         c2d(i).Item1,
                                                         csc)
            ' With projection on, the zone is placed on the slope surface at its XY position and
            ' raised by prozdz times 100. For example, a surface z of 1520 and prozdz 0.5 give
            ' 1520 + 50 = 1570. A 2D point has no elevation of its own, so without projection, or
            ' when no intersection is found, z0 is 0.
            If db.im2_shp_zd_proz Then
                Dim z As Double
                Dim itr As Integer
                Dim viv = db.ve3_interseca_versante_(db.zd2_x0(db.zd2_nro - 1),
                                                     db.zd2_y0(db.zd2_nro - 1),
                                                     z,
                                                     itr)
                If viv Then
                    db.zd2_z0(db.zd2_nro - 1) = z + db.im2_shp_zd_prozdz * 100
                Else
                    db.zd2_z0(db.zd2_nro - 1) = 0
                End If
            Else
                db.zd2_z0(db.zd2_nro - 1) = 0
            End If
            ' Attributes are read after the geometry, so values from the record win over the
            ' defaults and types set above.
            ImportaShpDisgaggiCampi(db, ncam, db.zd2_nro - 1,
                                    c2d(i).Item2, ies)
        Next
        ' zone punti 3d
        For i As Integer = 0 To c3d.Count - 1
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                ies.MsgAscoltatore.Messaggio(" - processing Point 3D " & (i + 1) & " of " & c3d.Count,
                                             1)
            Else
                ies.MsgAscoltatore.Messaggio(" - elaboro Point 3D " & (i + 1) & " di " & c3d.Count,
                                             1)
            End If
            Application.DoEvents()
            If db.db3_aggiungi_zonadistacco() <> 0 Then
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    ies.MsgAscoltatore.Messaggio("Reached the maximum number of detachment niches.",
                                                 3)
                Else
                    ies.MsgAscoltatore.Messaggio("Raggiunto il numero massimo di zone di distacco.",
                                                 3)
                End If
                Application.DoEvents()
                Exit For
            End If
            db.zd3_predef_zona(db.zd2_nro - 1)
            db.zd2_att(db.zd2_nro - 1) = True
            db.zd2_tipo(db.zd2_nro - 1) = TipoDistacco.Punto
            db.zd2_x0(db.zd2_nro - 1) = ImportaShpPuntoX(db,
                                                         c3d(i).Item1,
                                                         csc)
            db.zd2_y0(db.zd2_nro - 1) = ImportaShpPuntoY(db,
                                                         c3d(i).Item1,
                                                         csc)
            If db.im2_shp_zd_proz Then
                Dim z As Double
                Dim itr As Integer
                Dim viv = db.ve3_interseca_versante_(db.zd2_x0(db.zd2_nro - 1),
                                                     db.zd2_y0(db.zd2_nro - 1),
                                                     z,
                                                     itr)
                If viv Then
                    db.zd2_z0(db.zd2_nro - 1) = z + db.im2_shp_zd_prozdz * 100
                Else
                    db.zd2_z0(db.zd2_nro - 1) = 0
                End If
            Else
                ' Without projection, a 3D point keeps its own elevation, scaled by the same
                ' factor as X and Y.
                db.zd2_z0(db.zd2_nro - 1) = ImportaShpPuntoZ(db,
                                                             c3d(i).Item1,
                                                             csc)
            End If
            ImportaShpDisgaggiCampi(db, ncam, db.zd2_nro - 1,
                                    c3d(i).Item2, ies)
        Next
        ' zone polilinea 2d
        For i As Integer = 0 To p2d.Count - 1
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                ies.MsgAscoltatore.Messaggio(" - processing Polyline 2D " & (i + 1) & " of " & p2d.Count,
                                             1)
            Else
                ies.MsgAscoltatore.Messaggio(" - elaboro Polyline 2D " & (i + 1) & " di " & p2d.Count,
                                             1)
            End If
            Application.DoEvents()
            ' Polylines with fewer than two vertices are skipped without a message, and no zone is
            ' added for them. Only vertices 0 and 1 are used, so a five-vertex polyline gives one
            ' segment between its first two vertices, and the rest are ignored.
            If p2d(i).Item1.NumVertici >= 2 Then
                If db.db3_aggiungi_zonadistacco() <> 0 Then
                    If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                        ies.MsgAscoltatore.Messaggio("Reached the maximum number of detachment niches.",
                                                     3)
                    Else
                        ies.MsgAscoltatore.Messaggio("Raggiunto il numero massimo di zone di distacco.",
                                                     3)
                    End If
                    Application.DoEvents()
                    Exit For
                End If
                db.zd3_predef_zona(db.zd2_nro - 1)
                db.zd2_att(db.zd2_nro - 1) = True
                ' The zone becomes a segment from (x0,y0,z0) to (x1,y1,z1). The attribute type
                ' field can still turn it into a point type later, while x1 and y1 stay as
                ' written.
                db.zd2_tipo(db.zd2_nro - 1) = TipoDistacco.Segmento
                db.zd2_x0(db.zd2_nro - 1) = ImportaShpPuntoX(db,
                                                             p2d(i).Item1.Vertice(0),
                                                             csc)
                db.zd2_y0(db.zd2_nro - 1) = ImportaShpPuntoY(db,
                                                             p2d(i).Item1.Vertice(0),
                                                             csc)
                db.zd2_x1(db.zd2_nro - 1) = ImportaShpPuntoX(db,
                                                             p2d(i).Item1.Vertice(1),
                                                             csc)
                db.zd2_y1(db.zd2_nro - 1) = ImportaShpPuntoY(db,
                                                             p2d(i).Item1.Vertice(1),
                                                             csc)
                ' Each endpoint is projected on its own. If one endpoint misses the surface, only
                ' that endpoint gets z 0, while the other keeps its projected height.
                If db.im2_shp_zd_proz Then
                    Dim z As Double
                    Dim itr As Integer
                    Dim viv = db.ve3_interseca_versante_(db.zd2_x0(db.zd2_nro - 1),
                                                         db.zd2_y0(db.zd2_nro - 1),
                                                         z,
                                                         itr)
                    If viv Then
                        db.zd2_z0(db.zd2_nro - 1) = z + db.im2_shp_zd_prozdz * 100
                    Else
                        db.zd2_z0(db.zd2_nro - 1) = 0
                    End If
                    ' The same z and itr variables are reused as output arguments for the second
                    ' endpoint. z is overwritten before it is read again.
                    viv = db.ve3_interseca_versante_(db.zd2_x1(db.zd2_nro - 1),
                                                     db.zd2_y1(db.zd2_nro - 1),
                                                     z,
                                                     itr)
                    If viv Then
                        db.zd2_z1(db.zd2_nro - 1) = z + db.im2_shp_zd_prozdz * 100
                    Else
                        db.zd2_z1(db.zd2_nro - 1) = 0
                    End If
                Else
                    ' A 2D polyline carries no elevation, so without projection both endpoints get
                    ' z 0.
                    db.zd2_z0(db.zd2_nro - 1) = 0
                    db.zd2_z1(db.zd2_nro - 1) = 0
                End If
                ImportaShpDisgaggiCampi(db, ncam, db.zd2_nro - 1,
                                        p2d(i).Item2, ies)
            End If
        Next
        ' zone polilinea 3d
        For i As Integer = 0 To p3d.Count - 1
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                ies.MsgAscoltatore.Messaggio(" - processing Polyline 3D " & (i + 1) & " of " & p3d.Count,
                                             1)
            Else
                ies.MsgAscoltatore.Messaggio(" - elaboro Polyline 3D " & (i + 1) & " di " & p3d.Count,
                                             1)
            End If
            Application.DoEvents()
            ' Same rules as for 2D polylines: at least two vertices are needed, and only the first
            ' two are used.
            If p3d(i).Item1.NumVertici >= 2 Then
                If db.db3_aggiungi_zonadistacco() <> 0 Then
                    If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                        ies.MsgAscoltatore.Messaggio("Reached the maximum number of detachment niches.",
                                                     3)
                    Else
                        ies.MsgAscoltatore.Messaggio("Raggiunto il numero massimo di zone di distacco.",
                                                     3)
                    End If
                    Application.DoEvents()
                    Exit For
                End If
                db.zd3_predef_zona(db.zd2_nro - 1)
                db.zd2_att(db.zd2_nro - 1) = True
                db.zd2_tipo(db.zd2_nro - 1) = TipoDistacco.Segmento
                db.zd2_x0(db.zd2_nro - 1) = ImportaShpPuntoX(db,
                                                             p3d(i).Item1.Vertice(0),
                                                             csc)
                db.zd2_y0(db.zd2_nro - 1) = ImportaShpPuntoY(db,
                                                             p3d(i).Item1.Vertice(0),
                                                             csc)
                db.zd2_x1(db.zd2_nro - 1) = ImportaShpPuntoX(db,
                                                             p3d(i).Item1.Vertice(1),
                                                             csc)
                db.zd2_y1(db.zd2_nro - 1) = ImportaShpPuntoY(db,
                                                             p3d(i).Item1.Vertice(1),
                                                             csc)
                If db.im2_shp_zd_proz Then
                    Dim z As Double
                    Dim itr As Integer
                    Dim viv = db.ve3_interseca_versante_(db.zd2_x0(db.zd2_nro - 1),
                                                         db.zd2_y0(db.zd2_nro - 1),
                                                         z,
                                                         itr)
                    If viv Then
                        db.zd2_z0(db.zd2_nro - 1) = z + db.im2_shp_zd_prozdz * 100
                    Else
                        db.zd2_z0(db.zd2_nro - 1) = 0
                    End If
                    viv = db.ve3_interseca_versante_(db.zd2_x1(db.zd2_nro - 1),
                                                     db.zd2_y1(db.zd2_nro - 1),
                                                     z,
                                                     itr)
                    If viv Then
                        db.zd2_z1(db.zd2_nro - 1) = z + db.im2_shp_zd_prozdz * 100
                    Else
                        db.zd2_z1(db.zd2_nro - 1) = 0
                    End If
                Else
                    ' Without projection, the endpoint heights come from the vertices' own Z
                    ' values through the scaled Z conversion.
                    db.zd2_z0(db.zd2_nro - 1) = ImportaShpPuntoZ(db,
                                                                 p3d(i).Item1.Vertice(0),
                                                                 csc)
                    db.zd2_z1(db.zd2_nro - 1) = ImportaShpPuntoZ(db,
                                                                 p3d(i).Item1.Vertice(1),
                                                                 csc)
                End If
                ImportaShpDisgaggiCampi(db, ncam, db.zd2_nro - 1,
                                        p3d(i).Item2, ies)
            End If
        Next


        ' The completion message is written even when a loop stopped early because the table was
        ' full.
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ies.MsgAscoltatore.Messaggio("*** OPERATION COMPLETED ***",
                                             1)
        Else
            ies.MsgAscoltatore.Messaggio("*** OPERAZIONE CONCLUSA ***",
                                             1)
        End If
        Application.DoEvents()


    End Sub

    ''' <summary>
    ''' Copies attribute values from one shape record into zone izd. Each configured field name is
    ''' located in ncam, and a value is used only when the index is inside the row and the value is
    ''' not Nothing. Missing fields leave the current value in place.
    ''' </summary>
    Private Sub ImportaShpDisgaggiCampi(db As DBGeoMassi,
                                        ncam As IList(Of String),
                                        izd As Integer, cam As Object(),
                                        ies As IMsgEsecuzione)
        ' A record with no attribute row leaves the zone with its defaults, including any
        ' description or code from zd3_predef_zona, and logs no warnings.
        If cam Is Nothing Then Exit Sub
        ' nomi e codici
        Dim camd As Integer
        camd = ImportaShpTrovaCampo(db.im2_shp_zd_desc, ncam)
        Dim camc As Integer
        camc = ImportaShpTrovaCampo(db.im2_shp_zd_cod, ncam)
        ' Description and code are cleared before lookup, so a missing field gives an empty string
        ' rather than a predefined value. That empty string triggers the warnings below.
        db.zd2_desc(izd) = String.Empty
        db.zd2_cod(izd) = String.Empty
        If camd >= 0 AndAlso
           camd < cam.Length AndAlso
           Not cam(camd) Is Nothing Then
            db.zd2_desc(izd) = cam(camd).ToString
        End If
        If camc >= 0 AndAlso
           camc < cam.Length AndAlso
           Not cam(camc) Is Nothing Then
            db.zd2_cod(izd) = cam(camc).ToString
        End If
        ' messaggi se nomi e codici non sono definiti
        If String.IsNullOrEmpty(db.zd2_desc(izd)) Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                ies.MsgAscoltatore.Messaggio("Field name """ & db.im2_shp_zd_desc & """ not found or niche name not defined.",
                                             3)
            Else
                ies.MsgAscoltatore.Messaggio("Nome campo """ & db.im2_shp_zd_desc & """ non trovato o nome zona non definito.",
                                             3)
            End If
            Application.DoEvents()
        End If
        If String.IsNullOrEmpty(db.zd2_cod(izd)) Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                ies.MsgAscoltatore.Messaggio("Field name """ & db.im2_shp_zd_cod & """ not found or niche code not defined.",
                                             3)
            Else
                ies.MsgAscoltatore.Messaggio("Nome campo """ & db.im2_shp_zd_cod & """ non trovato o codice zona non definito.",
                                             3)
            End If
            Application.DoEvents()
        End If
        ' dati
        If Not db.im2_shp_zd_impdat Then Exit Sub
        Dim ca As Integer

        ca = ImportaShpTrovaCampo(db.im2_shp_zd_att, ncam)
        If ca >= 0 AndAlso
           ca < cam.Length AndAlso
           Not cam(ca) Is Nothing Then
            ' A string counts as true when it starts with "T" in any case, so "True" and "t" give
            ' True, while "Yes" or "1" give False. Non-strings go through Convert.ToBoolean, where
            ' numeric 0 is False and any other number is True.
            If TypeOf cam(ca) Is String Then
                If cam(ca).ToString.StartsWith("T", True,
                                               System.Globalization.CultureInfo.InvariantCulture) Then
                    db.zd2_att(izd) = True
                Else
                    db.zd2_att(izd) = False
                End If
            Else
                db.zd2_att(izd) = Convert.ToBoolean(cam(ca))
            End If
        End If

        ca = ImportaShpTrovaCampo(db.im2_shp_zd_tip, ncam)
        If ca >= 0 AndAlso
           ca < cam.Length AndAlso
           Not cam(ca) Is Nothing Then
            ' Type code 1 gives a point and any other integer gives a segment, so 0 and 2 both
            ' give a segment. A value that Convert.ToInt32 cannot parse throws, and nothing here
            ' catches it.
            Dim v = Convert.ToInt32(cam(ca))
            If v = 1 Then
                db.zd2_tipo(izd) = TipoDistacco.Punto
            Else
                db.zd2_tipo(izd) = TipoDistacco.Segmento
            End If
        End If

        ca = ImportaShpTrovaCampo(db.im2_shp_zd_r, ncam)
        If ca >= 0 AndAlso
           ca < cam.Length AndAlso
           Not cam(ca) Is Nothing Then
            ' The radius is multiplied by its configured factor and then by 100. For example, 2.5
            ' with factor 1 is stored as 250.
            db.zd2_r(izd) = Convert.ToDouble(cam(ca)) * db.im2_shp_zd_r_c * 100
        End If

        ca = ImportaShpTrovaCampo(db.im2_shp_zd_t, ncam)
        If ca >= 0 AndAlso
           ca < cam.Length AndAlso
           Not cam(ca) Is Nothing Then
            ' Unlike the neighbouring length fields, this value is scaled only by its own factor,
            ' without the extra 100.
            db.zd2_t(izd) = Convert.ToDouble(cam(ca)) * db.im2_shp_zd_t_c
        End If

        ca = ImportaShpTrovaCampo(db.im2_shp_zd_di_nro, ncam)
        If ca >= 0 AndAlso
           ca < cam.Length AndAlso
           Not cam(ca) Is Nothing Then
            ' Convert.ToInt32 rounds a fractional value to the nearest even integer, so 2.5
            ' becomes 2 and 3.5 becomes 4.
            db.zd2_di_nro(izd) = Convert.ToInt32(cam(ca))
        End If

        ca = ImportaShpTrovaCampo(db.im2_shp_zd_di_d, ncam)
        If ca >= 0 AndAlso
           ca < cam.Length AndAlso
           Not cam(ca) Is Nothing Then
            ' The mean and its standard deviation are scaled the same way, by the factor times
            ' 100, so both stay in the same units.
            db.zd2_di_d(izd) = Convert.ToDouble(cam(ca)) * db.im2_shp_zd_di_d_c * 100
        End If

        ca = ImportaShpTrovaCampo(db.im2_shp_zd_di_dd, ncam)
        If ca >= 0 AndAlso
           ca < cam.Length AndAlso
           Not cam(ca) Is Nothing Then
            db.zd2_di_d_sdev(izd) = Convert.ToDouble(cam(ca)) * db.im2_shp_zd_di_dd_c * 100
        End If

        ca = ImportaShpTrovaCampo(db.im2_shp_zd_di_pv, ncam)
        If ca >= 0 AndAlso
           ca < cam.Length AndAlso
           Not cam(ca) Is Nothing Then
            ' This value is divided by 10000 after the factor is applied. For example, 25000 with
            ' factor 1 is stored as 2.5.
            db.zd2_di_pv(izd) = Convert.ToDouble(cam(ca)) * db.im2_shp_zd_di_pv_c / 10000
        End If

        ca = ImportaShpTrovaCampo(db.im2_shp_zd_di_vx0, ncam)
        If ca >= 0 AndAlso
           ca < cam.Length AndAlso
           Not cam(ca) Is Nothing Then
            ' Each velocity component and its standard deviation are multiplied by their own
            ' factor and by 100, like the length fields above.
            db.zd2_di_velx(izd) = Convert.ToDouble(cam(ca)) * db.im2_shp_zd_di_vx0_c * 100
        End If

        ca = ImportaShpTrovaCampo(db.im2_shp_zd_di_dvx0, ncam)
        If ca >= 0 AndAlso
           ca < cam.Length AndAlso
           Not cam(ca) Is Nothing Then
            db.zd2_di_velx_sdev(izd) = Convert.ToDouble(cam(ca)) * db.im2_shp_zd_di_dvx0_c * 100
        End If

        ca = ImportaShpTrovaCampo(db.im2_shp_zd_di_vy0, ncam)
        If ca >= 0 AndAlso
           ca < cam.Length AndAlso
           Not cam(ca) Is Nothing Then
            db.zd2_di_vely(izd) = Convert.ToDouble(cam(ca)) * db.im2_shp_zd_di_vy0_c * 100
        End If

        ca = ImportaShpTrovaCampo(db.im2_shp_zd_di_dvy0, ncam)
        If ca >= 0 AndAlso
           ca < cam.Length AndAlso
           Not cam(ca) Is Nothing Then
            db.zd2_di_vely_sdev(izd) = Convert.ToDouble(cam(ca)) * db.im2_shp_zd_di_dvy0_c * 100
        End If

    End Sub

#End Region

#Region "Selezioni"

    ''' <summary>
    ''' Imports 2D and 3D polygons as polygon selections. The existing selections can be cleared
    ''' first, and the terrain types are cleared only when both their import and clear flags are
    ''' set. Polygons from both lists are stored in the same 2D selection table.
    ''' </summary>
    Friend Sub ImportaShpSelezioni(db As DBGeoMassi,
                                  p2d As IList(Of Tuple(Of G2dPolilinea, Object())),
                                  p3d As IList(Of Tuple(Of G3dPolilinea, Object())),
                                  ncam As IList(Of String),
                                  ies As IMsgEsecuzione)

        Dim csc As Double = db.im2_shp_csc
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ies.MsgAscoltatore.Messaggio("*** BEGIN IMPORT ***", 1)
            ies.MsgAscoltatore.Messaggio(" - scale factor = " & csc,
                                         1)
        Else
            ies.MsgAscoltatore.Messaggio("*** AVVIO IMPORTAZIONE ***", 1)
            ies.MsgAscoltatore.Messaggio(" - fattore di scala = " & csc,
                                         1)
        End If
        Application.DoEvents()

        ' svuotamento
        If db.im2_shp_a2d_svusel Then
            db.db3_svuota_selezioni_poligono()
        End If
        If db.im2_shp_a2d_impter AndAlso
           db.im2_shp_a2d_svuter Then
            db.db3_svuota_tipiterreno()
        End If

        ' zone poligono 2d
        For i As Integer = 0 To p2d.Count - 1
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                ies.MsgAscoltatore.Messaggio(" - processing Polygon 2D " & (i + 1) & " of " & p2d.Count,
                                             1)
            Else
                ies.MsgAscoltatore.Messaggio(" - elaboro Polygon 2D " & (i + 1) & " di " & p2d.Count,
                                             1)
            End If
            Application.DoEvents()
            ' A nonzero return means the selection table is full. After a zero return, se2_a2d_nro
            ' - 1 indexes the newly added polygon.
            If db.db3_aggiungi_selezione_poligono() <> 0 Then
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    ies.MsgAscoltatore.Messaggio("Reached the maximum number of polygons.",
                                                 3)
                Else
                    ies.MsgAscoltatore.Messaggio("Raggiunto il numero massimo di poligoni.",
                                                 3)
                End If
                Application.DoEvents()
                Exit For
            End If
            ' The vertex count is capped at 1000, so a 1200-vertex polygon keeps only its first
            ' 1000 vertices. The loop below reads exactly the capped count.
            db.se2_a2d_nve(db.se2_a2d_nro - 1) = Math.Min(p2d(i).Item1.NumVertici, 1000)
            ' Every imported polygon gets the same color, taken from entry 7 of the first global
            ' parameter set, whatever the shapefile attributes say.
            db.se2_a2d_col(db.se2_a2d_nro - 1) = g_dp.ParGlo(0).ParColor(7)
            For j As Integer = 0 To db.se2_a2d_nve(db.se2_a2d_nro - 1) - 1
                db.se2_a2d_xver(db.se2_a2d_nro - 1, j) = ImportaShpPuntoX(db,
                                                                          p2d(i).Item1.Vertice(j),
                                                                          csc)
                db.se2_a2d_yver(db.se2_a2d_nro - 1, j) = ImportaShpPuntoY(db,
                                                                          p2d(i).Item1.Vertice(j),
                                                                          csc)
            Next
            ' se2_ati is set to -1 before the attribute step reads the record for this polygon.
            db.se2_ati(db.se2_a2d_nro - 1) = -1
            ImportaShpSelezioniCampi(db, ncam, db.se2_a2d_nro - 1,
                                     p2d(i).Item2, ies)
        Next
        ' zone poligono 3d
        For i As Integer = 0 To p3d.Count - 1
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                ies.MsgAscoltatore.Messaggio(" - processing Polygon 3D " & (i + 1) & " of " & p3d.Count,
                                             1)
            Else
                ies.MsgAscoltatore.Messaggio(" - elaboro Polygon 3D " & (i + 1) & " di " & p3d.Count,
                                             1)
            End If
            Application.DoEvents()
            If db.db3_aggiungi_selezione_poligono() <> 0 Then
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    ies.MsgAscoltatore.Messaggio("Reached the maximum number of polygons.",
                                                 3)
                Else
                    ies.MsgAscoltatore.Messaggio("Raggiunto il numero massimo di poligoni.",
                                                 3)
                End If
                Application.DoEvents()
                Exit For
            End If
            ' 3D polygons are stored by X and Y only, and their vertex Z values are not read.
            db.se2_a2d_nve(db.se2_a2d_nro - 1) = Math.Min(p3d(i).Item1.NumVertici, 1000)
            db.se2_a2d_col(db.se2_a2d_nro - 1) = g_dp.ParGlo(0).ParColor(7)
            For j As Integer = 0 To db.se2_a2d_nve(db.se2_a2d_nro - 1) - 1
                db.se2_a2d_xver(db.se2_a2d_nro - 1, j) = ImportaShpPuntoX(db,
                                                                          p3d(i).Item1.Vertice(j),
                                                                          csc)
                db.se2_a2d_yver(db.se2_a2d_nro - 1, j) = ImportaShpPuntoY(db,
                                                                          p3d(i).Item1.Vertice(j),
                                                                          csc)
            Next
            db.se2_ati(db.se2_a2d_nro - 1) = -1
            ImportaShpSelezioniCampi(db, ncam, db.se2_a2d_nro - 1,
                                     p3d(i).Item2, ies)
        Next



        ' The completion message is written even when a loop stopped at the polygon limit.
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ies.MsgAscoltatore.Messaggio("*** OPERATION COMPLETED ***",
                                             1)
        Else
            ies.MsgAscoltatore.Messaggio("*** OPERAZIONE CONCLUSA ***",
                                             1)
        End If
        Application.DoEvents()


    End Sub


#End Region


#End Region

End Module
