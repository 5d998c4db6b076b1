' Shows a read-only summary of the loaded mesh and its terrain types: vertex and triangle counts,
' four corner vertices with their coordinates, triangle side lengths, the total surface, and a
' grid of surface per terrain type. The constructor configures the numeric controls and grid
' columns in CtrImposta, which then calls CtrAggiorna to copy the current values from g_db into
' them. After that, CtrAggiornaLingua relabels the controls for the language code in g_dp. The
' dialog reads its data only once, at construction, so it must be rebuilt to show later changes.
Imports MideVan

Public Class DlgInfoGen

#Region "Dichiarazioni"
    ''' <summary>
    ''' Starts as True so that it is set for the whole of control setup and filling, and is cleared
    ''' only once the constructor has finished that work.
    ''' </summary>
    Private m_DisattivaEvento As Boolean = True

#End Region


#Region "Metodi Form"
    ''' <summary>
    ''' The order matters: the designer controls must exist before CtrImposta sets them up, and
    ''' CtrImposta fills every value before the labels are relabelled.
    ''' </summary>
    Sub New()
        ' Inizializzazzione maschera
        Me.InitializeComponent()
        CtrImposta()
        m_DisattivaEvento = False
        ' Passing False means English labels are applied when the code is "en", and in every other
        ' case the designer's own texts are left in place.
        CtrAggiornaLingua(False)
    End Sub
#End Region

