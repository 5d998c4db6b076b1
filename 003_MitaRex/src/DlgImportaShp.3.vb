' Previews the imported points and polylines in a grid and a CAD view, and fills the dialog's
' import settings. CtrImposta creates two CAD layers and gives every coefficient input the same
' neutral setup, then calls CtrAggiorna. CtrAggiorna rebuilds the grid columns through
' CtrImpostaTabella and writes one row per item from m_c2d, m_c3d, m_p2d and m_p3d, in that order.
' It then copies the stored values from g_db, plus a few instance fields, into the controls.
' CtrDisegnaCad redraws the CAD view separately while drawing is suspended. Option Compare Text
' makes = and Like string comparisons in this file case-insensitive.
Option Compare Text

Imports MideVan
Imports MideVan.CtrCadOmnia

Partial Public Class DlgImportaShp
    Inherits Form

#Region "Controlli form"

#Region "Eventi Form"

    ''' <summary>
    ''' One-time setup, run before the grid and the settings are filled. It ends by calling
    ''' CtrAggiorna, so the values set here are starting values that are then replaced.
    ''' </summary>
    Private Sub CtrImposta()

        ' Drawing is suspended while both layers are created and configured, and is resumed at the
        ' end of the block.
        c_cad.CadSospendiDisegno = True
        'Livilli
        c_cad.CadLivelli.Crea("Poligoni", False)
        ' Poligoni is created with StatoIntrappolabile off and with StatoSelezionabile and
        ' StatoLeggibile both on.
        c_cad.CadLivelli.StatoIntrappolabile("Poligoni") = False
        c_cad.CadLivelli.StatoSelezionabile("Poligoni") = True
        c_cad.CadLivelli.StatoLeggibile("Poligoni") = True

        ' Temporaneo gets the same flags as Poligoni except StatoLeggibile, which is off.
        c_cad.CadLivelli.Crea("Temporaneo", False)
        c_cad.CadLivelli.StatoIntrappolabile("Temporaneo") = False
        c_cad.CadLivelli.StatoSelezionabile("Temporaneo") = True
        c_cad.CadLivelli.StatoLeggibile("Temporaneo") = False

        c_cad.CadSospendiDisegno = False

        ' The grid columns must exist before CtrAggiorna writes cell values. CtrAggiorna rebuilds
        ' them again anyway, so column changes belong in CtrImpostaTabella.
        CtrImpostaTabella()

        ' c_coe_m is the only coefficient control here that does not get NumIndiceUnita = 1. It
        ' starts at 1.0, and CtrAggiorna overwrites it with g_db.im2_shp_csc.
        c_coe_m.NumGrandezza = UMisGrandezza.Nessuna
        c_coe_m.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.SenzaArrotondamento
        c_coe_m.NumValore = 1.0
        ' Each _coe control gets the same four settings: no grandezza, no rounding, unit index 1
        ' and value 1.0. CtrAggiorna then loads the matching g_db value, so a newly added
        ' coefficient control needs a line here and a line there.
        c_tab1_zddid_coe.NumGrandezza = UMisGrandezza.Nessuna
        c_tab1_zddid_coe.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.SenzaArrotondamento
        c_tab1_zddid_coe.NumIndiceUnita = 1
        c_tab1_zddid_coe.NumValore = 1.0
        c_tab1_zdddid_coe.NumGrandezza = UMisGrandezza.Nessuna
        c_tab1_zdddid_coe.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.SenzaArrotondamento
        c_tab1_zdddid_coe.NumIndiceUnita = 1
        c_tab1_zdddid_coe.NumValore = 1.0
        c_tab1_zddipv_coe.NumGrandezza = UMisGrandezza.Nessuna
        c_tab1_zddipv_coe.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.SenzaArrotondamento
        c_tab1_zddipv_coe.NumIndiceUnita = 1
        c_tab1_zddipv_coe.NumValore = 1.0
        c_tab1_zdivx0_coe.NumGrandezza = UMisGrandezza.Nessuna
        c_tab1_zdivx0_coe.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.SenzaArrotondamento
        c_tab1_zdivx0_coe.NumIndiceUnita = 1
        c_tab1_zdivx0_coe.NumValore = 1.0
        c_tab1_zdidvx0_coe.NumGrandezza = UMisGrandezza.Nessuna
        c_tab1_zdidvx0_coe.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.SenzaArrotondamento
        c_tab1_zdidvx0_coe.NumIndiceUnita = 1
        c_tab1_zdidvx0_coe.NumValore = 1.0
        c_tab1_zdivy0_coe.NumGrandezza = UMisGrandezza.Nessuna
        c_tab1_zdivy0_coe.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.SenzaArrotondamento
        c_tab1_zdivy0_coe.NumIndiceUnita = 1
        c_tab1_zdivy0_coe.NumValore = 1.0
        c_tab1_zdidvy0_coe.NumGrandezza = UMisGrandezza.Nessuna
        c_tab1_zdidvy0_coe.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.SenzaArrotondamento
        c_tab1_zdidvy0_coe.NumIndiceUnita = 1
        c_tab1_zdidvy0_coe.NumValore = 1.0
        c_tab1_zdr_coe.NumGrandezza = UMisGrandezza.Nessuna
        c_tab1_zdr_coe.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.SenzaArrotondamento
        c_tab1_zdr_coe.NumIndiceUnita = 1
        c_tab1_zdr_coe.NumValore = 1.0
        c_tab1_zdt_coe.NumGrandezza = UMisGrandezza.Nessuna
        c_tab1_zdt_coe.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.SenzaArrotondamento
        c_tab1_zdt_coe.NumIndiceUnita = 1
        c_tab1_zdt_coe.NumValore = 1.0
        c_tab1_rprht_coe.NumGrandezza = UMisGrandezza.Nessuna
        c_tab1_rprht_coe.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.SenzaArrotondamento
        c_tab1_rprht_coe.NumIndiceUnita = 1
        c_tab1_rprht_coe.NumValore = 1.0
        c_tab1_rprls_coe.NumGrandezza = UMisGrandezza.Nessuna
        c_tab1_rprls_coe.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.SenzaArrotondamento
        c_tab1_rprls_coe.NumIndiceUnita = 1
        c_tab1_rprls_coe.NumValore = 1.0
        c_tab1_rprda_coe.NumGrandezza = UMisGrandezza.Nessuna
        c_tab1_rprda_coe.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.SenzaArrotondamento
        c_tab1_rprda_coe.NumIndiceUnita = 1
        c_tab1_rprda_coe.NumValore = 1.0
        c_tab1_rpfht_coe.NumGrandezza = UMisGrandezza.Nessuna
        c_tab1_rpfht_coe.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.SenzaArrotondamento
        c_tab1_rpfht_coe.NumIndiceUnita = 1
        c_tab1_rpfht_coe.NumValore = 1.0
        c_tab1_rpflb_coe.NumGrandezza = UMisGrandezza.Nessuna
        c_tab1_rpflb_coe.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.SenzaArrotondamento
        c_tab1_rpflb_coe.NumIndiceUnita = 1
        c_tab1_rpflb_coe.NumValore = 1.0
        c_tab1_rpfda_coe.NumGrandezza = UMisGrandezza.Nessuna
        c_tab1_rpfda_coe.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.SenzaArrotondamento
        c_tab1_rpfda_coe.NumIndiceUnita = 1
        c_tab1_rpfda_coe.NumValore = 1.0
        c_tab1_bahi_coe.NumGrandezza = UMisGrandezza.Nessuna
        c_tab1_bahi_coe.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.SenzaArrotondamento
        c_tab1_bahi_coe.NumIndiceUnita = 1
        c_tab1_bahi_coe.NumValore = 1.0

        ' CtrAggiorna never sets this checkbox, so this is the only place that initializes it.
        c_apri_carcam.Checked = True

        CtrAggiorna()

    End Sub

    Private Sub CtrImpostaTabella()

        If Me.m_nomi IsNot Nothing AndAlso Me.m_nomi.Length > 0 Then
            c_pol.GriImposta(0, 2 + Me.m_nomi.Length, False)
        Else
            c_pol.GriImposta(0, 2, False)
        End If
        ' Text is English only when g_dp.CodiceLingua equals "en" ignoring case; any other code,
        ' including a regional variant, gets Italian.
        c_pol.GriTitoloColLar = 30
        'Colonna
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            c_pol.GriTitoloColonne(0).Titolo = "Type"
            c_pol.GriTitoloColonne(0).Descrizione = "Element type"
        Else
            c_pol.GriTitoloColonne(0).Titolo = "Tipo"
            c_pol.GriTitoloColonne(0).Descrizione = "Tipo di figura"
        End If
        c_pol.GriTitoloColonne(0).Larghezza = 60
        c_pol.GriTitoloColonne(0).TipoDato = CtrGriStringhe.TabTipoDato.Stringa
        c_pol.GriTitoloColonne(0).SolaLettura = True

        c_pol.GriTitoloColonne(1).Titolo = "N"
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            c_pol.GriTitoloColonne(1).Descrizione = "Number of vertices"
        Else
            c_pol.GriTitoloColonne(1).Descrizione = "Numero di vertici"
        End If
        c_pol.GriTitoloColonne(1).Larghezza = 100
        c_pol.GriTitoloColonne(1).TipoDatoGrandezza = UMisGrandezza.Nessuna
        ' The vertex count column is numeric with no rounding, so counts show as whole numbers. It
        ' is read-only, like every other column.
        c_pol.GriTitoloColonne(1).TipoDato = CtrGriStringhe.TabTipoDato.Numero
        c_pol.GriTitoloColonne(1).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.SenzaArrotondamento
        c_pol.GriTitoloColonne(1).SolaLettura = True

        If Me.m_nomi IsNot Nothing AndAlso Me.m_nomi.Length > 0 Then
            For I As Integer = 0 To Me.m_nomi.Length - 1
                ' A missing name falls back to its 1-based position. For example, if m_nomi(1) is
                ' Nothing, the column title is "2" and its description is "Field n° 2" or "Campo
                ' n° 2".
                If Me.m_nomi(I) IsNot Nothing Then
                    c_pol.GriTitoloColonne(2 + I).Titolo = Me.m_nomi(I)
                Else
                    c_pol.GriTitoloColonne(2 + I).Titolo = String.Format("{0}", I + 1)
                End If
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    c_pol.GriTitoloColonne(2 + I).Descrizione = String.Format("Field n° {0}", I + 1)
                Else
                    c_pol.GriTitoloColonne(2 + I).Descrizione = String.Format("Campo n° {0}", I + 1)
                End If
                c_pol.GriTitoloColonne(2 + I).Larghezza = 100
                c_pol.GriTitoloColonne(2 + I).TipoDato = CtrGriStringhe.TabTipoDato.Stringa
                c_pol.GriTitoloColonne(2 + I).SolaLettura = True
            Next
        End If

    End Sub

    ''' <summary>
    ''' Refreshes the whole dialog from the in-memory data and the stored settings. All four
    ''' collections must be non-null, since their Count is read without a check.
    ''' </summary>
    Private Sub CtrAggiorna()

        CtrImpostaTabella()

        ' There is one row per item. For example, 2 in m_c2d, 0 in m_c3d, 3 in m_p2d and 1 in
        ' m_p3d give 6 rows.
        c_pol.GriNumRig = Me.m_c2d.Count + Me.m_c3d.Count + Me.m_p2d.Count + Me.m_p3d.Count

        ' IP is the first row of the current group. It grows by each group's Count, so the groups
        ' follow one another with no gaps. In the example above, the m_p2d rows are 2 to 4 and the
        ' m_p3d row is 5.
        Dim IP As Integer = 0

        For I As Integer = 0 To Me.m_c2d.Count - 1
            ' Row titles restart at 1 within each group, so the same number can appear in several
            ' groups. Only the type column and the Punto/Polilinea description tell the rows
            ' apart.
            c_pol.GriTitoloRighe(IP + I).Titolo = String.Format("{0}", I + 1)
            c_pol.GriTitoloRighe(IP + I).Descrizione = String.Format("Punto {0}", I + 1)
            c_pol.GriValoreStringa(IP + I, 0) = "2D"
            ' Point rows always show 0 in the vertex count column.
            c_pol.GriValoreNumero(IP + I, 1) = 0.0
            ' Campi aggiuntivi
            If Me.m_nomi IsNot Nothing AndAlso Me.m_nomi.Length > 0 Then
                For J As Integer = 0 To Me.m_nomi.Length - 1
                    ' Each field cell is cleared first, so it stays blank when the item's Item2
                    ' array is Nothing, is shorter than m_nomi, or holds Nothing at that index.
                    ' Entries of Item2 beyond m_nomi.Length are never shown.
                    c_pol.GriValoreStringa(IP + I, 2 + J) = String.Empty
                    If Me.m_c2d(I).Item2 IsNot Nothing AndAlso J < Me.m_c2d(I).Item2.Length AndAlso Me.m_c2d(I).Item2(J) IsNot Nothing Then
                        c_pol.GriValoreStringa(IP + I, 2 + J) = Me.m_c2d(I).Item2(J).ToString
                    End If
                Next
            End If
        Next
        ' Advancing IP here is what places the m_c3d rows right after the m_c2d rows.
        IP = IP + Me.m_c2d.Count

        For I As Integer = 0 To Me.m_c3d.Count - 1
            c_pol.GriTitoloRighe(IP + I).Titolo = String.Format("{0}", I + 1)
            c_pol.GriTitoloRighe(IP + I).Descrizione = String.Format("Punto {0}", I + 1)
            c_pol.GriValoreStringa(IP + I, 0) = "3D"
            c_pol.GriValoreNumero(IP + I, 1) = 0.0
            ' Campi aggiuntivi
            If Me.m_nomi IsNot Nothing AndAlso Me.m_nomi.Length > 0 Then
                For J As Integer = 0 To Me.m_nomi.Length - 1
                    c_pol.GriValoreStringa(IP + I, 2 + J) = String.Empty
                    If Me.m_c3d(I).Item2 IsNot Nothing AndAlso J < Me.m_c3d(I).Item2.Length AndAlso Me.m_c3d(I).Item2(J) IsNot Nothing Then
                        c_pol.GriValoreStringa(IP + I, 2 + J) = Me.m_c3d(I).Item2(J).ToString
                    End If
                Next
            End If
        Next
        IP = IP + Me.m_c3d.Count

        For I As Integer = 0 To Me.m_p2d.Count - 1
            c_pol.GriTitoloRighe(IP + I).Titolo = String.Format("{0}", I + 1)
            c_pol.GriTitoloRighe(IP + I).Descrizione = String.Format("Polilinea {0}", I + 1)
            c_pol.GriValoreStringa(IP + I, 0) = "2D"
            ' Polyline rows take their count from Item1.NumVertici, unlike point rows, which
            ' always show 0.
            c_pol.GriValoreNumero(IP + I, 1) = Me.m_p2d(I).Item1.NumVertici
            ' Campi aggiuntivi
            If Me.m_nomi IsNot Nothing AndAlso Me.m_nomi.Length > 0 Then
                For J As Integer = 0 To Me.m_nomi.Length - 1
                    c_pol.GriValoreStringa(IP + I, 2 + J) = String.Empty
                    If Me.m_p2d(I).Item2 IsNot Nothing AndAlso J < Me.m_p2d(I).Item2.Length AndAlso Me.m_p2d(I).Item2(J) IsNot Nothing Then
                        c_pol.GriValoreStringa(IP + I, 2 + J) = Me.m_p2d(I).Item2(J).ToString
                    End If
                Next
            End If
        Next
        IP = IP + Me.m_p2d.Count

        For I As Integer = 0 To Me.m_p3d.Count - 1
            c_pol.GriTitoloRighe(IP + I).Titolo = String.Format("{0}", I + 1)
            c_pol.GriTitoloRighe(IP + I).Descrizione = String.Format("Polilinea {0}", I + 1)
            c_pol.GriValoreStringa(IP + I, 0) = "3D"
            c_pol.GriValoreNumero(IP + I, 1) = Me.m_p3d(I).Item1.NumVertici
            ' Campi aggiuntivi
            If Me.m_nomi IsNot Nothing AndAlso Me.m_nomi.Length > 0 Then
                For J As Integer = 0 To Me.m_nomi.Length - 1
                    c_pol.GriValoreStringa(IP + I, 2 + J) = String.Empty
                    If Me.m_p3d(I).Item2 IsNot Nothing AndAlso J < Me.m_p3d(I).Item2.Length AndAlso Me.m_p3d(I).Item2(J) IsNot Nothing Then
                        c_pol.GriValoreStringa(IP + I, 2 + J) = Me.m_p3d(I).Item2(J).ToString
                    End If
                Next
            End If
        Next
        'Campi comuni
        '----------------- Converti
        c_coe_m.NumValore = g_db.im2_shp_csc
        '----------------- ATTRIBUTI
        c_tab1_a2dcamnom.Text = g_db.im2_shp_a2d_desc
        ' From here on, the fields are loaded from g_db one to one. Nothing here writes them back,
        ' and the checkbox states below only decide which panels start enabled.
        c_tab1_a2dsvusel.Checked = g_db.im2_shp_a2d_svusel
        c_tab1_a2dimpter.Checked = g_db.im2_shp_a2d_impter
        c_tab1_a2dsvuter.Checked = g_db.im2_shp_a2d_svuter
        ' Each panel's Enabled state follows its "imp" checkbox as loaded. The same pattern is
        ' used for c_tab1pan2, c_tab1pan3 and c_tab1pan4.
        c_tab1pan1.Enabled = c_tab1_a2dimpter.Checked
        c_tab1_a2dcamrt.Text = g_db.im2_shp_a2d_rt
        c_tab1_a2dcamdrt.Text = g_db.im2_shp_a2d_drt
        c_tab1_a2dcamrn.Text = g_db.im2_shp_a2d_rn
        c_tab1_a2dcamdrn.Text = g_db.im2_shp_a2d_drn
        c_tab1_a2dcamde.Text = g_db.im2_shp_a2d_de
        c_tab1_a2dcamdde.Text = g_db.im2_shp_a2d_dde
        c_tab1_a2dcammu.Text = g_db.im2_shp_a2d_mu
        c_tab1_a2dcamdmu.Text = g_db.im2_shp_a2d_dmu
        c_tab1_a2dcamsr.Text = g_db.im2_shp_a2d_sr
        '----------------- ZERI
        c_tab1_zdcamnom.Text = g_db.im2_shp_zd_desc
        ' The zero code and c_tab1_zdproz_dz come from instance fields of the dialog, not from
        ' g_db like the rest of this section.
        c_tab1_zdcamcod.Text = Me.im2_shp_zd_cod
        c_tab1_zdproz.Checked = g_db.im2_shp_zd_proz
        c_tab1_zdproz_dz.NumValore = Me.im2_shp_zd_prozdz
        c_tab1_zdimpdat.Checked = g_db.im2_shp_zd_impdat
        c_tab1_zdsvudat.Checked = g_db.im2_shp_zd_svudat
        c_tab1pan2.Enabled = c_tab1_zdimpdat.Checked
        c_tab1_zdatt.Text = g_db.im2_shp_zd_att
        c_tab1_zdtip.Text = g_db.im2_shp_zd_tip
        c_tab1_zdr.Text = g_db.im2_shp_zd_r
        ' Each coefficient is loaded right after its field name, which replaces the 1.0 set by
        ' CtrImposta.
        c_tab1_zdr_coe.NumValore = g_db.im2_shp_zd_r_c
        c_tab1_zdt.Text = g_db.im2_shp_zd_t
        c_tab1_zdt_coe.NumValore = g_db.im2_shp_zd_t_c
        c_tab1_zddinro.Text = g_db.im2_shp_zd_di_nro
        c_tab1_zddid.Text = g_db.im2_shp_zd_di_d
        c_tab1_zddid_coe.NumValore = g_db.im2_shp_zd_di_d_c
        c_tab1_zdddid.Text = g_db.im2_shp_zd_di_dd
        c_tab1_zdddid_coe.NumValore = g_db.im2_shp_zd_di_dd_c
        c_tab1_zddipv.Text = g_db.im2_shp_zd_di_pv
        c_tab1_zddipv_coe.NumValore = g_db.im2_shp_zd_di_pv_c
        c_tab1_zdivx0.Text = g_db.im2_shp_zd_di_vx0
        c_tab1_zdivx0_coe.NumValore = g_db.im2_shp_zd_di_vx0_c
        c_tab1_zdidvx0.Text = g_db.im2_shp_zd_di_dvx0
        c_tab1_zdidvx0_coe.NumValore = g_db.im2_shp_zd_di_dvx0_c
        c_tab1_zdivy0.Text = g_db.im2_shp_zd_di_vy0
        c_tab1_zdivy0_coe.NumValore = g_db.im2_shp_zd_di_vy0_c
        c_tab1_zdidvy0.Text = g_db.im2_shp_zd_di_dvy0
        c_tab1_zdidvy0_coe.NumValore = g_db.im2_shp_zd_di_dvy0_c
        '----------------- BARICENTRI
        c_tab1_bacamnom.Text = g_db.im2_shp_ba_desc
        ' The centroid code also comes from an instance field rather than g_db.
        c_tab1_bacamcod.Text = Me.im2_shp_ba_cod
        c_tab1_baimpdat.Checked = g_db.im2_shp_ba_impdat
        c_tab1_basvudat.Checked = g_db.im2_shp_ba_svudat
        c_tab1pan3.Enabled = c_tab1_baimpdat.Checked
        c_tab1_baatt.Text = g_db.im2_shp_ba_att
        c_tab1_bahi.Text = g_db.im2_shp_ba_hi
        c_tab1_bahi_coe.NumValore = g_db.im2_shp_ba_hi_c
        c_tab1_baib.Text = g_db.im2_shp_ba_ib
        c_tab1_basel.Text = g_db.im2_shp_ba_sel
        c_tab1_bamel.Text = g_db.im2_shp_ba_mel
        '----------------- RETE PROFILI
        c_tab1_rpcamnom.Text = g_db.im2_shp_rp_desc
        c_tab1_rpproz.Checked = g_db.im2_shp_rp_proz
        c_tab1_rpimpdat.Checked = g_db.im2_shp_rp_impdat
        c_tab1_rpsvudat.Checked = g_db.im2_shp_rp_svudat
        c_tab1pan4.Enabled = c_tab1_rpimpdat.Checked
        c_tab1_rpinv.Text = g_db.im2_shp_rp_inv
        c_tab1_rprht.Text = g_db.im2_shp_rp_rht
        c_tab1_rprht_coe.NumValore = g_db.im2_shp_rp_rht_c
        c_tab1_rprls.Text = g_db.im2_shp_rp_rls
        c_tab1_rprls_coe.NumValore = g_db.im2_shp_rp_rls_c
        c_tab1_rpri0.Text = g_db.im2_shp_rp_ri0
        c_tab1_rpri1.Text = g_db.im2_shp_rp_ri1
        c_tab1_rprda.Text = g_db.im2_shp_rp_rda
        c_tab1_rprda_coe.NumValore = g_db.im2_shp_rp_rda_c
        c_tab1_rpfht.Text = g_db.im2_shp_rp_fht
        c_tab1_rpfht_coe.NumValore = g_db.im2_shp_rp_fht_c
        c_tab1_rpflb.Text = g_db.im2_shp_rp_flb
        c_tab1_rpflb_coe.NumValore = g_db.im2_shp_rp_flb_c
        c_tab1_rpfi0.Text = g_db.im2_shp_rp_fi0
        c_tab1_rpfi1.Text = g_db.im2_shp_rp_fi1
        c_tab1_rpfda.Text = g_db.im2_shp_rp_fda
        c_tab1_rpfda_coe.NumValore = g_db.im2_shp_rp_fda_c
        c_tab1_rprnt.Text = g_db.im2_shp_rp_rnt
        c_tab1_rpfnt.Text = g_db.im2_shp_rp_fnt
        c_tab1_rpappter.Checked = g_db.im2_shp_rp_appter
        c_tab1_rpusaims.Checked = g_db.im2_shp_rp_usaims
        ' Any exception from assigning the stored count is caught and ignored. The control keeps
        ' its previous value, and the rest of the refresh has already completed.
        Try
            c_tab1_rpnroims.Value = g_db.im2_shp_rp_nroims
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the CAD view from scratch while drawing is suspended. The layers and styles are
    ''' cleared, Poligoni is made the active layer so that DisegnaPoli draws onto it, and then the
    ''' highlight step runs with False. The view is fitted only when ott is True, so that a plain
    ''' redraw keeps the user's current zoom.
    ''' </summary>
    Private Sub CtrDisegnaCad(ByVal ott As Boolean)

        c_cad.CadSospendiDisegno = True
        c_cad.CadSvuotaLivelliEStili()
        c_cad.CadLivelli.Attiva("Poligoni")
        DisegnaPoli(c_cad)
        CtrDisegnaCadAggiungiEvidenzia(False)
        If ott Then
            c_cad.CadVistaOttimizza()
        End If
        ' Drawing resumes only after every step above has run, so the view updates once for the
        ' whole rebuild.
        c_cad.CadSospendiDisegno = False

    End Sub
#End Region

#End Region

End Class
