' Imports shapefile shapes and their attribute records into a DBGeoMassi database as terrain types
' assigned by polygon, as barriers, or as embankments. Each import entry point logs a start
' message, optionally empties the target collection, then walks the 2D shapes and then the 3D
' shapes, adding one record per shape and copying up to 30 vertices through ImportaShpPuntoX/Y/Z
' with the configured scale factor. A matching *Campi helper then resolves the configured field
' names against ncam with ImportaShpTrovaCampo and reads the values at those positions from the
' shape's attribute array. Messages are in English when g_dp.CodiceLingua is "en" in any case and
' in Italian otherwise, and each message is followed by Application.DoEvents so the interface can
' update during long imports.
Option Compare Text

Imports System.Globalization
Imports MideVan

Partial Module ImportaEsportaGlob

    ''' <summary>
    ''' Fills the description of selection polygon ia2d from its attribute record and, when terrain
    ''' import is enabled, finds or creates the terrain type with that name and assigns it to the
    ''' triangles selected by the polygon. A null record leaves everything unchanged.
    ''' </summary>
    Private Sub ImportaShpSelezioniCampi(ByVal db As DBGeoMassi, ByVal ncam As IList(Of String), _
                                         ByVal ia2d As Integer, ByVal cam() As Object, _
                                         ByVal ies As IMsgEsecuzione)

        If cam Is Nothing Then
            Exit Sub
        End If

        Dim ic As Integer = ImportaShpTrovaCampo(db.im2_shp_a2d_desc, ncam)
        ' Cleared before reading, so a missing field or a null value leaves an empty name rather
        ' than a value from an earlier use of this index, which triggers the warning below.
        db.se2_a2d_desc(ia2d) = String.Empty

        ' A negative index (field not found) or one past the end of this record's values is
        ' skipped; the same three-part guard protects every field read in this file.
        If ic >= 0 AndAlso _
        ic < cam.Length AndAlso _
        cam(ic) IsNot Nothing Then
            db.se2_a2d_desc(ia2d) = cam(ic).ToString()
        End If
        ' Without a name no terrain can be looked up or created, so the polygon is skipped after
        ' the warning and no triangles are assigned.
        If String.IsNullOrEmpty(db.se2_a2d_desc(ia2d)) Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                ies.MsgAscoltatore.Messaggio("Field name """ & db.im2_shp_a2d_desc & _
                """ not found or terrain name not defined.", Msg.TipoMessaggio.Attenzione)
            Else
                ies.MsgAscoltatore.Messaggio("Nome campo """ & db.im2_shp_a2d_desc & _
                """ non trovato o nome terreno non definito.", Msg.TipoMessaggio.Attenzione)
            End If
            Application.DoEvents()
            Exit Sub
        End If

        ' When terrain import is off, only the description is stored.
        If Not db.im2_shp_a2d_impter Then
            Exit Sub
        End If

        ' Terrain types are matched by name, so polygons sharing a name share one type: the first
        ' creates it and later ones take the else branch below.
        Dim it As Integer = db.te3_trova_terreno_(db.se2_a2d_desc(ia2d))
        Dim v As G2dPoligono
        If it < 0 Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                ies.MsgAscoltatore.Messaggio(" - creating a new terrain type: " & _
                db.se2_a2d_desc(ia2d), Msg.TipoMessaggio.Info)
            Else
                ies.MsgAscoltatore.Messaggio(" - creo un nuovo tipo di terreno: " & _
                db.se2_a2d_desc(ia2d), Msg.TipoMessaggio.Info)
            End If
            Application.DoEvents()
            ' A non-zero return is treated as a full table; the polygon then gets no terrain at
            ' all.
            If db.db3_aggiungi_tipoterreno() <> 0 Then
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    ies.MsgAscoltatore.Messaggio("Reached the maximum number of " & _
                    "terrain types.", Msg.TipoMessaggio.Attenzione)
                Else
                    ies.MsgAscoltatore.Messaggio("Raggiunto il numero massimo di tipi " & _
                    "di terreno.", Msg.TipoMessaggio.Attenzione)
                End If
                Application.DoEvents()
                Exit Sub
            End If

            ' On success the new type is taken to be the last one; for example, with 4 types
            ' before the call, te2_nro becomes 5 and the new index is 4.
            it = db.te2_nro - 1
            ' Defaults are written first so that every parameter whose field is missing or null
            ' keeps its default value.
            db.te3_predef_tipoterreno(it)
            ' Storing the name here is what lets te3_trova_terreno_ find this type for later
            ' polygons in the same import.
            db.te2_desc(it) = db.se2_a2d_desc(ia2d)

            Dim ir0, dr0, ir1, dr1, id0, d_id0, id1, d_id1, ia As Integer
            ir0 = ImportaShpTrovaCampo(db.im2_shp_a2d_rt, ncam)
            If ir0 >= 0 AndAlso ir0 < cam.Length AndAlso _
            cam(ir0) IsNot Nothing Then
                db.te2_rt(it) = Convert.ToDouble(cam(ir0))
            End If

            dr0 = ImportaShpTrovaCampo(db.im2_shp_a2d_drt, ncam)
            If dr0 >= 0 AndAlso dr0 < cam.Length AndAlso _
            cam(dr0) IsNot Nothing Then
                db.te2_rt_sdev(it) = Convert.ToDouble(cam(dr0))
            End If

            ir1 = ImportaShpTrovaCampo(db.im2_shp_a2d_rn, ncam)
            If ir1 >= 0 AndAlso ir1 < cam.Length AndAlso _
            cam(ir1) IsNot Nothing Then
                db.te2_rn(it) = Convert.ToDouble(cam(ir1))
            End If

            dr1 = ImportaShpTrovaCampo(db.im2_shp_a2d_drn, ncam)
            If dr1 >= 0 AndAlso dr1 < cam.Length AndAlso _
            cam(dr1) IsNot Nothing Then
                db.te2_rn_sdev(it) = Convert.ToDouble(cam(dr1))
            End If

            id0 = ImportaShpTrovaCampo(db.im2_shp_a2d_de, ncam)
            If id0 >= 0 AndAlso id0 < cam.Length AndAlso _
            cam(id0) IsNot Nothing Then
                db.te2_de(it) = Convert.ToDouble(cam(id0))
            End If

            d_id0 = ImportaShpTrovaCampo(db.im2_shp_a2d_dde, ncam)
            If d_id0 >= 0 AndAlso d_id0 < cam.Length AndAlso _
            cam(d_id0) IsNot Nothing Then
                db.te2_de_sdev(it) = Convert.ToDouble(cam(d_id0))
            End If

            id1 = ImportaShpTrovaCampo(db.im2_shp_a2d_mu, ncam)
            If id1 >= 0 AndAlso id1 < cam.Length AndAlso _
            cam(id1) IsNot Nothing Then
                db.te2_mu(it) = Convert.ToDouble(cam(id1))
            End If

            d_id1 = ImportaShpTrovaCampo(db.im2_shp_a2d_dmu, ncam)
            If d_id1 >= 0 AndAlso d_id1 < cam.Length AndAlso _
            cam(d_id1) IsNot Nothing Then
                db.te2_mu_sdev(it) = Convert.ToDouble(cam(d_id1))
            End If

            ' The existing type keeps its stored parameters: field values are only copied when a
            ' new type is created.
            ia = ImportaShpTrovaCampo(db.im2_shp_a2d_sr, ncam)
            If ia >= 0 AndAlso ia < cam.Length Then
                If cam(ia) IsNot Nothing Then
                    db.te2_sr(it) = Convert.ToDouble(cam(ia))
                End If
            End If

        Else
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                ies.MsgAscoltatore.Messaggio(" - using an already existing terrain type: " & _
                db.se2_a2d_desc(ia2d), Msg.TipoMessaggio.Info)
            Else
                ies.MsgAscoltatore.Messaggio(" - uso un tipo di terreno già esistente: " & _
                db.se2_a2d_desc(ia2d), Msg.TipoMessaggio.Info)
            End If
            Application.DoEvents()
        End If

        ' Reached with a valid index in both branches, because every path where it stays negative
        ' has already exited.
        v = db.se3_a2d_poligono2d_(ia2d)
        v.Antiorario = True
        ' Triangles are chosen with the AlmenoUnVertice mode; the assignment overwrites whatever
        ' terrain they had before.
        db.ve3_assegna_terreno_per_poligono(v, it, TipoSelezioneTriangolo.AlmenoUnVertice)

    End Sub

    ''' <summary>
    ''' Creates one barrier per 2D and 3D polyline in p2d and p3d, each paired with its attribute
    ''' array, and fills its fields from that array. Only X and Y are taken from 3D vertices.
    ''' </summary>
    Friend Sub ImportaShpBarriere(ByVal db As DBGeoMassi, _
                                  ByVal p2d As IList(Of Tuple(Of G2dPolilinea, Object())), _
                                  ByVal p3d As IList(Of Tuple(Of G3dPolilinea, Object())), _
                                  ByVal ncam As IList(Of String), _
                                  ByVal ies As IMsgEsecuzione)

        ' Scale factor handed to every point conversion below; it is a Double despite the
        ' integer-style name.
        Dim icat As Double = db.im2_shp_csc
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ies.MsgAscoltatore.Messaggio("*** BEGIN IMPORT ***", Msg.TipoMessaggio.Info)
            ies.MsgAscoltatore.Messaggio(String.Format(" - scale factor = {0}", icat), _
                                         Msg.TipoMessaggio.Info)
        Else
            ies.MsgAscoltatore.Messaggio("*** AVVIO IMPORTAZIONE ***", Msg.TipoMessaggio.Info)
            ies.MsgAscoltatore.Messaggio(String.Format(" - fattore di scala = {0}", icat), _
                                         Msg.TipoMessaggio.Info)
        End If
        Application.DoEvents()

        ' Existing barriers are removed only when data import and emptying are both enabled;
        ' otherwise new barriers are appended after the old ones.
        If db.im2_shp_ba_impdat AndAlso db.im2_shp_ba_svudat Then
            db.db3_svuota_barriere()
        End If

        ' i and j swap roles between the 2D loop and the 3D loop.
        Dim i, j, nba As Integer

        For i = 0 To p2d.Count - 1

            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                ies.MsgAscoltatore.Messaggio(String.Format( _
                " - processing Polygon 2D {0} of {1}", i + 1, p2d.Count), Msg.TipoMessaggio.Info)
            Else
                ies.MsgAscoltatore.Messaggio(String.Format( _
                " - elaboro Polygon 2D {0} di {1}", i + 1, p2d.Count), Msg.TipoMessaggio.Info)
            End If
            Application.DoEvents()

            ' A non-zero return means no more barriers fit; Continue For skips this shape but
            ' keeps trying the remaining ones, so the warning repeats once per leftover shape.
            nba = db.db3_aggiungi_barriera()
            If nba <> 0 Then
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    ies.MsgAscoltatore.Messaggio("Reached the maximum number of " & _
                    "barriers.", Msg.TipoMessaggio.Attenzione)
                Else
                    ies.MsgAscoltatore.Messaggio("Raggiunto il numero massimo di " & _
                    "barriere.", Msg.TipoMessaggio.Attenzione)
                End If
                Application.DoEvents()
                Continue For
            End If

            ' The new barrier is the last one, at ba2_nro - 1; defaults are applied before
            ' vertices and fields overwrite them.
            db.ba3_predef_barriera(db.ba2_nro - 1)
            ' Vertex storage holds at most 30 points per barrier; a 45-vertex polyline keeps only
            ' its first 30 and the rest are dropped without a message.
            db.ba2_npt(db.ba2_nro - 1) = Math.Min(p2d(i).Item1.NumVertici, 30)
            For j = 0 To db.ba2_npt(db.ba2_nro - 1) - 1
                db.ba2_xi(db.ba2_nro - 1, j) = ImportaShpPuntoX(db, p2d(i).Item1.Vertice(j), icat)
                db.ba2_yi(db.ba2_nro - 1, j) = ImportaShpPuntoY(db, p2d(i).Item1.Vertice(j), icat)
                ' Each vertex height is copied from vertex 0, which still holds what
                ' ba3_predef_barriera set, so all vertices start at one uniform height; for j = 0
                ' the value is copied onto itself.
                db.ba2_hi(db.ba2_nro - 1, j) = db.ba2_hi(db.ba2_nro - 1, 0)
                db.ba2_ti(db.ba2_nro - 1, j) = -1
            Next

            ' Must run after the vertex loop, because the height field is spread over ba2_npt
            ' vertices, which is set only above.
            ImportaShpBarriereCampi(db, ncam, db.ba2_nro - 1, p2d(i).Item2, ies)

        Next

        ' Same steps as the 2D loop; the Z of each 3D vertex is not read, so heights come only
        ' from the default or the height field.
        For j = 0 To p3d.Count - 1

            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                ies.MsgAscoltatore.Messaggio(String.Format( _
                " - processing Polygon 3D {0} of {1}", j + 1, p3d.Count), Msg.TipoMessaggio.Info)
            Else
                ies.MsgAscoltatore.Messaggio(String.Format( _
                " - elaboro Polygon 3D {0} di {1}", j + 1, p3d.Count), Msg.TipoMessaggio.Info)
            End If
            Application.DoEvents()

            nba = db.db3_aggiungi_barriera()
            If nba <> 0 Then
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    ies.MsgAscoltatore.Messaggio("Reached the maximum number of " & _
                    "barriers.", Msg.TipoMessaggio.Attenzione)
                Else
                    ies.MsgAscoltatore.Messaggio("Raggiunto il numero massimo di " & _
                    "barriere.", Msg.TipoMessaggio.Attenzione)
                End If
                Application.DoEvents()
                Continue For
            End If

            db.ba3_predef_barriera(db.ba2_nro - 1)
            ' Same 30-vertex cap as the 2D loop.
            db.ba2_npt(db.ba2_nro - 1) = Math.Min(p3d(j).Item1.NumVertici, 30)
            For i = 0 To db.ba2_npt(db.ba2_nro - 1) - 1
                db.ba2_xi(db.ba2_nro - 1, i) = ImportaShpPuntoX(db, p3d(j).Item1.Vertice(i), icat)
                db.ba2_yi(db.ba2_nro - 1, i) = ImportaShpPuntoY(db, p3d(j).Item1.Vertice(i), icat)
                db.ba2_hi(db.ba2_nro - 1, i) = db.ba2_hi(db.ba2_nro - 1, 0)
                db.ba2_ti(db.ba2_nro - 1, i) = -1
            Next

            ImportaShpBarriereCampi(db, ncam, db.ba2_nro - 1, p3d(j).Item2, ies)

        Next

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ies.MsgAscoltatore.Messaggio("*** OPERATION COMPLETED ***", Msg.TipoMessaggio.Info)
        Else
            ies.MsgAscoltatore.Messaggio("*** OPERAZIONE CONCLUSA ***", Msg.TipoMessaggio.Info)
        End If
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Reads description, code and, when data import is enabled, the active flag, height and
    ''' numeric parameters of barrier iba from its attribute array. A null array leaves the barrier
    ''' with its defaults.
    ''' </summary>
    Private Sub ImportaShpBarriereCampi(ByVal db As DBGeoMassi, ByVal ncam As IList(Of String), _
                                        ByVal iba As Integer, ByVal cam() As Object, _
                                        ByVal ies As IMsgEsecuzione)

        If cam Is Nothing Then
            Exit Sub
        End If

        Dim ia, ic, ib, is_, im As Integer
        ia = ImportaShpTrovaCampo(db.im2_shp_ba_desc, ncam)
        ic = ImportaShpTrovaCampo(db.im2_shp_ba_cod, ncam)

        ' Cleared so a missing field yields an empty description and the warning below.
        db.ba2_desc(iba) = String.Empty
        If ia >= 0 AndAlso ia < cam.Length AndAlso cam(ia) IsNot Nothing Then
            db.ba2_desc(iba) = cam(ia).ToString()
        End If

        ' Unlike the description, the code is not cleared first, so with the field missing the
        ' value left by ba3_predef_barriera stays and the warning fires only if that is empty.
        If ic >= 0 AndAlso ic < cam.Length AndAlso cam(ic) IsNot Nothing Then
            db.ba2_cod(iba) = cam(ic).ToString()
        End If

        ' Missing name or code only produces a warning; the barrier is kept and the remaining
        ' fields are still read.
        If String.IsNullOrEmpty(db.ba2_desc(iba)) Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                ies.MsgAscoltatore.Messaggio("Field name """ & db.im2_shp_ba_desc & _
                """ not found or barrier name not defined.", Msg.TipoMessaggio.Attenzione)
            Else
                ies.MsgAscoltatore.Messaggio("Nome campo """ & db.im2_shp_ba_desc & _
                """ non trovato o nome barriera non definito.", Msg.TipoMessaggio.Attenzione)
            End If
            Application.DoEvents()
        End If
        If String.IsNullOrEmpty(db.ba2_cod(iba)) Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                ies.MsgAscoltatore.Messaggio("Field name """ & db.im2_shp_ba_cod & _
                """ not found or barrier code not defined.", Msg.TipoMessaggio.Attenzione)
            Else
                ies.MsgAscoltatore.Messaggio("Nome campo """ & db.im2_shp_ba_cod & _
                """ non trovato o codice barriera non definito.", Msg.TipoMessaggio.Attenzione)
            End If
            Application.DoEvents()
        End If

        ' With data import off, only the description and code come from the file.
        If Not db.im2_shp_ba_impdat Then
            Exit Sub
        End If

        Dim iat As Integer = ImportaShpTrovaCampo(db.im2_shp_ba_att, ncam)

        ' Text values count as True when they start with "T" or "t" ("True", "t", "TRUE");
        ' anything else, including "Yes" or "1", gives False. Non-text values go through
        ' Convert.ToBoolean, so a numeric 0 is False and any other number True.
        If iat >= 0 AndAlso iat < cam.Length AndAlso cam(iat) IsNot Nothing Then
            If TypeOf cam(iat) Is String Then
                If cam(iat).ToString().StartsWith("T", True, _
                CultureInfo.InvariantCulture) Then
                    db.ba2_att(iba) = True
                Else
                    db.ba2_att(iba) = False
                End If
            Else
                db.ba2_att(iba) = Convert.ToBoolean(cam(iat))
            End If
        End If

        ' One height value is applied to every vertex, scaled by im2_shp_ba_hi_c and then by 100;
        ' a field value of 2.5 with a factor of 1 gives 250.
        Dim idht As Integer = ImportaShpTrovaCampo(db.im2_shp_ba_hi, ncam)
        If idht >= 0 AndAlso idht < cam.Length AndAlso cam(idht) IsNot Nothing Then
            Dim j As Integer
            For j = 0 To db.ba2_npt(iba) - 1
                ' Relies on ba2_npt having been set by the caller before this method runs.
                db.ba2_hi(iba, j) = Convert.ToDouble(cam(idht)) * db.im2_shp_ba_hi_c * 100
            Next
        End If

        ib = ImportaShpTrovaCampo(db.im2_shp_ba_ib, ncam)
        If ib >= 0 AndAlso ib < cam.Length AndAlso cam(ib) IsNot Nothing Then
            db.ba2_ib(iba) = Convert.ToDouble(cam(ib))
        End If

        is_ = ImportaShpTrovaCampo(db.im2_shp_ba_sel, ncam)
        If is_ >= 0 AndAlso is_ < cam.Length AndAlso cam(is_) IsNot Nothing Then
            ' Scaled by 1000: a field value of 0.3 is stored as 300; ba2_Mel below uses the same
            ' factor.
            db.ba2_Sel(iba) = Convert.ToDouble(cam(is_)) * 1000
        End If

        im = ImportaShpTrovaCampo(db.im2_shp_ba_mel, ncam)
        If im >= 0 AndAlso im < cam.Length AndAlso cam(im) IsNot Nothing Then
            db.ba2_Mel(iba) = Convert.ToDouble(cam(im)) * 1000
        End If

    End Sub

    ''' <summary>
    ''' Creates one embankment per 2D and 3D polyline, fills its fields, optionally replaces vertex
    ''' heights with the slope surface height, and then models it through ImportaShpRilevatiAssegna.
    ''' </summary>
    Friend Sub ImportaShpRilevati(ByVal db As DBGeoMassi, _
                                  ByVal p2d As IList(Of Tuple(Of G2dPolilinea, Object())), _
                                  ByVal p3d As IList(Of Tuple(Of G3dPolilinea, Object())), _
                                  ByVal ncam As IList(Of String), _
                                  ByVal ies As IMsgEsecuzione)

        Dim icat As Double = db.im2_shp_csc
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ies.MsgAscoltatore.Messaggio("*** BEGIN IMPORT ***", Msg.TipoMessaggio.Info)
            ies.MsgAscoltatore.Messaggio(String.Format(" - scale factor = {0}", icat), _
                                         Msg.TipoMessaggio.Info)
        Else
            ies.MsgAscoltatore.Messaggio("*** AVVIO IMPORTAZIONE ***", Msg.TipoMessaggio.Info)
            ies.MsgAscoltatore.Messaggio(String.Format(" - fattore di scala = {0}", icat), _
                                         Msg.TipoMessaggio.Info)
        End If
        Application.DoEvents()

        ' Existing embankments are removed only when data import and emptying are both enabled.
        If db.im2_shp_rp_impdat AndAlso db.im2_shp_rp_svudat Then
            db.db3_svuota_rilevati()
        End If

        Dim i, j, nrp As Integer
        Dim trovato_v As Boolean
        ' Receive the outputs of ve3_interseca_versante_; only the height is used afterwards.
        Dim iver_v, idv_v As Integer
        Dim zver_v As Double

        For i = 0 To p2d.Count - 1

            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                ies.MsgAscoltatore.Messaggio(String.Format( _
                " - processing Polygon 2D {0} of {1}", i + 1, p2d.Count), Msg.TipoMessaggio.Info)
            Else
                ies.MsgAscoltatore.Messaggio(String.Format( _
                " - elaboro Polygon 2D {0} di {1}", i + 1, p2d.Count), Msg.TipoMessaggio.Info)
            End If
            Application.DoEvents()

            ' A non-zero return means the embankment table is full; the shape is skipped and the
            ' loop continues with the next one.
            nrp = db.db3_aggiungi_rilevato()
            If nrp <> 0 Then
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    ies.MsgAscoltatore.Messaggio("Reached the maximum number of embankments.", _
                                                 Msg.TipoMessaggio.Attenzione)
                Else
                    ies.MsgAscoltatore.Messaggio("Raggiunto il numero massimo di rilevati.", _
                                                 Msg.TipoMessaggio.Attenzione)
                End If
                Application.DoEvents()
                Continue For
            End If

            db.rp3_predef_rilevato(db.rp2_nro - 1)
            ' Embankments share the 30-vertex cap used for barriers.
            db.rp2_npt(db.rp2_nro - 1) = Math.Min(p2d(i).Item1.NumVertici, 30)
            For j = 0 To db.rp2_npt(db.rp2_nro - 1) - 1
                db.rp2_xi(db.rp2_nro - 1, j) = ImportaShpPuntoX(db, p2d(i).Item1.Vertice(j), icat)
                db.rp2_yi(db.rp2_nro - 1, j) = ImportaShpPuntoY(db, p2d(i).Item1.Vertice(j), icat)
                ' 2D shapes carry no height, so each vertex starts at 0 unless the projection
                ' below replaces it.
                db.rp2_zi(db.rp2_nro - 1, j) = 0
            Next

            ' Fields are read before projection and modelling; the inversion flag read there
            ' reverses the vertex order, and the steps below then use the reversed order.
            ImportaShpRilevatiCampi(db, ncam, db.rp2_nro - 1, p2d(i).Item2, ies)

            ' Each vertex that falls on the slope surface takes that surface height; vertices
            ' outside it keep 0 here, or the shapefile Z in the 3D loop.
            If db.im2_shp_rp_proz Then
                For j = 0 To db.rp2_npt(db.rp2_nro - 1) - 1
                    trovato_v = db.ve3_interseca_versante_(db.rp2_xi(db.rp2_nro - 1, j), _
                                                           db.rp2_yi(db.rp2_nro - 1, j), _
                                                           zver_v, iver_v)
                    If trovato_v Then
                        db.rp2_zi(db.rp2_nro - 1, j) = zver_v
                    End If
                Next
            End If

            ' Called last so the modelling sees the final vertices, heights and fields.
            ImportaShpRilevatiAssegna(db, db.rp2_nro - 1, ies)

        Next

        For j = 0 To p3d.Count - 1

            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                ies.MsgAscoltatore.Messaggio(String.Format( _
                " - processing Polygon 3D {0} of {1}", j + 1, p3d.Count), Msg.TipoMessaggio.Info)
            Else
                ies.MsgAscoltatore.Messaggio(String.Format( _
                " - elaboro Polygon 3D {0} di {1}", j + 1, p3d.Count), Msg.TipoMessaggio.Info)
            End If
            Application.DoEvents()

            nrp = db.db3_aggiungi_rilevato()
            If nrp <> 0 Then
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    ies.MsgAscoltatore.Messaggio("Reached the maximum number of embankments.", _
                                                 Msg.TipoMessaggio.Attenzione)
                Else
                    ies.MsgAscoltatore.Messaggio("Raggiunto il numero massimo di rilevati.", _
                                                 Msg.TipoMessaggio.Attenzione)
                End If
                Application.DoEvents()
                Continue For
            End If

            db.rp3_predef_rilevato(db.rp2_nro - 1)
            db.rp2_npt(db.rp2_nro - 1) = Math.Min(p3d(j).Item1.NumVertici, 30)
            For i = 0 To db.rp2_npt(db.rp2_nro - 1) - 1
                db.rp2_xi(db.rp2_nro - 1, i) = ImportaShpPuntoX(db, p3d(j).Item1.Vertice(i), icat)
                db.rp2_yi(db.rp2_nro - 1, i) = ImportaShpPuntoY(db, p3d(j).Item1.Vertice(i), icat)
                ' 3D shapes keep their own scaled Z, which projection may still replace.
                db.rp2_zi(db.rp2_nro - 1, i) = ImportaShpPuntoZ(db, p3d(j).Item1.Vertice(i), icat)
            Next

            ImportaShpRilevatiCampi(db, ncam, db.rp2_nro - 1, p3d(j).Item2, ies)

            If db.im2_shp_rp_proz Then
                For i = 0 To db.rp2_npt(db.rp2_nro - 1) - 1
                    trovato_v = db.ve3_interseca_versante_(db.rp2_xi(db.rp2_nro - 1, i), _
                                                           db.rp2_yi(db.rp2_nro - 1, i), _
                                                           zver_v, idv_v)
                    If trovato_v Then
                        db.rp2_zi(db.rp2_nro - 1, i) = zver_v
                    End If
                Next
            End If

            ImportaShpRilevatiAssegna(db, db.rp2_nro - 1, ies)

        Next

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ies.MsgAscoltatore.Messaggio("*** OPERATION COMPLETED ***", Msg.TipoMessaggio.Info)
        Else
            ies.MsgAscoltatore.Messaggio("*** OPERAZIONE CONCLUSA ***", Msg.TipoMessaggio.Info)
        End If
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Reads description and, when data import is enabled, the inversion flag, dimensional and
    ''' numeric parameters and the terrain types of embankment irp from its attribute array. A null
    ''' array leaves the embankment with its defaults.
    ''' </summary>
    Private Sub ImportaShpRilevatiCampi(ByVal db As DBGeoMassi, ByVal ncam As IList(Of String), _
                                        ByVal irp As Integer, ByVal cam() As Object, _
                                        ByVal ies As IMsgEsecuzione)

        If cam Is Nothing Then
            Exit Sub
        End If

        Dim id, iri, icf, ifb, ifi As Integer
        Dim invertito As Boolean
        Dim irt, icp, id1, id0, ip0, id_ft As Integer

        id = ImportaShpTrovaCampo(db.im2_shp_rp_desc, ncam)

        ' Cleared so a missing field gives an empty description and the warning below; the
        ' embankment is still kept.
        db.rp2_desc(irp) = String.Empty

        If id >= 0 AndAlso id < cam.Length AndAlso cam(id) IsNot Nothing Then
            db.rp2_desc(irp) = cam(id).ToString()
        End If
        If String.IsNullOrEmpty(db.rp2_desc(irp)) Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                ies.MsgAscoltatore.Messaggio("Field name """ & db.im2_shp_rp_desc & _
                """ not found or embankement name not defined.", Msg.TipoMessaggio.Attenzione)
            Else
                ies.MsgAscoltatore.Messaggio("Nome campo """ & db.im2_shp_rp_desc & _
                """ non trovato o nome rilevato non definito.", Msg.TipoMessaggio.Attenzione)
            End If
            Application.DoEvents()
        End If

        If Not db.im2_shp_rp_impdat Then
            Exit Sub
        End If

        iri = ImportaShpTrovaCampo(db.im2_shp_rp_inv, ncam)
        ' Reset for each call, so a missing field never inherits the flag of a previous
        ' embankment.
        invertito = False
        If iri >= 0 AndAlso iri < cam.Length AndAlso cam(iri) IsNot Nothing Then
            ' Same text rule as the barrier active flag: a leading "T" or "t" means True; other
            ' types go through Convert.ToBoolean.
            If TypeOf cam(iri) Is String Then
                If cam(iri).ToString().StartsWith("T", True, _
                CultureInfo.InvariantCulture) Then
                    invertito = True
                Else
                    invertito = False
                End If
            Else
                invertito = Convert.ToBoolean(cam(iri))
            End If
        End If
        If invertito Then
            ' Applied before any other field; rp3_inverti_ordine acts on the vertices already
            ' copied by the caller.
            db.rp3_inverti_ordine(irp)
        End If

        irt = ImportaShpTrovaCampo(db.im2_shp_rp_rht, ncam)
        If irt >= 0 AndAlso irt < cam.Length AndAlso cam(irt) IsNot Nothing Then
            ' Fields with a conversion factor are multiplied by it and then by 100; a value of 1.2
            ' with a factor of 1 is stored as 120. rls, rda, fht, flb and fda follow the same
            ' rule, while ri0, ri1, fi0 and fi1 are stored unscaled.
            db.rp2_rht(irp) = Convert.ToDouble(cam(irt)) * db.im2_shp_rp_rht_c * 100
        End If

        icp = ImportaShpTrovaCampo(db.im2_shp_rp_rls, ncam)
        If icp >= 0 AndAlso icp < cam.Length AndAlso cam(icp) IsNot Nothing Then
            db.rp2_rls(irp) = Convert.ToDouble(cam(icp)) * db.im2_shp_rp_rls_c * 100
        End If

        id0 = ImportaShpTrovaCampo(db.im2_shp_rp_ri0, ncam)
        If id0 >= 0 AndAlso id0 < cam.Length AndAlso cam(id0) IsNot Nothing Then
            db.rp2_ri0(irp) = Convert.ToDouble(cam(id0))
        End If

        id1 = ImportaShpTrovaCampo(db.im2_shp_rp_ri1, ncam)
        If id1 >= 0 AndAlso id1 < cam.Length AndAlso cam(id1) IsNot Nothing Then
            db.rp2_ri1(irp) = Convert.ToDouble(cam(id1))
        End If

        ip0 = ImportaShpTrovaCampo(db.im2_shp_rp_rda, ncam)
        If ip0 >= 0 AndAlso ip0 < cam.Length AndAlso cam(ip0) IsNot Nothing Then
            db.rp2_rda(irp) = Convert.ToDouble(cam(ip0)) * db.im2_shp_rp_rda_c * 100
        End If

        ifb = ImportaShpTrovaCampo(db.im2_shp_rp_fht, ncam)
        If ifb >= 0 AndAlso ifb < cam.Length AndAlso cam(ifb) IsNot Nothing Then
            db.rp2_fht(irp) = Convert.ToDouble(cam(ifb)) * db.im2_shp_rp_fht_c * 100
        End If

        ' Index variables such as ifb, ifi and irt are reused for several fields; each lookup
        ' replaces the previous value before use.
        ifb = ImportaShpTrovaCampo(db.im2_shp_rp_flb, ncam)
        If ifb >= 0 AndAlso ifb < cam.Length AndAlso cam(ifb) IsNot Nothing Then
            db.rp2_flb(irp) = Convert.ToDouble(cam(ifb)) * db.im2_shp_rp_flb_c * 100
        End If

        ifi = ImportaShpTrovaCampo(db.im2_shp_rp_fi0, ncam)
        If ifi >= 0 AndAlso ifi < cam.Length AndAlso cam(ifi) IsNot Nothing Then
            db.rp2_fi0(irp) = Convert.ToDouble(cam(ifi))
        End If

        ifi = ImportaShpTrovaCampo(db.im2_shp_rp_fi1, ncam)
        If ifi >= 0 AndAlso ifi < cam.Length AndAlso cam(ifi) IsNot Nothing Then
            db.rp2_fi1(irp) = Convert.ToDouble(cam(ifi))
        End If

        icf = ImportaShpTrovaCampo(db.im2_shp_rp_fda, ncam)
        If icf >= 0 AndAlso icf < cam.Length AndAlso cam(icf) IsNot Nothing Then
            db.rp2_fda(irp) = Convert.ToDouble(cam(icf)) * db.im2_shp_rp_fda_c * 100
        End If

        irt = ImportaShpTrovaCampo(db.im2_shp_rp_rnt, ncam)
        If irt >= 0 AndAlso irt < cam.Length AndAlso cam(irt) IsNot Nothing Then
            ' Terrain names are only resolved against existing types; an unknown name leaves the
            ' three terrain indices at their defaults, with no message and no new type created.
            id_ft = db.te3_trova_terreno_(cam(irt).ToString())
            If id_ft >= 0 Then
                ' The same type index goes into all three fields, so one name sets the whole
                ' group.
                db.rp2_rtts(irp) = id_ft
                db.rp2_rtt0(irp) = id_ft
                db.rp2_rtt1(irp) = id_ft
            End If
        End If

        irt = ImportaShpTrovaCampo(db.im2_shp_rp_fnt, ncam)
        If irt >= 0 AndAlso irt < cam.Length AndAlso cam(irt) IsNot Nothing Then
            ' Same lookup for the second group of terrain types; rp2_fttb, rp2_ftt0 and rp2_ftt1
            ' all take the found index.
            id_ft = db.te3_trova_terreno_(cam(irt).ToString())
            If id_ft >= 0 Then
                db.rp2_fttb(irp) = id_ft
                db.rp2_ftt0(irp) = id_ft
                db.rp2_ftt1(irp) = id_ft
            End If
        End If

    End Sub

    ''' <summary>
    ''' Models embankment irp only when data import is enabled, with im2_shp_rp_usaims passed for
    ''' both of the two matching arguments.
    ''' </summary>
    Private Sub ImportaShpRilevatiAssegna(ByVal db As DBGeoMassi, _
                                          ByVal irp As Integer, _
                                          ByVal ies As IMsgEsecuzione)

        If db.im2_shp_rp_impdat Then
            ' The message sink is passed on, so the modelling step can report through the same
            ' channel as the import.
            db.db3_modella_rilevato(irp, db.im2_shp_rp_usaims, db.im2_shp_rp_usaims, _
                                    db.im2_shp_rp_nroims, db.im2_shp_rp_appter, ies)
        End If

    End Sub

End Module