#Region "Metodi Controlli"
    ''' <summary>
    ''' Every numeric control uses commercial rounding. The vertex and triangle counts have no
    ''' magnitude, while lengths and the surface take unit index 1 of their magnitude. The method
    ''' ends by calling CtrAggiorna, so building the dialog also fills it.
    ''' </summary>
    Private Sub CtrImposta()
        c_nv.NumGrandezza = UMisGrandezza.Nessuna
        c_nv.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.commerciale
        c_nt.NumGrandezza = UMisGrandezza.Nessuna
        c_nt.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.commerciale

        ' The twelve corner coordinates and the three side-length fields are all lengths set up in
        ' the same way.
        c_ibs_x.NumGrandezza = UMisGrandezza.Lunghezza
        c_ibs_x.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.commerciale
        c_ibs_x.NumIndiceUnita = 1
        c_ibs_y.NumGrandezza = UMisGrandezza.Lunghezza
        c_ibs_y.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.commerciale
        c_ibs_y.NumIndiceUnita = 1
        c_ibs_z.NumGrandezza = UMisGrandezza.Lunghezza
        c_ibs_z.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.commerciale
        c_ibs_z.NumIndiceUnita = 1
        c_ias_x.NumGrandezza = UMisGrandezza.Lunghezza
        c_ias_x.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.commerciale
        c_ias_x.NumIndiceUnita = 1
        c_ias_y.NumGrandezza = UMisGrandezza.Lunghezza
        c_ias_y.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.commerciale
        c_ias_y.NumIndiceUnita = 1
        c_ias_z.NumGrandezza = UMisGrandezza.Lunghezza
        c_ias_z.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.commerciale
        c_ias_z.NumIndiceUnita = 1
        c_ibd_x.NumGrandezza = UMisGrandezza.Lunghezza
        c_ibd_x.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.commerciale
        c_ibd_x.NumIndiceUnita = 1
        c_ibd_y.NumGrandezza = UMisGrandezza.Lunghezza
        c_ibd_y.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.commerciale
        c_ibd_y.NumIndiceUnita = 1
        c_ibd_z.NumGrandezza = UMisGrandezza.Lunghezza
        c_ibd_z.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.commerciale
        c_ibd_z.NumIndiceUnita = 1
        c_iad_x.NumGrandezza = UMisGrandezza.Lunghezza
        c_iad_x.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.commerciale
        c_iad_x.NumIndiceUnita = 1
        c_iad_y.NumGrandezza = UMisGrandezza.Lunghezza
        c_iad_y.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.commerciale
        c_iad_y.NumIndiceUnita = 1
        c_iad_z.NumGrandezza = UMisGrandezza.Lunghezza
        c_iad_z.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.commerciale
        c_iad_z.NumIndiceUnita = 1
        c_ltmin.NumGrandezza = UMisGrandezza.Lunghezza
        c_ltmin.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.commerciale
        c_ltmin.NumIndiceUnita = 1
        c_ltmax.NumGrandezza = UMisGrandezza.Lunghezza
        c_ltmax.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.commerciale
        c_ltmax.NumIndiceUnita = 1
        c_ltmed.NumGrandezza = UMisGrandezza.Lunghezza
        c_ltmed.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.commerciale
        c_ltmed.NumIndiceUnita = 1

        ' The total surface uses the area magnitude, so its unit differs from the coordinates even
        ' though the index is the same.
        c_st.NumGrandezza = UMisGrandezza.Superficie
        c_st.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.commerciale
        c_st.NumIndiceUnita = 1

        ' -----------------------------------
        ' TAB TIPI TERRENO                  '
        ' -----------------------------------
        c_tter.GriImposta(0, 2, False)
        ' colonne
        ' 0
        c_tter.GriTitoloColonne(0).Titolo = lin_txt_("descrizione", "description", g_dp.CodiceLingua)
        ' The grid starts with zero rows and two columns, and CtrAggiorna sizes the rows later.
        ' Column 0 holds terrain text and cannot be edited.
        c_tter.GriTitoloColonne(0).Descrizione = lin_txt_("descrizione del tipo terreno", "terrain type description", g_dp.CodiceLingua)
        c_tter.GriTitoloColonne(0).TipoDato = CtrGriStringhe.TabTipoDato.Stringa
        c_tter.GriTitoloColonne(0).Larghezza = 120
        c_tter.GriTitoloColonne(0).ColSfondo = Color.LightCyan
        c_tter.GriTitoloColonne(0).SolaLettura = True
        ' 1
        c_tter.GriTitoloColonne(1).Titolo = lin_txt_("A", "S", g_dp.CodiceLingua)
        ' Column 1 is set up like c_st (area, unit index 1, commercial rounding), so the
        ' per-terrain figures match the total shown above.
        c_tter.GriTitoloColonne(1).Descrizione = lin_txt_("superficie totale", "overall surface", g_dp.CodiceLingua)
        c_tter.GriTitoloColonne(1).TipoDato = CtrGriStringhe.TabTipoDato.Numero
        c_tter.GriTitoloColonne(1).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.commerciale
        c_tter.GriTitoloColonne(1).TipoDatoGrandezza = UMisGrandezza.Superficie
        c_tter.GriTitoloColonne(1).TipoDatoIndiceUnita = 1
        c_tter.GriTitoloColonne(1).Larghezza = 100
        c_tter.GriTitoloColonne(1).ColSfondo = Color.LightCyan
        c_tter.GriTitoloColonne(1).SolaLettura = True
        ' righe
        CtrAggiorna()
    End Sub

    ''' <summary>
    ''' The triangle count is ve2_nind / 3, with each triangle taking three index entries; for
    ''' example, 300 entries give 100. Because VB's / is floating division, a count that is not a
    ''' multiple of three yields a fraction, which the control then rounds.
    ''' </summary>
    Private Sub CtrAggiorna()

        ' --------------------
        'numero di vertici
        ' --------------------
        c_nv.NumValore = g_db.ve2_nro

        ' --------------------
        'numero di triangoli
        ' --------------------
        c_nt.NumValore = g_db.ve2_nind / 3

        ' ------------------------
        'estremi bounding solido
        ' ------------------------
        Dim id_d_s As Integer   'indice dessotto su slope
        Dim id_d_p As Integer   'indice dessopra su pendii
        Dim id_a_s As Integer   'indice a sinistra sotto su slope
        Dim id_a_p As Integer   'indice a sinistra sopra su pendii
        ' Each call returns a vertex index, and a negative result means there is no such corner.
        id_a_s = g_db.ve3_indice_sinsot_()
        id_a_p = g_db.ve3_indice_sinsop_()
        id_d_s = g_db.ve3_indice_dessot_()
        id_d_p = g_db.ve3_indice_dessop_()
        ' The twelve coordinate fields are written only when all four indices are valid; otherwise
        ' they keep whatever they held before. Math.Round with two decimals uses
        ' round-half-to-even by default, so 1.125 becomes 1.12, unlike the commercial rounding set
        ' on the controls.
        If (id_a_s >= 0 AndAlso id_a_p >= 0 AndAlso id_d_s >= 0 AndAlso id_d_p >= 0) Then
            'indice in basso a sinistra
            c_ibs_x.NumValore = Math.Round(g_db.ve2_x(id_a_s), 2)
            c_ibs_y.NumValore = Math.Round(g_db.ve2_y(id_a_s), 2)
            c_ibs_z.NumValore = Math.Round(g_db.ve2_z(id_a_s), 2)
            'indice in alto a sinistra
            c_ias_x.NumValore = Math.Round(g_db.ve2_x(id_a_p), 2)
            c_ias_y.NumValore = Math.Round(g_db.ve2_y(id_a_p), 2)
            c_ias_z.NumValore = Math.Round(g_db.ve2_z(id_a_p), 2)
            'indice in basso a destra
            c_ibd_x.NumValore = Math.Round(g_db.ve2_x(id_d_s), 2)
            c_ibd_y.NumValore = Math.Round(g_db.ve2_y(id_d_s), 2)
            c_ibd_z.NumValore = Math.Round(g_db.ve2_z(id_d_s), 2)
            'indice in alto a destra
            c_iad_x.NumValore = Math.Round(g_db.ve2_x(id_d_p), 2)
            c_iad_y.NumValore = Math.Round(g_db.ve2_y(id_d_p), 2)
            c_iad_z.NumValore = Math.Round(g_db.ve2_z(id_d_p), 2)
        End If

        ' ------------------------
        'lati minimi
        ' ------------------------
        c_ltmin.NumValore = Math.Round(g_db.ve3_tot_latomin_, 2)

        ' ------------------------
        'lati massimi
        ' ------------------------
        c_ltmax.NumValore = Math.Round(g_db.ve3_tot_latomax_, 2)

        ' ------------------------
        'lati medi
        ' ------------------------
        c_ltmed.NumValore = Math.Round(g_db.ve3_tot_latomed_, 2)

        ' ------------------------
        'superficie totale
        ' ------------------------
        c_st.NumValore = Math.Round(g_db.ve3_tot_area_, 0)

        ' ------------------------
        'griglia terreni
        ' ------------------------
        ' determino righe utilizzate
        Dim ind, ir, it As Integer
        ' The first pass only counts used terrain types, because the grid's row count has to be
        ' set before any row can be addressed.
        ind = 0
        For it = 0 To g_db.te2_nro - 1
            If (g_db.te3_terreno_utilizzato_(it)) Then ind = ind + 1
        Next
        ' Setting the row count here also removes any rows left over from an earlier fill.
        c_tter.GriNumRig = ind
        ' inserisco dati griglia terreni
        ir = 0
        ' The second pass keeps ir (the grid row) apart from it (the terrain index), so unused
        ' terrains leave no empty rows.
        For it = 0 To g_db.te2_nro - 1
            If (g_db.te3_terreno_utilizzato_(it) = False) Then Continue For
            ' Row titles use the 1-based terrain index, so gaps remain visible: with four terrains
            ' where only the first and third are used, the two rows are titled "1" and "3". The
            ' area is rounded to whole units.
            c_tter.GriTitoloRighe(ir).Titolo = (it + 1).ToString
            c_tter.GriTitoloRighe(ir).Descrizione = (it + 1).ToString
            c_tter.GriValoreStringa(ir, 0) = g_db.te2_desc(it)  'descrizione
            c_tter.GriValoreNumero(ir, 1) = Math.Round(g_db.ve3_tot_area_tter_(it), 0) 'superficie
            ir = ir + 1
        Next

    End Sub
    ''' <summary>
    ''' The comparison ignores case, so "EN" also selects English. Italian is applied only when
    ''' forza is True and the code is not English.
    ''' </summary>
    Private Sub CtrAggiornaLingua(ByVal forza As Boolean)
        If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
            CtrAggiornaLinguaEn()
        ElseIf (forza) Then
            CtrAggiornaLinguaIt()
        End If
    End Sub
    ''' <summary>
    ''' These Italian texts cover the same controls as the English version, so the two methods must
    ''' be kept in step when a label is added.
    ''' </summary>
    Private Sub CtrAggiornaLinguaIt()
        'Label
        c_nv_txt.Text = "Numero di vertici"
        c_nt_txt.Text = "Numero di triangoli"
        c_ce_txt.Text = "Coordinate estreme"
        c_ltmin_txt.Text = "Lunghezza minima lato triangolo"
        c_ltmax_txt.Text = "Lunghezza massima lato triangolo"
        c_ltmed_txt.Text = "Lunghezza media lato triangolo"
        c_st_txt.Text = "Superficie totale"
        'Pulsanti
        c_bt_ok.Text = "OK"
        'Titolo form
        Me.Text = "Informazioni"
    End Sub
    ''' <summary>
    ''' The grid column titles are not changed here, because CtrImposta already chose them through
    ''' lin_txt_ from the same language code.
    ''' </summary>
    Private Sub CtrAggiornaLinguaEn()
        'Label
        c_nv_txt.Text = "Number of vertices"
        c_nt_txt.Text = "Number of triangles"
        c_ce_txt.Text = "Slope's bounding coordinates"
        c_ltmin_txt.Text = "Minimum length of the side of a triangle"
        c_ltmax_txt.Text = "Maximum length of the side of a triangle"
        c_ltmed_txt.Text = "Average length of the side of a triangle"
        c_st_txt.Text = "Overall surface"
        'Pulsanti
        c_bt_ok.Text = "OK"
        'Titolo form
        Me.Text = "Informations"
    End Sub

#End Region

#Region "Gestione Click"
    ''' <summary>
    ''' Setting DialogResult before Close makes a ShowDialog caller receive OK.
    ''' </summary>
    Private Sub c_bt_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_bt_ok.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

#End Region

End Class
