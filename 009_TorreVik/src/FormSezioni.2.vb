' Sets up and refreshes a form for editing cross-sections: a section list, a shape combo,
' dimension fields for each shape, a vertex grid for polygonal contours and a CAD view. The
' constructor places the toolbars, sets m_psez to the first section and runs CtrImposta.
' CtrImposta creates the CAD layers, fills the combo and sets units, then calls CtrAggiornaLista,
' CtrSelezionaTipo, CtrAggiorna and CtrDisegnaCad in that order. All section data comes from se2_
' and se3_ members indexed by m_psez, so m_psez must be valid before any refresh runs. Texts
' follow g_dp.CodiceLingua, with English and French branches and Italian as the fallback.
Imports MideVan

Partial Public Class FormSezioni
    Inherits System.Windows.Forms.Form

    ' --------------------------------------------------------------------------------
    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        c_tool.Location = New Point(c_menu.Location.X, c_menu.Location.Y + c_menu.Height)
        ' The input toolbar sits directly to the right of c_tool, and c_tool sits just below the
        ' menu. So this line must come after c_tool has been moved.
        c_tool_inp.Location = New Point(c_tool.Location.X + c_tool.Size.Width, c_tool.Location.Y)
        ' m_psez has to be set before CtrImposta, because CtrAggiornaLista and CtrAggiorna inside
        ' it use m_psez as the section index.
        m_psez = 0
        CtrImposta()
        ' m_DisattivaEvento is cleared only after CtrImposta has filled every control.
        m_DisattivaEvento = False
        WGui.ScalaFontDpi(Me, 96)
        ' The same global flag, ParGlo(0).ParBoolean(2), controls all four tool buttons: when it
        ' is True, all four are disabled.
        c_tool_allsup.Enabled = Not g_dp.ParGlo(0).ParBoolean(2)
        c_tool_allinf.Enabled = Not g_dp.ParGlo(0).ParBoolean(2)
        c_tool_trasez.Enabled = Not g_dp.ParGlo(0).ParBoolean(2)
        c_tool_orisez.Enabled = Not g_dp.ParGlo(0).ParBoolean(2)
        ' Passing False means the Italian texts are not reapplied here. Only an English or French
        ' language code changes the texts during construction.
        AggiornaLingua(False)
    End Sub
    ' --------------------------------------------------------------------------------
    Friend Property FormPrincipale() As Principale
        Get
            Return m_prc
        End Get
        Set(ByVal value As Principale)
            m_prc = value
        End Set
    End Property
    ' --------------------------------------------------------------------------------
    Sub AggiornaLingua(ByVal forza As Boolean)
        ' The comparison ignores case, so "EN" or "Fr" also match. If forza is False and the
        ' language is neither English nor French, no text is changed.
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            '... english
            AggiornaLinguaEn()
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            '... french
            AggiornaLinguaFr()
        ElseIf forza Then
            '... italiano
            AggiornaLinguaIt()
        End If
    End Sub
    ' --------------------------------------------------------------------------------
    Private Sub CtrImposta()
        ' The input toolbar starts hidden, so only the main toolbar shows until something makes
        ' the input toolbar visible.
        c_tool_inp.Visible = False

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            '... english
            c_status_cmdtitolo.Text = "No active command."
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            '... french
            c_status_cmdtitolo.Text = "Aucune commande active."
        Else
            '... italiano
            c_status_cmdtitolo.Text = "Nessun comando attivo."
        End If
        ' The status bar starts with the "no active command" text in the current language and the
        ' grey ball image.
        c_status_cmdtitolo.Image = WinCtr.RisPallaGrigia()

        ' Redrawing is suspended while the three layers are created and their flags set, and it is
        ' re-enabled right after.
        c_cad.CadSospendiDisegno = True
        ' "Disegno" is the only layer that is made trappable, selectable and readable.
        c_cad.CadLivelli.Crea("Disegno", False)
        c_cad.CadLivelli.StatoIntrappolabile("Disegno") = True
        c_cad.CadLivelli.StatoSelezionabile("Disegno") = True
        c_cad.CadLivelli.StatoLeggibile("Disegno") = True

        ' Both temporary layers are created with readability turned off.
        c_cad.CadLivelli.Crea("TemporaneoConVer", False)
        c_cad.CadLivelli.StatoLeggibile("TemporaneoConVer") = False

        c_cad.CadLivelli.Crea("TemporaneoIndVertici", False)
        c_cad.CadLivelli.StatoLeggibile("TemporaneoIndVertici") = False
        c_cad.CadSospendiDisegno = False
        CtrAttivaTrappola(True, 10, 10)

        c_cb_tipo.BeginUpdate()
        c_cb_tipo.Items.Clear()
        ' The combo entries follow this exact order of FormaSezione values. Each entry's text
        ' comes from lin_txt_ for the current language code.
        c_cb_tipo.Items.Add(lin_txt_(FormaSezione.Rettangolare, g_dp.CodiceLingua))
        c_cb_tipo.Items.Add(lin_txt_(FormaSezione.T_Simmetrica, g_dp.CodiceLingua))
        c_cb_tipo.Items.Add(lin_txt_(FormaSezione.T_Rovescia_Simmetrica, g_dp.CodiceLingua))
        c_cb_tipo.Items.Add(lin_txt_(FormaSezione.T_Doppia_Simmetrica, g_dp.CodiceLingua))
        c_cb_tipo.Items.Add(lin_txt_(FormaSezione.Poligonale, g_dp.CodiceLingua))
        ' The first entry, the rectangular shape, is selected by default. Setting it inside
        ' BeginUpdate/EndUpdate avoids an extra repaint.
        c_cb_tipo.SelectedIndex = 0
        c_cb_tipo.EndUpdate()

        ' Each dimension field for each shape gets the length unit from g_dp.UnitaMisura and
        ' rounds by decimal precision.
        c_rett_a.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.UnitaMisuraLunghezza)
        c_rett_a.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.PrecisioneDecimali
        c_rett_b.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.UnitaMisuraLunghezza)
        c_rett_b.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.PrecisioneDecimali

        c_tsi_a.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.UnitaMisuraLunghezza)
        c_tsi_a.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.PrecisioneDecimali
        c_tsi_b.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.UnitaMisuraLunghezza)
        c_tsi_b.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.PrecisioneDecimali
        c_tsi_c.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.UnitaMisuraLunghezza)
        c_tsi_c.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.PrecisioneDecimali
        c_tsi_d.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.UnitaMisuraLunghezza)
        c_tsi_d.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.PrecisioneDecimali
        c_tsi_e.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.UnitaMisuraLunghezza)
        c_tsi_e.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.PrecisioneDecimali

        c_trosi_a.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.UnitaMisuraLunghezza)
        c_trosi_a.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.PrecisioneDecimali
        c_trosi_b.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.UnitaMisuraLunghezza)
        c_trosi_b.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.PrecisioneDecimali
        c_trosi_c.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.UnitaMisuraLunghezza)
        c_trosi_c.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.PrecisioneDecimali
        c_trosi_d.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.UnitaMisuraLunghezza)
        c_trosi_d.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.PrecisioneDecimali
        c_trosi_e.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.UnitaMisuraLunghezza)
        c_trosi_e.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.PrecisioneDecimali

        c_tdosi_a.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.UnitaMisuraLunghezza)
        c_tdosi_a.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.PrecisioneDecimali
        c_tdosi_b.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.UnitaMisuraLunghezza)
        c_tdosi_b.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.PrecisioneDecimali
        c_tdosi_c.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.UnitaMisuraLunghezza)
        c_tdosi_c.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.PrecisioneDecimali
        c_tdosi_d.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.UnitaMisuraLunghezza)
        c_tdosi_d.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.PrecisioneDecimali
        c_tdosi_e.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.UnitaMisuraLunghezza)
        c_tdosi_e.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.PrecisioneDecimali
        c_tdosi_f.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.UnitaMisuraLunghezza)
        c_tdosi_f.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.PrecisioneDecimali
        c_tdosi_g.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.UnitaMisuraLunghezza)
        c_tdosi_g.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.PrecisioneDecimali
        c_tdosi_h.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.UnitaMisuraLunghezza)
        c_tdosi_h.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.PrecisioneDecimali

        ' The vertex grid starts with zero rows. Rows are added later in CtrAggiorna, once the
        ' vertex count of the selected contour is known.
        c_poli_ver.GriImposta(0, 2, False)
        c_poli_ver.GriTitoloColonne(0).TipoDato = CtrGriStringhe.TabTipoDato.Numero
        c_poli_ver.GriTitoloColonne(0).TipoDatoGrandezza = UMisGrandezza.Lunghezza
        ' The grid columns use the coordinate unit, not the length unit used by the dimension
        ' fields. Column 0 holds z and column 1 holds y.
        c_poli_ver.GriTitoloColonne(0).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.UnitaMisuraCoordinate)
        c_poli_ver.GriTitoloColonne(0).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.PrecisioneDecimali
        c_poli_ver.GriTitoloColonne(0).Titolo = "z"
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            '... english
            c_poli_ver.GriTitoloColonne(0).Descrizione = "Section's z coordinate"
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            '... french
            c_poli_ver.GriTitoloColonne(0).Descrizione = "Coordonnée z de la section"
        Else
            '... italiano
            c_poli_ver.GriTitoloColonne(0).Descrizione = "Coordinata z della sezione"
        End If

        c_poli_ver.GriTitoloColonne(1).TipoDato = CtrGriStringhe.TabTipoDato.Numero
        c_poli_ver.GriTitoloColonne(1).TipoDatoGrandezza = UMisGrandezza.Lunghezza
        c_poli_ver.GriTitoloColonne(1).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.UnitaMisuraCoordinate)
        c_poli_ver.GriTitoloColonne(1).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.PrecisioneDecimali
        c_poli_ver.GriTitoloColonne(1).Titolo = "y"
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            '... english
            c_poli_ver.GriTitoloColonne(1).Descrizione = "Section's y coordinate"
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            '... french
            c_poli_ver.GriTitoloColonne(1).Descrizione = "Coordonnée y de la section"
        Else
            '... italiano
            c_poli_ver.GriTitoloColonne(1).Descrizione = "Coordinata y della sezione"
        End If


        ' Only the unit index is set for c_poli_bw. Unlike the other numeric fields, no rounding
        ' method is assigned.
        c_poli_bw.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.UnitaMisuraLunghezza)


        ' The list must be filled before the type is selected and the values are loaded, and the
        ' CAD view is drawn last from that state.
        CtrAggiornaLista()
        CtrSelezionaTipo()
        CtrAggiorna()

        CtrDisegnaCad(True)
    End Sub
    ' --------------------------------------------------------------------------------
    Private Sub CtrAggiornaLista()
        Dim i As Integer
        Dim n As String

        c_lstsez.BeginUpdate()
        ' The list is rebuilt only when its count differs from se2_nro. If the count is unchanged,
        ' the existing entries keep their current text.
        If c_lstsez.Items.Count <> se2_nro Then
            c_lstsez.Items.Clear()
            For i = 0 To se2_nro - 1
                n = se3_nome_sezione_(i, True, False)
                c_lstsez.Items.Add(n)
            Next i
        End If
        ' The selection moves to m_psez only when m_psez is inside the list. An out-of-range
        ' m_psez leaves the current selection unchanged.
        If c_lstsez.SelectedIndex <> m_psez Then
            If m_psez >= 0 AndAlso m_psez < c_lstsez.Items.Count Then
                c_lstsez.SelectedIndex = m_psez
            End If
        End If
        c_lstsez.EndUpdate()
    End Sub
    ' --------------------------------------------------------------------------------
    Private Sub CtrAggiorna()
        Dim i As Integer
        Dim n As Integer

        ' The description is always loaded. The Select below then fills only the fields of the
        ' section's own shape, and the fields of the other shapes keep whatever values they had.
        c_dessez.Text = se2_descr(m_psez)
        Select Case se2_tipo(m_psez)
            Case FormaSezione.Rettangolare
                ' Every shape-parameter function is called with the section index and a fixed
                ' second argument of 0.
                c_rett_a.NumValore = se3_qs_rett_a_(m_psez, 0)
                c_rett_b.NumValore = se3_qs_rett_b_(m_psez, 0)

            Case FormaSezione.T_Simmetrica
                c_tsi_a.NumValore = se3_qs_tsi_a_(m_psez, 0)
                c_tsi_b.NumValore = se3_qs_tsi_b_(m_psez, 0)
                c_tsi_c.NumValore = se3_qs_tsi_c_(m_psez, 0)
                c_tsi_d.NumValore = se3_qs_tsi_d_(m_psez, 0)
                c_tsi_e.NumValore = se3_qs_tsi_e_(m_psez, 0)

            Case FormaSezione.T_Rovescia_Simmetrica
                c_trosi_a.NumValore = se3_qs_trosi_a_(m_psez, 0)
                c_trosi_b.NumValore = se3_qs_trosi_b_(m_psez, 0)
                c_trosi_c.NumValore = se3_qs_trosi_c_(m_psez, 0)
                c_trosi_d.NumValore = se3_qs_trosi_d_(m_psez, 0)
                c_trosi_e.NumValore = se3_qs_trosi_e_(m_psez, 0)

            Case FormaSezione.T_Doppia_Simmetrica
                c_tdosi_a.NumValore = se3_qs_tdosi_a_(m_psez, 0)
                c_tdosi_b.NumValore = se3_qs_tdosi_b_(m_psez, 0)
                c_tdosi_c.NumValore = se3_qs_tdosi_c_(m_psez, 0)
                c_tdosi_d.NumValore = se3_qs_tdosi_d_(m_psez, 0)
                c_tdosi_e.NumValore = se3_qs_tdosi_e_(m_psez, 0)
                c_tdosi_f.NumValore = se3_qs_tdosi_f_(m_psez, 0)
                c_tdosi_g.NumValore = se3_qs_tdosi_g_(m_psez, 0)
                c_tdosi_h.NumValore = se3_qs_tdosi_h_(m_psez, 0)

            Case FormaSezione.Poligonale
                c_poli_con.BeginUpdate()
                ' When there are at least two contours and the last one has material CA, that last
                ' contour is left out of the list. For example, 3 contours ending with a CA one
                ' give n = 2 and list "Contour 1" and "Contour 2". A single contour is always
                ' listed, whatever its material.
                n = se2_ncon(m_psez)
                If n > 1 Then
                    If se2_pmat(m_psez, n - 1) = TipoMaterialeContorno.CA Then
                        n = n - 1
                    End If
                End If
                ' If the contour count changed, the list is rebuilt and the first contour
                ' selected. Otherwise only the texts are rewritten, which keeps the user's current
                ' selection.
                If c_poli_con.Items.Count <> n Then
                    c_poli_con.Items.Clear()
                    For i = 0 To n - 1
                        c_poli_con.Items.Add(String.Format(lin_txt_("Contorno {0}", "Contour {0}", "Contour {0}", _
                                                                    g_dp.CodiceLingua), i + 1))
                    Next i
                    ' This guard matters when n is 0: the cleared list stays empty, and nothing
                    ' gets selected.
                    If c_poli_con.Items.Count > 0 Then
                        c_poli_con.SelectedIndex = 0
                    End If

                Else
                    For i = 0 To n - 1
                        c_poli_con.Items(i) = String.Format(lin_txt_("Contorno {0}", "Contour {0}", "Contour {0}", _
                                                                     g_dp.CodiceLingua), i + 1)
                    Next i
                End If
                c_poli_con.EndUpdate()
                ' The grid shows the vertices of the selected contour only. Row count, titles and
                ' values all come from se2_nver, se2_zver and se2_yver for that contour.
                If c_poli_con.SelectedIndex >= 0 Then
                    c_poli_ver.GriNumRig = se2_nver(m_psez, c_poli_con.SelectedIndex)
                    For i = 0 To se2_nver(m_psez, c_poli_con.SelectedIndex) - 1
                        ' Row titles and descriptions are 1-based, so vertex index 0 appears as
                        ' row 1, "Cond. 1".
                        c_poli_ver.GriTitoloRighe(i).Titolo = i + 1
                        c_poli_ver.GriTitoloRighe(i).Descrizione = "Cond. " & (i + 1)
                        c_poli_ver.GriValoreNumero(i, 0) = se2_zver(m_psez, c_poli_con.SelectedIndex, i)
                        c_poli_ver.GriValoreNumero(i, 1) = se2_yver(m_psez, c_poli_con.SelectedIndex, i)
                    Next i
                Else
                    ' With no contour selected, the grid is emptied so it does not show vertices
                    ' from a previous section.
                    c_poli_ver.GriNumRig = 0
                End If
                ' The c_poli_bw value is refreshed only for polygonal sections.
                c_poli_bw.NumValore = se2_bw(m_psez)
        End Select
    End Sub
    ' --------------------------------------------------------------------------------
End Class
