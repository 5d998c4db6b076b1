' Edits one set of design parameters held in g_db from the controls of this dialog, always writing
' the element at index 1 of each array. Check boxes and combo boxes store their new state at once
' in their change handlers and then call PannelloDipendenzeFisse. Text boxes instead route Escape,
' Enter and focus loss through TbKeyDown to TbValuta, which validates the parsed number, stores it
' and ends by calling PannelloScrivi(1). The shared m_DisattivaEvento flag ties these together:
' each change handler and TbValuta return at once while it is set. TbValuta holds it set for its
' whole run, so change events raised while the panel is rewritten are ignored.
Partial Public Class DlgNormaN08
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stores the integer that vb1_interoDaBooleano_ returns for the check state, then refreshes
    ''' the dependent panel; the next handlers follow the same pattern for their own fields.
    ''' </summary>
    Private Sub c_rckvariabile_CheckedChanged_1(sender As Object, e As System.EventArgs) Handles c_rckvariabile.CheckedChanged
        ' While the flag is set, as it is for the whole of TbValuta, a programmatic change to this
        ' box must not be written back into g_db or trigger another panel refresh.
        If m_DisattivaEvento Then Exit Sub
        g_db.nr2_RckRid(1) = vb1_interoDaBooleano_(c_rckvariabile.Checked)
        PannelloDipendenzeFisse()
    End Sub
    Private Sub c_clstra_EtaglioCome_CheckedChanged(sender As Object, e As System.EventArgs) Handles c_clstra_EtaglioCome.CheckedChanged
        If m_DisattivaEvento Then Exit Sub
        g_db.nr2_N08_clT_EtaglioCome(1) = vb1_interoDaBooleano_(c_clstra_EtaglioCome.Checked)
        PannelloDipendenzeFisse()
    End Sub
    Private Sub c_fer_nute_CheckedChanged(sender As Object, e As System.EventArgs) Handles c_fer_nute.CheckedChanged
        If m_DisattivaEvento Then Exit Sub
        g_db.nr2_N08_Fer_UsaN(1) = vb1_interoDaBooleano_(c_fer_nute.Checked)
        PannelloDipendenzeFisse()
    End Sub
    ''' <summary>
    ''' Only refreshes the dependent panel and stores nothing, because the value of that field is
    ''' not read here. It has no Handles clause, so it runs only when subscribed with AddHandler or
    ''' called directly.
    ''' </summary>
    Private Sub c_fer_n_ISNumTextChanged(sender As Object, e As System.EventArgs)
        If m_DisattivaEvento Then Exit Sub
        PannelloDipendenzeFisse()
    End Sub
    Private Sub c_parzializzazione_CheckedChanged(sender As Object, e As System.EventArgs) Handles c_parzializzazione.CheckedChanged
        If m_DisattivaEvento Then Exit Sub
        g_db.nr2_N08_parzializzazione(1) = vb1_interoDaBooleano_(c_parzializzazione.Checked)
        PannelloDipendenzeFisse()
    End Sub
    ''' <summary>
    ''' SelectedIndex is stored as it is, so g_db receives the zero-based position in the list, and
    ''' -1 is written if the selection is cleared.
    ''' </summary>
    Private Sub c_clstra_classe_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles c_clstra_classe.SelectedIndexChanged
        If m_DisattivaEvento Then Exit Sub
        g_db.nr2_N08_ClT_Classe(1) = c_clstra_classe.SelectedIndex
        PannelloDipendenzeFisse()
    End Sub
    ''' <summary>
    ''' Same rule as the previous combo box: the zero-based list position goes into g_db unchanged,
    ''' -1 included.
    ''' </summary>
    Private Sub c_clsget_classe_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles c_clsget_classe.SelectedIndexChanged
        If m_DisattivaEvento Then Exit Sub
        g_db.nr2_N08_ClG_Classe(1) = c_clsget_classe.SelectedIndex
        PannelloDipendenzeFisse()
    End Sub
    Private Sub c_cav_usaSvr_CheckedChanged(sender As Object, e As System.EventArgs) Handles c_cav_usaSvr.CheckedChanged
        If m_DisattivaEvento Then Exit Sub
        g_db.nr2_N08_Cav_usaSvr(1) = vb1_interoDaBooleano_(c_cav_usaSvr.Checked)
        PannelloDipendenzeFisse()
    End Sub
    ''' <summary>
    ''' Writes 1 when checked and 0 otherwise directly, rather than through vb1_interoDaBooleano_;
    ''' the two handlers that follow do the same for their own fields.
    ''' </summary>
    Private Sub c_classecavi2_CheckedChanged(sender As Object, e As System.EventArgs) Handles c_classecavi2.CheckedChanged
        If m_DisattivaEvento Then Exit Sub
        If c_classecavi2.Checked Then
            g_db.pe2_classecavi(1) = 1
        Else
            g_db.pe2_classecavi(1) = 0
        End If
        PannelloDipendenzeFisse()
    End Sub
    Private Sub ck_tg2_tetavariabile_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ck_tg2_tetavariabile.CheckedChanged
        If m_DisattivaEvento Then Exit Sub
        If ck_tg2_tetavariabile.Checked Then
            g_db.tg2_tetavariabile(1) = 1
        Else
            g_db.tg2_tetavariabile(1) = 0
        End If
        PannelloDipendenzeFisse()
    End Sub
    Private Sub c_attivaRiduzEC2_CheckedChanged(sender As Object, e As System.EventArgs) Handles c_attivaRiduzEC2.CheckedChanged
        If m_DisattivaEvento Then Exit Sub
        If c_attivaRiduzEC2.Checked Then
            g_db.pe2_attivaRiduzEC2(1) = 1
        Else
            g_db.pe2_attivaRiduzEC2(1) = 0
        End If
        PannelloDipendenzeFisse()
    End Sub
    ''' <summary>
    ''' Each text box has a pair of handlers. KeyDown passes the key to TbKeyDown, which acts only
    ''' on Escape and Enter. LostFocus calls TbValuta with the default origin -1, so leaving the box
    ''' by Tab or mouse commits the value just as Enter does.
    ''' </summary>
    Private Sub c_clstra_gc_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles c_clstra_gc.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)
    End Sub
    Private Sub c_clstra_gc_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_clstra_gc.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub

    Private Sub c_rckmol_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles c_rckmol.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)

    End Sub
    Private Sub c_rckmol_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_rckmol.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub

    Private Sub c_fer_k_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles c_fer_k.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)
    End Sub
    ''' <summary>
    ''' Passes origin 2 instead of the default, but TbValuta only tests whether the origin is 0, so
    ''' this behaves like every other focus loss.
    ''' </summary>
    Private Sub c_fer_k_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_fer_k.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb, 2)
    End Sub

    Private Sub c_fer_gs_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles c_fer_gs.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)

    End Sub
    Private Sub c_fer_gs_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_fer_gs.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub

    Private Sub c_fer_omogen_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles c_fer_omogen.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)
    End Sub
    Private Sub c_fer_omogen_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_fer_omogen.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub
    Private Sub c_cav_gs_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles c_cav_gs.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)

    End Sub
    Private Sub c_cav_gs_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_cav_gs.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub

    Private Sub c_cav_fptk_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles c_cav_fptk.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)

    End Sub
    Private Sub c_cav_fptk_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_cav_fptk.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub

    Private Sub c_cav_fyk_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles c_cav_fyk.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)

    End Sub
    Private Sub c_cav_fyk_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_cav_fyk.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub

    Private Sub c_coprsup_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles c_coprsup.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)

    End Sub
    Private Sub c_coprsup_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_coprsup.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub

    Private Sub c_coprinf_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles c_coprinf.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)

    End Sub
    Private Sub c_coprinf_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_coprinf.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub

    Private Sub c_epsCS_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles c_epsCS.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)

    End Sub
    Private Sub c_epsCS_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_epsCS.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub

    Private Sub c_fiFluage_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles c_fiFluage.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)
    End Sub
    Private Sub c_fiFluage_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_fiFluage.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub
    Private Sub c_cadRilas_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles c_cadRilas.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)

    End Sub
    Private Sub c_cadRilas_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_cadRilas.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub
    Private Sub c_ro1000_cl1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles c_ro1000_cl1.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)
    End Sub
    Private Sub c_ro1000_cl1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_ro1000_cl1.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub
    Private Sub c_ro1000_cl2_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles c_ro1000_cl2.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)
    End Sub
    Private Sub c_ro1000_cl2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_ro1000_cl2.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub
    Private Sub c_ril_coefRid_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles c_ril_coefRid.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)
    End Sub
    Private Sub c_ril_coefRid_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_ril_coefRid.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub
    Private Sub tb_tg2_Mz_trasl_tetafis_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles tb_tg2_Mz_trasl_tetafis.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)
    End Sub
    Private Sub tb_tg2_Mz_trasl_tetafis_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_tg2_Mz_trasl_tetafis.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub
    Private Sub tb_tg2_tetamax_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles tb_tg2_tetamax.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)
    End Sub
    Private Sub tb_tg2_tetamax_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_tg2_tetamax.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub
    Private Sub tb_tg2_Mz_trasl_tetavar_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles tb_tg2_Mz_trasl_tetavar.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)
    End Sub
    Private Sub tb_tg2_Mz_trasl_tetavar_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_tg2_Mz_trasl_tetavar.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub
    Private Sub tb_tg2_scabrezza_c_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles tb_tg2_scabrezza_c.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)
    End Sub
    Private Sub tb_tg2_scabrezza_c_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_tg2_scabrezza_c.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub
    Private Sub tb_tg2_scabrezza_mu_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles tb_tg2_scabrezza_mu.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)
    End Sub
    Private Sub tb_tg2_scabrezza_mu_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_tg2_scabrezza_mu.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub

    Private Sub c_clstra_Eute_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles c_clstra_Eute.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)
    End Sub
    Private Sub c_clstra_Eute_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_clstra_Eute.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub
    Private Sub c_clstra_EtaglioUte_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles c_clstra_EtaglioUte.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)

    End Sub
    Private Sub c_clstra_EtaglioUte_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_clstra_EtaglioUte.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub

    Private Sub c_cav_moltDc_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles c_cav_moltDc.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)

    End Sub
    Private Sub c_cav_moltDc_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_cav_moltDc.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub

    ''' <summary>
    ''' Maps keys to TbValuta origins: Escape gives 0, which discards the typed text, and Enter
    ''' gives 1, which commits it. Every other key is left to the text box and stores nothing until
    ''' focus is lost.
    ''' </summary>
    Public Sub TbKeyDown(Tb As TextBox, e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Escape Then
            TbValuta(Tb, 0)
        ElseIf e.KeyCode = Keys.Enter Then
            TbValuta(Tb, 1)
        End If
    End Sub

    ''' <summary>
    ''' Validates and commits one text box. Val parses the leading number of the text and accepts
    ''' only a period as decimal separator, so "2,5" reads as 2 and text with no leading digits
    ''' reads as 0. Each box has its own lower bound and, for some, an upper bound. A value outside
    ''' it is not stored, and the rewrite at LabelUscita puts the earlier value back. Boxes not
    ''' listed below get only that rewrite.
    ''' </summary>
    Public Sub TbValuta(Tb As TextBox, Optional origine As Int32 = -1)
        ' origine <> 0 : è un evento o un Enter o un Tab; origine = 0 : è un Esc
        If (m_DisattivaEvento Or Tb.ReadOnly) Then Exit Sub

        ' Set before any store and cleared only at the end. Change events raised while
        ' PannelloScrivi puts values back into the controls therefore find the flag set and do
        ' nothing, and a second Enter or LostFocus arriving in that window is ignored as well.
        m_DisattivaEvento = True
        If origine = 0 Then GoTo LabelUscita ' L'utente ha premuto Esc. Quindi, lo lasciamo libero, ma prima rimettiamo i valori nel pannello

        If Tb Is c_fer_k Then
            ' This factor must be at least 1: "0.8" is rejected and the old value reappears, while
            ' "1" and "1.15" are stored.
            If (Val(Tb.Text) < 1) Then GoTo LabelUscita
            g_db.nr2_N08_Fer_Kappa(1) = Val(Tb.Text)
        ElseIf Tb Is c_clstra_gc Then
            ' Most fields need a strictly positive value. The bound 0.000001 also rejects empty or
            ' non-numeric text, which Val turns into 0.
            If (Val(Tb.Text) < 0.000001) Then GoTo LabelUscita
            g_db.nr2_N08_ClT_Gammac(1) = Val(Tb.Text)
        ElseIf Tb Is c_fer_gs Then
            If (Val(Tb.Text) < 0.000001) Then GoTo LabelUscita
            g_db.nr2_N08_Fer_Gammas(1) = Val(Tb.Text)
        ElseIf Tb Is c_rckmol Then
            If (Val(Tb.Text) < 0.000001) Then GoTo LabelUscita
            ' The entered number is divided by MOLEPS before storing, so g_db keeps it in a
            ' different scale from the one typed; c_epsCS below does the same.
            g_db.nr2_RckMol(1) = Val(Tb.Text) / MOLEPS
        ElseIf Tb Is c_fer_omogen Then
            If (Val(Tb.Text) < 0.000001) Then GoTo LabelUscita
            g_db.nr2_N08_Fer_Omogen(1) = Val(Tb.Text)
        ElseIf Tb Is c_cav_gs Then
            If (Val(Tb.Text) < 0.000001) Then GoTo LabelUscita
            g_db.nr2_N08_Cav_Gammas(1) = Val(Tb.Text)
        ElseIf Tb Is c_cav_moltDc Then
            ' Accepted only from 0.000001 up to and including 1: "0.5" and "1" are stored, while
            ' "1.2" and "0" are rejected.
            If (Val(Tb.Text) < 0.000001 Or Val(Tb.Text) > 1) Then GoTo LabelUscita
            g_db.nr2_N08_Cav_moltDc(1) = Val(Tb.Text)
        ElseIf Tb Is c_cav_fptk Then
            If (Val(Tb.Text) < 0.000001) Then GoTo LabelUscita
            g_db.nr2_N08_Cav_fptk(1) = Val(Tb.Text)
        ElseIf Tb Is c_cav_fyk Then
            If (Val(Tb.Text) < 0.000001) Then GoTo LabelUscita
            g_db.nr2_N08_Cav_fyk(1) = Val(Tb.Text)
        ElseIf Tb Is c_clstra_Eute Then
            If (Val(Tb.Text) < 0.000001) Then GoTo LabelUscita
            g_db.nr2_N08_clT_Eute(1) = Val(Tb.Text)
        ElseIf Tb Is c_clstra_EtaglioUte Then
            If (Val(Tb.Text) < 0.000001) Then GoTo LabelUscita
            g_db.nr2_N08_clT_EtaglioUte(1) = Val(Tb.Text)
        ElseIf Tb Is c_coprinf Then
            If (Val(Tb.Text) < 0.000001) Then GoTo LabelUscita
            g_db.nr2_N08_coprinf(1) = Val(Tb.Text)
        ElseIf Tb Is c_coprsup Then
            If (Val(Tb.Text) < 0.000001) Then GoTo LabelUscita
            g_db.nr2_N08_coprsup(1) = Val(Tb.Text)
        ElseIf Tb Is c_epsCS Then
            ' From here on zero is allowed and only negatives are rejected, so an empty or
            ' non-numeric entry stores 0 instead of restoring the old value.
            If (Val(Tb.Text) < 0) Then GoTo LabelUscita
            g_db.pe2_epsCS(1) = Val(Tb.Text) / MOLEPS
        ElseIf Tb Is c_fiFluage Then
            If (Val(Tb.Text) < 0) Then GoTo LabelUscita
            g_db.pe2_fiFluage(1) = Val(Tb.Text)
        ElseIf Tb Is c_ro1000_cl1 Then
            If (Val(Tb.Text) < 0) Then GoTo LabelUscita
            ' Both ro1000 boxes share one two-dimensional array. The first index is the element 1
            ' used throughout, and the second selects column 0 for this box and column 1 for the
            ' next.
            g_db.pe2_ro1000(1, 0) = Val(Tb.Text)
        ElseIf Tb Is c_ro1000_cl2 Then
            If (Val(Tb.Text) < 0) Then GoTo LabelUscita
            g_db.pe2_ro1000(1, 1) = Val(Tb.Text)
        ElseIf Tb Is c_ril_coefRid Then
            If (Val(Tb.Text) < 0) Then GoTo LabelUscita
            g_db.pe2_ril_coefRid(1) = Val(Tb.Text)
        ElseIf Tb Is tb_tg2_Mz_trasl_tetafis Then
            ' No bound is checked for this value or for the other tg2 values except tetamax, so
            ' any number is stored, including a negative one or the 0 that Val gives for
            ' unparseable text.
            g_db.tg2_Mz_trasl_tetafis(1) = Val(Tb.Text)
        ElseIf Tb Is tb_tg2_Mz_trasl_tetavar Then
            g_db.tg2_Mz_trasl_tetavar(1) = Val(Tb.Text)
        ElseIf Tb Is tb_tg2_tetamax Then
            ' Inclusive range 1 to 2.5: "1" and "2.5" are stored, while "2.6" and "0.9" are
            ' rejected and the old value reappears.
            If (Val(Tb.Text) < 1 Or Val(Tb.Text) > 2.5) Then GoTo LabelUscita
            g_db.tg2_tetamax(1) = Val(Tb.Text)
        ElseIf Tb Is tb_tg2_scabrezza_c Then
            g_db.tg2_scabrezza_c(1) = Val(Tb.Text)
        ElseIf Tb Is tb_tg2_scabrezza_mu Then
            g_db.tg2_scabrezza_mu(1) = Val(Tb.Text)
        End If
LabelUscita:
        ' Every path reaches this call: Escape, rejected values and stored ones alike.
        ' PannelloScrivi(1) therefore runs after every edit, whether or not a value was stored.
        PannelloScrivi(1)
        ' Clearing the flag re-enables the change handlers and TbValuta. It must stay after
        ' PannelloScrivi, so that writing the panel does not set them off.
        m_DisattivaEvento = False
    End Sub


End Class
