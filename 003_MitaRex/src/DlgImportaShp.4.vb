' Draws the shapefile shapes held by the import dialog into CAD drawings, and sets the dialog's
' texts in the chosen language. The four lists m_c2d, m_c3d, m_p2d and m_p3d are treated as one
' sequence in that order. DisegnaPoli draws every item of all four lists into a given drawing.
' CtrDisegnaCadAggiungiEvidenzia maps the selected row of grid c_pol onto the same sequence and
' draws only that item on the temporary layer of c_cad. Points are drawn as a cross of two
' segments, and polylines are rebuilt vertex by vertex with coordinates multiplied by
' c_coe_m.NumValore, while CtrAggiornaLingua chooses between the English and Italian label sets
' and BackupCrea assigns the shapefile import settings of g_db to the form's matching fields.
Partial Class DlgImportaShp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Highlights the item in the grid's selected row on the "Temporaneo" layer of c_cad. The layer
    ''' is cleared first, so it holds at most one highlight at a time. When sd is True, drawing
    ''' stays suspended for the whole update and is resumed on both exit paths. When sd is False,
    ''' the method leaves suspension alone and the caller handles it.
    ''' </summary>
    Private Sub CtrDisegnaCadAggiungiEvidenzia(ByVal sd As Boolean)
        If sd Then c_cad.CadSospendiDisegno = True
        ' The layer has to be activated before the clear, because the clear works on the active
        ' layer; this order keeps the old highlight from staying beside the new one.
        c_cad.CadLivelli.Attiva("Temporaneo")
        c_cad.CadSvuotaLivelloAttivo()
        ' The row index is read as a position in the joined sequence c2d, c3d, p2d, p3d, and a
        ' negative index is rejected by the check below.
        Dim i_sel As Integer = c_pol.GriSelRig
        ' Returns with the temporary layer already emptied when all four lists are empty or the
        ' row is outside the sequence. For example, with counts 2, 1, 3 and 0 the only rows
        ' accepted are 0 to 5.
        If m_c2d.Count + m_c3d.Count + m_p2d.Count + m_p3d.Count <= 0 OrElse i_sel < 0 OrElse i_sel > m_c2d.Count + m_c3d.Count + m_p2d.Count + m_p3d.Count - 1 Then
            ' Drawing is resumed on this early exit too; otherwise the CAD would stay suspended
            ' after a bad selection.
            If sd Then c_cad.CadSospendiDisegno = False
            Exit Sub
        End If
        ' The tolerance is used as the size of the highlight style when that style has to be
        ' created.
        Dim tol As Single = 0.01
        ' The style is created only the first time, with a solid fill in global colour parameter
        ' 19 and sizes scaled with the drawing scale. Later calls only reactivate it, so the
        ' style's settings are fixed at first use.
        If Not c_cad.CadStili.ContieneStileTratto("Temporaneo") Then
            With c_cad.CadStili.AggiungiStileTratto("Temporaneo", tol, True)
                .DimensioniStile = MideVan.Cad.DimensioniStile.FattoreScalaPerScala
                .UsaRiempimento = True
                .Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.Tinta
                .Riempimento.Colore = g_dp.ParGlo(0).ParColor(19)
            End With
        Else
            c_cad.CadStili.AttivaStileTratto("Temporaneo")
        End If
        ' Hatch style 1 is activated on every call, whether or not the line style was just
        ' created.
        c_cad.CadStili.AttivaStileRetino(1)
        ' These are the running totals that mark where each list ends in the joined sequence. With
        ' counts 2, 1, 3 and 0 they are 2, 3, 6 and 6, so row 4 falls in the 2D polyline range and
        ' selects m_p2d(4 - 3) = m_p2d(1). A list with count 0 gives an empty range that no row
        ' can reach.
        Dim i_m2d As Integer = m_c2d.Count
        Dim i_m2d_m3d As Integer = m_c2d.Count + m_c3d.Count
        Dim i_m2d_m3d_p2d As Integer = m_c2d.Count + m_c3d.Count + m_p2d.Count
        Dim i_m2d_m3d_p2d_p3d As Integer = m_c2d.Count + m_c3d.Count + m_p2d.Count + m_p3d.Count
        If i_sel >= 0 AndAlso i_sel < i_m2d Then
            ' A 2D point is marked by two crossing diagonals, each made from offsets of -10 and
            ' +10 on both axes. For example, a point at (100, 50) gives segments from (90, 40) to
            ' (110, 60) and from (90, 60) to (110, 40).
            Dim ptmp As MideVan.G2dPunto = m_c2d(i_sel).Item1
            c_cad.CadAggiungiSegmento(ptmp.Traslato(-10, -10), ptmp.Traslato(10, 10), String.Empty, Color.Black)
            c_cad.CadAggiungiSegmento(ptmp.Traslato(-10, 10), ptmp.Traslato(10, -10), String.Empty, Color.Black)
        ElseIf i_sel >= i_m2d AndAlso i_sel < i_m2d_m3d Then
            ' Only x and y of the 3D point are used, so the cross sits at the point's plan
            ' position and its height plays no part.
            Dim ptmp As New MideVan.G2dPunto(m_c3d(i_sel - i_m2d).Item1.x, m_c3d(i_sel - i_m2d).Item1.y)
            c_cad.CadAggiungiSegmento(ptmp.Traslato(-10, -10), ptmp.Traslato(10, 10), String.Empty, Color.Black)
            c_cad.CadAggiungiSegmento(ptmp.Traslato(-10, 10), ptmp.Traslato(10, -10), String.Empty, Color.Black)
        ElseIf i_sel >= i_m2d_m3d AndAlso i_sel < i_m2d_m3d_p2d Then
            ' A new polyline with the same vertex count is filled with each vertex multiplied by
            ' c_coe_m.NumValore; the shapefile polyline itself is not changed.
            Dim ply As New MideVan.G2dPolilinea(m_p2d(i_sel - i_m2d_m3d).Item1.NumVertici)
            For i As Integer = 0 To m_p2d(i_sel - i_m2d_m3d).Item1.NumVertici - 1 : ply.Vertice(i) = New MideVan.G2dPunto(m_p2d(i_sel - i_m2d_m3d).Item1.Vertice(i).x * c_coe_m.NumValore, m_p2d(i_sel - i_m2d_m3d).Item1.Vertice(i).y * c_coe_m.NumValore) : Next i
            c_cad.CadAggiungiPolilinea(ply, String.Empty, Color.Black)
        ElseIf i_sel >= i_m2d_m3d_p2d AndAlso i_sel < i_m2d_m3d_p2d_p3d Then
            ' For 3D polylines only x and y of each vertex are scaled and kept, which flattens the
            ' shape onto the plan like the 2D case.
            Dim ply As New MideVan.G2dPolilinea(m_p3d(i_sel - i_m2d_m3d_p2d).Item1.NumVertici)
            For i As Integer = 0 To m_p3d(i_sel - i_m2d_m3d_p2d).Item1.NumVertici - 1 : ply.Vertice(i) = New MideVan.G2dPunto(m_p3d(i_sel - i_m2d_m3d_p2d).Item1.Vertice(i).x * c_coe_m.NumValore, m_p3d(i_sel - i_m2d_m3d_p2d).Item1.Vertice(i).y * c_coe_m.NumValore) : Next i
            c_cad.CadAggiungiPolilinea(ply, String.Empty, Color.Black)
        End If
        ' Resumes drawing only if this call suspended it, so a call with sd False leaves the
        ' caller's suspension as it is.
        If sd Then c_cad.CadSospendiDisegno = False
    End Sub
    ''' <summary>
    ''' Draws every point and polyline of the four lists into dis, all with one shared line style,
    ''' in the same order as the grid rows. Unlike the highlight, it does not change layers or the
    ''' active style. Instead, the style index is passed to each add call, so the drawing's current
    ''' style settings stay as they are.
    ''' </summary>
    Private Sub DisegnaPoli(ByVal dis As MideVan.ICadDisegno)
        Dim tol As Single = 0.01
        Dim i_sti_ply As Integer = 0
        ' Reuses StilePoligono if dis already contains it, so repeated calls do not add duplicate
        ' styles. Otherwise the style is created with a stroke thickness equal to the 0.01
        ' tolerance, and its index is kept for every shape below.
        If dis.Stili.ContieneStileTratto("StilePoligono") Then
            i_sti_ply = dis.Stili.StileTratto("StilePoligono").Indice
        Else
            With dis.Stili.AggiungiStileTratto("StilePoligono", tol, False)
                .DimensioniStile = MideVan.Cad.DimensioniStile.FattoreScalaPerScala
                .Tratto.Spessore = tol
                i_sti_ply = .Indice
            End With
        End If
        ' Points get the same cross, from offsets of -10 and +10 on each axis, that the highlight
        ' uses, so a highlighted point covers exactly the cross drawn here.
        For i As Integer = 0 To m_c2d.Count - 1
            Dim ptmp As MideVan.G2dPunto = m_c2d(i).Item1
            dis.AggiungiSegmento(ptmp.Traslato(-10, -10), ptmp.Traslato(10, 10), String.Empty, Color.Black, i_sti_ply)
            dis.AggiungiSegmento(ptmp.Traslato(-10, 10), ptmp.Traslato(10, -10), String.Empty, Color.Black, i_sti_ply)
        Next i
        ' 3D points are reduced to x and y before the cross is drawn.
        For i As Integer = 0 To m_c3d.Count - 1
            Dim ptmp As New MideVan.G2dPunto(m_c3d(i).Item1.x, m_c3d(i).Item1.y)
            dis.AggiungiSegmento(ptmp.Traslato(-10, -10), ptmp.Traslato(10, 10), String.Empty, Color.Black, i_sti_ply)
            dis.AggiungiSegmento(ptmp.Traslato(-10, 10), ptmp.Traslato(10, -10), String.Empty, Color.Black, i_sti_ply)
        Next i
        ' Polylines are rebuilt with every vertex multiplied by c_coe_m.NumValore. For example, a
        ' factor of 0.001 turns a vertex at (2500, 1200) into (2.5, 1.2).
        For i As Integer = 0 To m_p2d.Count - 1
            Dim ply As New MideVan.G2dPolilinea(m_p2d(i).Item1.NumVertici)
            For j As Integer = 0 To m_p2d(i).Item1.NumVertici - 1 : ply.Vertice(j) = New MideVan.G2dPunto(m_p2d(i).Item1.Vertice(j).x * c_coe_m.NumValore, m_p2d(i).Item1.Vertice(j).y * c_coe_m.NumValore) : Next j
            dis.AggiungiPolilinea(ply, String.Empty, Color.Black, i_sti_ply)
        Next i
        ' 3D polylines are flattened to x and y in the same way as in the highlight, so both
        ' drawings line up.
        For i As Integer = 0 To m_p3d.Count - 1
            Dim ply As New MideVan.G2dPolilinea(m_p3d(i).Item1.NumVertici)
            For j As Integer = 0 To m_p3d(i).Item1.NumVertici - 1 : ply.Vertice(j) = New MideVan.G2dPunto(m_p3d(i).Item1.Vertice(j).x * c_coe_m.NumValore, m_p3d(i).Item1.Vertice(j).y * c_coe_m.NumValore) : Next j
            dis.AggiungiPolilinea(ply, String.Empty, Color.Black, i_sti_ply)
        Next i
    End Sub
    ''' <summary>
    ''' Applies the English labels whenever the global language code is "en", in any letter case.
    ''' For any other code, the Italian labels are written only when forza is True; without it, the
    ''' controls keep the texts they already have.
    ''' </summary>
    Private Sub CtrAggiornaLingua(ByVal forza As Boolean)
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            CtrAggiornaLinguaEn()
        Else
            If forza Then CtrAggiornaLinguaIt()
        End If
    End Sub
    ''' <summary>
    ''' Writes the Italian texts for the form caption, the buttons, the grid column headers and the
    ''' field-name labels of the import tabs. It sets the same controls in the same order as
    ''' CtrAggiornaLinguaEn, so switching language in either direction replaces every text that the
    ''' other method set.
    ''' </summary>
    Private Sub CtrAggiornaLinguaIt()
        Me.Text = "Importa Shapefile"
        c_bt_canc.Text = "    Annulla"
        c_bt_ok.Text = "OK"
        c_apri_carcam.Text = "Carica campi"
        c_apri_shp.Text = "    Apri ..."
        c_coe_m_txt.Text = "Scala in metri:"
        ' Each of grid columns 0 to 2 gets both a title and a description, so the grid must
        ' already have at least three columns when this runs.
        c_pol.GriTitoloColonne(0).Titolo = "Tipo" : c_pol.GriTitoloColonne(0).Descrizione = "Tipo di poligono"
        c_pol.GriTitoloColonne(1).Titolo = "N" : c_pol.GriTitoloColonne(1).Descrizione = "Numero punti"
        c_pol.GriTitoloColonne(2).Titolo = "Campi" : c_pol.GriTitoloColonne(2).Descrizione = "Campi collegati"
        c_tab1_a2d.Text = "Importa Selezioni"
        c_tab1_zd.Text = "Importa Distacco"
        c_tab1_rp.Text = "Importa Rilevati"
        c_tab1_a2dcamnom_txt.Text = "Nome del campo per Descrizione"
        c_tab1_a2dsvusel.Text = "Elimina le selezioni esistenti nel lavoro corrente"
        c_tab1_a2dimpter.Text = "Importa ed applica i tipi terreno"
        c_tab1_a2dsvuter.Text = "Elimina i terreni esistenti nel lavoro corrente"
        c_tab1_a2dcamrt_txt.Text = "Nome del campo per Rt"
        c_tab1_a2dcamdrt_txt.Text = "Nome del campo per ΔRt"
        c_tab1_a2dcamrn_txt.Text = "Nome del campo per Rn"
        c_tab1_a2dcamdrn_txt.Text = "Nome del campo per ΔRn"
        c_tab1_a2dcamde_txt.Text = "Nome del campo per δ"
        c_tab1_a2dcamdde_txt.Text = "Nome del campo per Δδ"
        c_tab1_a2dcammu_txt.Text = "Nome del campo per μ"
        c_tab1_a2dcamdmu_txt.Text = "Nome del campo per Δμ"
        c_tab1_a2dcamsr_txt.Text = "Nome del campo per Sr"
        c_tab1_zdcamnom_txt.Text = "Nome del campo per Descrizione"
        c_tab1_zdcamcod_txt.Text = "Nome del campo per Codice"
        c_tab1_zdimpdat.Text = "Importa ed applica i dati"
        c_tab1_zdsvudat.Text = "Elimina le zone esistenti nel lavoro corrente"
        c_tab1_zdatt_txt.Text = "Nome del campo per Attivazione"
        c_tab1_zdtip_txt.Text = "Nome del campo per Tipo zona"
        c_tab1_zddinro_txt.Text = "Nome del campo per n° massi"
        c_tab1_zddid_txt.Text = "Nome del campo per Diametro massi"
        c_tab1_zdddid_txt.Text = "Nome del campo per Δ Diametro massi"
        c_tab1_zddipv_txt.Text = "Nome del campo per Peso di volume"
        c_tab1_zdr_txt.Text = "Nome del campo per Raggio zona"
        c_tab1_zdt_txt.Text = "Nome del campo per Angolo di rotazione zona"
        c_tab1_bacamnom_txt.Text = "Nome del campo per Descrizione"
        c_tab1_bacamcod_txt.Text = "Nome del campo per Codice"
        c_tab1_baimpdat.Text = "Importa ed applica i dati"
        c_tab1_basvudat.Text = "Elimina le barriere esistenti nel lavoro corrente"
        c_tab1_baatt_txt.Text = "Nome del campo per Attivazione"
        c_tab1_bahi_txt.Text = "Nome del campo per Altezza"
        c_tab1_baib_txt.Text = "Nome del campo per Inclinazione"
        c_tab1_basel_txt.Text = "Nome del campo per SEL"
        c_tab1_bamel_txt.Text = "Nome del campo per MEL"
        c_tab1_rpcamnom_txt.Text = "Nome del campo per Descrizione"
        c_tab1_rpproz.Text = "Proietta le quote Z sul profilo del versante"
        c_tab1_rpimpdat.Text = "Importa ed applica i dati"
        c_tab1_rpsvudat.Text = "Elimina i rilevati esistenti nel lavoro corrente"
        c_tab1_rpinv_txt.Text = "Nome del campo per Inversione ordine vertici"
        c_tab1_rprht_txt.Text = "Nome del campo per Altezza del rilevato"
        c_tab1_rprls_txt.Text = "Nome del campo per Larghezza sommità del rilevato"
        c_tab1_rpri0_txt.Text = "Nome del campo per Inclinazione faccia 1 del rilevato"
        c_tab1_rpri1_txt.Text = "Nome del campo per Inclinazione faccia 2 del rilevato"
        c_tab1_rprda_txt.Text = "Nome del campo per Distanza del rilevato"
        c_tab1_rpfht_txt.Text = "Nome del campo per Profondità del fossato"
        c_tab1_rpflb_txt.Text = "Nome del campo per Larghezza base del fossato"
        c_tab1_rpfi0_txt.Text = "Nome del campo per Inclinazione faccia 1 del fossato"
        c_tab1_rpfi1_txt.Text = "Nome del campo per Inclinazione faccia 2 del fossato"
        c_tab1_rpfda_txt.Text = "Nome del campo per Distanza del fossato"
        c_tab1_rprnt_txt.Text = "Nome del campo per Terreno rilevato"
        c_tab1_rpfnt_txt.Text = "Nome del campo per Terreno fossato"
        c_tab1_rpappter.Text = "Applica i tipi di terreno"
        c_tab1_rpusaims.Text = "Modella la mesh, n° infittimenti:"
    End Sub
    ''' <summary>
    ''' This is the English counterpart of CtrAggiornaLinguaIt and sets the same controls. Any new
    ''' label has to be added to both methods, or that label will keep the other language's text
    ''' after a switch.
    ''' </summary>
    Private Sub CtrAggiornaLinguaEn()
        Me.Text = "Import Shapefile"
        c_bt_canc.Text = "    Cancel"
        c_bt_ok.Text = "OK"
        c_apri_carcam.Text = "Load fields"
        c_apri_shp.Text = "    Open ..."
        c_coe_m_txt.Text = "Factor in metres:"
        ' The column headers are set by index, so they depend on the grid keeping its column
        ' order: type, number of points, then linked fields.
        c_pol.GriTitoloColonne(0).Titolo = "Type" : c_pol.GriTitoloColonne(0).Descrizione = "Type of polygon"
        c_pol.GriTitoloColonne(1).Titolo = "N" : c_pol.GriTitoloColonne(1).Descrizione = "Number of points"
        c_pol.GriTitoloColonne(2).Titolo = "Fields" : c_pol.GriTitoloColonne(2).Descrizione = "Related fields value"
        c_tab1_a2d.Text = "Import Selections"
        c_tab1_zd.Text = "Import Niches"
        c_tab1_rp.Text = "Import Embankments"
        c_tab1_a2dcamnom_txt.Text = "Field name for Description"
        c_tab1_a2dsvusel.Text = "Clean existing selections from current file"
        c_tab1_a2dimpter.Text = "Import and apply terrain types"
        c_tab1_a2dsvuter.Text = "Clean existing terrain types from current file"
        c_tab1_a2dcamrt_txt.Text = "Field name for Rt"
        c_tab1_a2dcamdrt_txt.Text = "Field name for ΔRt"
        c_tab1_a2dcamrn_txt.Text = "Field name for Rn"
        c_tab1_a2dcamdrn_txt.Text = "Field name for ΔRn"
        c_tab1_a2dcamde_txt.Text = "Field name for δ"
        c_tab1_a2dcamdde_txt.Text = "Field name for Δδ"
        c_tab1_a2dcammu_txt.Text = "Field name for μ"
        c_tab1_a2dcamdmu_txt.Text = "Field name for Δμ"
        c_tab1_a2dcamsr_txt.Text = "Field name for Sr"
        c_tab1_zdcamnom_txt.Text = "Field name for Description"
        c_tab1_zdcamcod_txt.Text = "Field name for Code"
        c_tab1_zdimpdat.Text = "Import and apply data"
        c_tab1_zdsvudat.Text = "Clean existing niches from current file"
        c_tab1_zdatt_txt.Text = "Field name for niche enabling"
        c_tab1_zdtip_txt.Text = "Field name for niche type"
        c_tab1_zddinro_txt.Text = "Field name for number of rocks"
        c_tab1_zddid_txt.Text = "Field name for Diameter of rocks"
        c_tab1_zdddid_txt.Text = "Field name for Δ Diameter of rocks"
        c_tab1_zddipv_txt.Text = "Field name for Unit weight"
        c_tab1_zdr_txt.Text = "Field name for Radius of niche"
        c_tab1_zdt_txt.Text = "Field name for Pitch angle of niche"
        c_tab1_bacamnom_txt.Text = "Field name for Description"
        c_tab1_bacamcod_txt.Text = "Field name for Code"
        c_tab1_baimpdat.Text = "Import and apply data"
        c_tab1_basvudat.Text = "Clean existing barriers from current file"
        c_tab1_baatt_txt.Text = "Field name for barrier enabling"
        c_tab1_bahi_txt.Text = "Field name for height"
        c_tab1_baib_txt.Text = "Field name for pitch"
        c_tab1_basel_txt.Text = "Field name for SEL"
        c_tab1_bamel_txt.Text = "Field name for MEL"
        c_tab1_rpcamnom_txt.Text = "Field name for Description"
        c_tab1_rpproz.Text = "Project the Z coordinate on the slope's profile"
        c_tab1_rpimpdat.Text = "Import and apply data"
        c_tab1_rpsvudat.Text = "Clean existing embankments from current file"
        c_tab1_rpinv_txt.Text = "Field name for vertex order inversion"
        c_tab1_rprht_txt.Text = "Field name for embankment height"
        c_tab1_rprls_txt.Text = "Field name for embankment's top face width"
        c_tab1_rpri0_txt.Text = "Field name for embankment's face 1 inclination"
        c_tab1_rpri1_txt.Text = "Field name for embankment's face 2 inclination"
        c_tab1_rprda_txt.Text = "Field name for embankment's distance from axis"
        c_tab1_rpfht_txt.Text = "Field name for rocktrap height"
        c_tab1_rpflb_txt.Text = "Field name for rocktrap's base width"
        c_tab1_rpfi0_txt.Text = "Field name for rocktrap's face 1 inclination"
        c_tab1_rpfi1_txt.Text = "Field name for rocktrap's face 2 inclination"
        c_tab1_rpfda_txt.Text = "Field name for rocktrap's distance from axis"
        c_tab1_rprnt_txt.Text = "Field name for embankment's terrain type"
        c_tab1_rpfnt_txt.Text = "Field name for rocktrap's terrain type"
        c_tab1_rpappter.Text = "Apply the terrain types"
        c_tab1_rpusaims.Text = "Shape the mesh, n° of steps of refinement:"
    End Sub
    ''' <summary>
    ''' Assigns each shapefile import setting held in g_db to the form field with the same name.
    ''' This covers the general setting and the selection (a2d), niche (zd), barrier (ba) and
    ''' embankment (rp) groups. The list also includes settings that have no label in the language
    ''' methods, such as im2_shp_zd_proz, im2_shp_zd_prozdz and the vx0 and vy0 entries.
    ''' </summary>
    Private Sub BackupCrea()
        im2_shp_csc = g_db.im2_shp_csc
        im2_shp_a2d_desc = g_db.im2_shp_a2d_desc
        im2_shp_a2d_svusel = g_db.im2_shp_a2d_svusel
        im2_shp_a2d_impter = g_db.im2_shp_a2d_impter
        im2_shp_a2d_svuter = g_db.im2_shp_a2d_svuter
        im2_shp_a2d_rt = g_db.im2_shp_a2d_rt
        im2_shp_a2d_drt = g_db.im2_shp_a2d_drt
        im2_shp_a2d_rn = g_db.im2_shp_a2d_rn
        im2_shp_a2d_drn = g_db.im2_shp_a2d_drn
        im2_shp_a2d_de = g_db.im2_shp_a2d_de
        im2_shp_a2d_dde = g_db.im2_shp_a2d_dde
        im2_shp_a2d_mu = g_db.im2_shp_a2d_mu
        im2_shp_a2d_dmu = g_db.im2_shp_a2d_dmu
        im2_shp_a2d_sr = g_db.im2_shp_a2d_sr
        im2_shp_zd_desc = g_db.im2_shp_zd_desc
        im2_shp_zd_proz = g_db.im2_shp_zd_proz
        im2_shp_zd_prozdz = g_db.im2_shp_zd_prozdz
        im2_shp_zd_cod = g_db.im2_shp_zd_cod
        im2_shp_zd_impdat = g_db.im2_shp_zd_impdat
        im2_shp_zd_svudat = g_db.im2_shp_zd_svudat
        im2_shp_zd_att = g_db.im2_shp_zd_att
        im2_shp_zd_tip = g_db.im2_shp_zd_tip
        im2_shp_zd_r = g_db.im2_shp_zd_r
        ' Each field ending in _c is taken right after its base field, so the two values of every
        ' pair come from the same moment.
        im2_shp_zd_r_c = g_db.im2_shp_zd_r_c
        im2_shp_zd_t = g_db.im2_shp_zd_t
        im2_shp_zd_t_c = g_db.im2_shp_zd_t_c
        im2_shp_zd_di_nro = g_db.im2_shp_zd_di_nro
        im2_shp_zd_di_d = g_db.im2_shp_zd_di_d
        im2_shp_zd_di_d_c = g_db.im2_shp_zd_di_d_c
        im2_shp_zd_di_dd = g_db.im2_shp_zd_di_dd
        im2_shp_zd_di_dd_c = g_db.im2_shp_zd_di_dd_c
        im2_shp_zd_di_vx0 = g_db.im2_shp_zd_di_vx0
        im2_shp_zd_di_vx0_c = g_db.im2_shp_zd_di_vx0_c
        im2_shp_zd_di_dvx0 = g_db.im2_shp_zd_di_dvx0
        im2_shp_zd_di_dvx0_c = g_db.im2_shp_zd_di_dvx0_c
        im2_shp_zd_di_vy0 = g_db.im2_shp_zd_di_vy0
        im2_shp_zd_di_vy0_c = g_db.im2_shp_zd_di_vy0_c
        im2_shp_zd_di_dvy0 = g_db.im2_shp_zd_di_dvy0
        im2_shp_zd_di_dvy0_c = g_db.im2_shp_zd_di_dvy0_c
        im2_shp_zd_di_pv = g_db.im2_shp_zd_di_pv
        im2_shp_zd_di_pv_c = g_db.im2_shp_zd_di_pv_c
        im2_shp_ba_desc = g_db.im2_shp_ba_desc
        im2_shp_ba_cod = g_db.im2_shp_ba_cod
        im2_shp_ba_impdat = g_db.im2_shp_ba_impdat
        im2_shp_ba_svudat = g_db.im2_shp_ba_svudat
        im2_shp_ba_att = g_db.im2_shp_ba_att
        im2_shp_ba_hi = g_db.im2_shp_ba_hi
        im2_shp_ba_hi_c = g_db.im2_shp_ba_hi_c
        im2_shp_ba_ib = g_db.im2_shp_ba_ib
        im2_shp_ba_sel = g_db.im2_shp_ba_sel
        im2_shp_ba_mel = g_db.im2_shp_ba_mel
        im2_shp_rp_desc = g_db.im2_shp_rp_desc
        im2_shp_rp_proz = g_db.im2_shp_rp_proz
        im2_shp_rp_impdat = g_db.im2_shp_rp_impdat
        im2_shp_rp_svudat = g_db.im2_shp_rp_svudat
        im2_shp_rp_inv = g_db.im2_shp_rp_inv
        im2_shp_rp_rht = g_db.im2_shp_rp_rht
        im2_shp_rp_rht_c = g_db.im2_shp_rp_rht_c
        im2_shp_rp_rls = g_db.im2_shp_rp_rls
        im2_shp_rp_rls_c = g_db.im2_shp_rp_rls_c
        im2_shp_rp_ri0 = g_db.im2_shp_rp_ri0
        im2_shp_rp_ri1 = g_db.im2_shp_rp_ri1
        im2_shp_rp_rda = g_db.im2_shp_rp_rda
        im2_shp_rp_rda_c = g_db.im2_shp_rp_rda_c
        im2_shp_rp_fht = g_db.im2_shp_rp_fht
        im2_shp_rp_fht_c = g_db.im2_shp_rp_fht_c
        im2_shp_rp_flb = g_db.im2_shp_rp_flb
        im2_shp_rp_flb_c = g_db.im2_shp_rp_flb_c
        im2_shp_rp_fi0 = g_db.im2_shp_rp_fi0
        im2_shp_rp_fi1 = g_db.im2_shp_rp_fi1
        im2_shp_rp_fda = g_db.im2_shp_rp_fda
        im2_shp_rp_fda_c = g_db.im2_shp_rp_fda_c
        im2_shp_rp_rnt = g_db.im2_shp_rp_rnt
        im2_shp_rp_fnt = g_db.im2_shp_rp_fnt
        im2_shp_rp_appter = g_db.im2_shp_rp_appter
        ' The mesh option and its companion count are taken last, which completes the embankment
        ' group.
        im2_shp_rp_usaims = g_db.im2_shp_rp_usaims
        im2_shp_rp_nroims = g_db.im2_shp_rp_nroims
    End Sub
End Class
