' Keeps the form's grids and input controls in step with module-level data: the upstream (M) and
' downstream (V) ground-profile vertices, the soil layers, the SPT rows and the foundation values.
' Each list is a set of parallel arrays plus a count field, and only entries below the count are
' read. Edit methods first check limits, then call BackUpCrea, except the SPT ones. They shift the
' arrays, change the count, rebuild the matching grid, select a row and, for profiles, call
' RidisegnaTutto. AssegnaDatiFond and AggiornaDatiFond copy the ESG1 foundation fields into the
' controls in the other direction.
Option Strict Off
Option Explicit On
Imports MideVan.UtilXml
Imports MideVan.UtilFile

Imports MideVan.Studio
Imports MideVan.UtilTest
Imports MideVan.API

Imports MideVan.Geo
Imports MideVan
Imports MideVan.UtilDB

Partial Public Class Principale
    Inherits System.Windows.Forms.Form

#Region "Variabili private di modulo"

#End Region

#Region "menu terreno"
#End Region

#Region "Form"
    ''' <summary>
    ''' Rebuilds the upstream-profile grid from TRF1_prf_M_num and the TRF1_prf_M_x/z arrays, then
    ''' refreshes the segment list on the terrain menu if that menu is open.
    ''' </summary>
    Public Sub AggiornaGriliaPrfMonte()

        Dim i As Integer

        ' With no vertices the grid is shrunk to 0×0 and disabled instead of being left with stale
        ' rows.
        If TRF1_prf_M_num = 0 Then
            CtrGri_profMonte.GriImposta(0, 0, False)
            CtrGri_profMonte.Enabled = False
        Else
            CtrGri_profMonte.Enabled = True
            CtrGri_profMonte.GriDoppioClickTitoloRigheAttivo = True
            'imposta intestazioni delle colonne e numero righe
            If (CtrGri_profMonte.GriNumRig <> TRF1_prf_M_num Or CtrGri_profMonte.GriNumCol <> 2) Then
                ' Headers are rebuilt only when the row or column count differs from the data, so
                ' a refresh after an in-place value edit keeps the existing layout and only
                ' rewrites values below.
                CtrGri_profMonte.GriImposta(TRF1_prf_M_num, 2, False)

                'colonna ascissa x
                CtrGri_profMonte.GriTitoloColonne(0).Titolo = "X"
                CtrGri_profMonte.GriTitoloColonne(0).TipoDato = CtrGriStringhe.TabTipoDato.Numero
                CtrGri_profMonte.GriTitoloColonne(0).TipoDatoGrandezza = UMisGrandezza.Lunghezza
                CtrGri_profMonte.GriTitoloColonne(0).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Arrotondamento
                CtrGri_profMonte.GriTitoloColonne(0).Larghezza = 45
                ' The unit index comes from the project's distance convention, so the shown
                ' numbers follow the user's chosen length unit.
                CtrGri_profMonte.GriTitoloColonne(0).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.Distanza)

                'colonna ordinata z
                CtrGri_profMonte.GriTitoloColonne(1).Titolo = "Z"
                CtrGri_profMonte.GriTitoloColonne(1).TipoDato = CtrGriStringhe.TabTipoDato.Numero
                CtrGri_profMonte.GriTitoloColonne(1).TipoDatoGrandezza = UMisGrandezza.Lunghezza
                CtrGri_profMonte.GriTitoloColonne(1).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Arrotondamento
                CtrGri_profMonte.GriTitoloColonne(1).Larghezza = 45
                CtrGri_profMonte.GriTitoloColonne(1).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.Distanza)

                ' Row titles are 1-based labels with a leading space: array index 0 is shown as "
                ' 1".
                For i = 0 To TRF1_prf_M_num - 1
                    CtrGri_profMonte.GriTitoloColLar = 25
                    CtrGri_profMonte.GriTitoloRighe(i).Titolo = String.Format(" {0}", i + 1)
                Next
            End If
            'stampa valori
            For i = 0 To TRF1_prf_M_num - 1
                ' Values are rewritten on every call, even when the layout was kept, so edits to
                ' the arrays always reach the grid.
                CtrGri_profMonte.GriValoreNumero(i, 0) = TRF1_prf_M_x(i)
                CtrGri_profMonte.GriValoreNumero(i, 1) = TRF1_prf_M_z(i)
            Next
            ' The upstream grid passes the cb_tr_M selection as the first argument and 0 as the
            ' second; the downstream grid uses the opposite order.
            If of_Menu_terreno IsNot Nothing Then
                of_Menu_terreno.AggiornaElencoTratti(of_Menu_terreno.cb_tr_M.SelectedIndex, 0)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Refreshes the segment and section combos and then the foundation controls, keeping
    ''' m_eventoff as it was when it started False.
    ''' </summary>
    Public Sub AssegnaValori()

        'valore di m_eventoff
        Dim valoretmp As Boolean = False
        ' Records whether event handling was already off so the restore below does not clear a
        ' flag that a caller had set.
        If m_eventoff = True Then
            valoretmp = True
        End If

        'variabili
        AggiornaComboConci()
        AggiornaComboSez()

        'dati fondazione
        AssegnaDatiFond()


        'ripristino m_eventoff
        If valoretmp = False Then
            ' Restored only when the flag started False; if it started True it is left as the
            ' called methods leave it.
            m_eventoff = False
        End If


    End Sub
    ''' <summary>
    ''' Copies the stored foundation values into the controls for the current ESG1_mensF_tipo; a
    ''' type other than 0, 1 or 2 leaves those controls untouched.
    ''' </summary>
    Public Sub AssegnaDatiFond()

        'dati di progetto
        Select Case ESG1_mensF_tipo
            ' Type 0 fills only four controls, so dsm, sv, dsv, dmv and the inclination fields
            ' keep whatever values they already show.
            Case 0
                c_muro_mens_ls.NumValore = ESG1_mensF_0_ls
                c_muro_mens_sm.NumValore = ESG1_mensF_0_c
                c_muro_mens_lm.NumValore = ESG1_mensF_0_g
                c_muro_mens_lv.NumValore = ESG1_mensF_0_h
            Case 1
                c_muro_mens_sm.NumValore = ESG1_mensF_1_c
                c_muro_mens_dsm.NumValore = ESG1_mensF_1_d
                c_muro_mens_lm.NumValore = ESG1_mensF_1_g
                c_muro_mens_lv.NumValore = ESG1_mensF_1_h
                c_muro_mens_ls.NumValore = ESG1_mensF_1_ls
                c_muro_mens_sv.NumValore = ESG1_mensF_1_e
                c_muro_mens_dsv.NumValore = ESG1_mensF_1_f
                c_muro_mens_dmv.NumValore = ESG1_mensF_1_dmv
                c_muro_mens_im.NumValore = ESG1_mensF_1_im
                c_muro_mens_is.NumValore = ESG1_mensF_1_is
                c_muro_mens_iv.NumValore = ESG1_mensF_1_iv
            Case 2
                c_muro_mens_sm.NumValore = ESG1_mensF_2_c
                c_muro_mens_dsm.NumValore = ESG1_mensF_2_d
                c_muro_mens_lm.NumValore = ESG1_mensF_2_g
                c_muro_mens_lv.NumValore = ESG1_mensF_2_h
                c_muro_mens_ls.NumValore = ESG1_mensF_2_ls
                c_muro_mens_sv.NumValore = ESG1_mensF_2_e
                c_muro_mens_dsv.NumValore = ESG1_mensF_2_f
                c_muro_mens_im.NumValore = ESG1_mensF_2_im
                c_muro_mens_is.NumValore = ESG1_mensF_2_is
                c_muro_mens_iv.NumValore = ESG1_mensF_2_iv
                c_muro_mens_dmv.NumValore = ESG1_mensF_2_dmv
        End Select
        ' The checkbox always ends up equal to ESG1_magr_si, whatever state it had before.
        If ESG1_magr_si = True Then
            cb_muro_att_magr.Checked = True
        Else
            cb_muro_att_magr.Checked = False
        End If

        c_muro_magr_mf.NumValore = ESG1_magr_fuor
        c_muro_magr_ms.NumValore = ESG1_magr_spes
        c_muro_intmod_nv.NumValore = ESG1_intmod_nv
        c_muro_intmod_val.NumValore = ESG1_intmod_val
        ' c_int_vis receives the same ESG1_intmod_val as c_muro_intmod_val, so both controls show
        ' one stored value.
        c_int_vis.NumValore = ESG1_intmod_val
        ' Only 0 and 1 are handled; any other ESG1_intmod leaves both radio buttons as they were.
        Select Case ESG1_intmod
            Case 0
                rb_opz_mod_tg.Checked = True
                rb_opz_mod_pers.Checked = False
            Case 1
                rb_opz_mod_tg.Checked = False
                rb_opz_mod_pers.Checked = True
        End Select
    End Sub
    ''' <summary>
    ''' Writes derived foundation sizes back to the controls rounded to one decimal, e.g. 1.26 shows
    ''' as 1.3. Unlike AssegnaDatiFond, it covers only part of the fields for each type.
    ''' </summary>
    Public Sub AggiornaDatiFond()
        ' c_muro_mens_lm is refreshed only here, and so only for a_muratura walls with type 0 or
        ' 1.
        If ESG1_tipo = Tipo_Muro.a_muratura Then
            Select Case ESG1_mensF_tipo
                Case 0
                    c_muro_mens_lm.NumValore = Math.Round(ESG1_mensF_0_g, 1)
                    c_muro_mens_lv.NumValore = Math.Round(ESG1_mensF_0_h, 1)
                    c_muro_mens_ls.NumValore = Math.Round(ESG1_mensF_0_ls, 1)
                Case 1
                    c_muro_mens_lm.NumValore = Math.Round(ESG1_mensF_1_g, 1)
                    c_muro_mens_lv.NumValore = Math.Round(ESG1_mensF_1_h, 1)
                    c_muro_mens_ls.NumValore = Math.Round(ESG1_mensF_1_ls, 1)
            End Select

        End If

        ' Runs for every wall type; for a_muratura with type 0 or 1 it rewrites ls and lv with the
        ' same rounded values set above.
        Select Case ESG1_mensF_tipo
            Case 0
                c_muro_mens_ls.NumValore = Math.Round(ESG1_mensF_0_ls, 1)
                c_muro_mens_lv.NumValore = Math.Round(ESG1_mensF_0_h, 1)
            Case 1
                c_muro_mens_im.NumValore = Math.Round(ESG1_mensF_1_im, 1)
                c_muro_mens_iv.NumValore = Math.Round(ESG1_mensF_1_iv, 1)
                c_muro_mens_is.NumValore = Math.Round(ESG1_mensF_1_is, 1)
                c_muro_mens_ls.NumValore = Math.Round(ESG1_mensF_1_ls, 1)
                c_muro_mens_lv.NumValore = Math.Round(ESG1_mensF_1_h, 1)
            Case 2
                c_muro_mens_dsm.NumValore = Math.Round(ESG1_mensF_2_d, 1)
                c_muro_mens_dsv.NumValore = Math.Round(ESG1_mensF_2_f, 1)
                c_muro_mens_dmv.NumValore = Math.Round(ESG1_mensF_2_dmv, 1)
                c_muro_mens_ls.NumValore = Math.Round(ESG1_mensF_2_ls, 1)
                c_muro_mens_lv.NumValore = Math.Round(ESG1_mensF_2_h, 1)
        End Select

    End Sub
    ''' <summary>
    ''' Removes soil layer ind, or the last layer when ind is negative, keeping every per-layer
    ''' array aligned, then refreshes the stratigraphy and the layer combo.
    ''' </summary>
    Public Sub EliminaStrato(ByVal ind As Integer)

        Dim i As Integer

        ' A lone layer is never removed, so at least one layer always remains.
        If TRF1_str_num <= 1 Then Exit Sub

        ' The backup is taken before any array or count changes, so an undo restores the state
        ' from before the removal.
        BackUpCrea()

        ' Removing the last layer needs no shifting, because lowering the count hides its entries.
        If ind < 0 Or ind = TRF1_str_num - 1 Then
            TRF1_str_num = TRF1_str_num - 1
        Else
            ' Shifts the later layers down over the removed one. Height, both im/iv values, the
            ' description and the soil must move together to keep each layer's fields aligned.
            For i = ind To TRF1_str_num - 1
                TRF1_str_h(i) = TRF1_str_h(i + 1)
                TRF1_str_im(i) = TRF1_str_im(i + 1)
                TRF1_str_iv(i) = TRF1_str_iv(i + 1)
                TRF1_str_des(i) = TRF1_str_des(i + 1)
                TRF1_str_punter(i) = TRF1_str_punter(i + 1)

            Next
            TRF1_str_num = TRF1_str_num - 1
        End If
        AggiornaStratigrafia()
        ' Compared with the new count: with 4 layers, removing index 3 leaves 3 and selects index
        ' 2, while removing index 1 selects index 1, which now holds the former layer 2.
        If ind < 0 Or ind = TRF1_str_num Then
            cmb_str_libera.SelectedIndex = TRF1_str_num - 1
        Else
            cmb_str_libera.SelectedIndex = ind
        End If


    End Sub
    ''' <summary>
    ''' Inserts an upstream-profile vertex, capped at 20. With usapif the given point goes after
    ''' ind; otherwise a point is appended past the end or placed between ind and ind+1.
    ''' </summary>
    Public Sub AggiungiVertice_prfM(ByVal ind As Integer, ByVal pif As G2dPunto, ByVal usapif As Boolean)

        Dim i As Integer
        Dim n1 As G2dPunto
        Dim n2 As G2dPunto
        Dim n3 As G2dPunto
        Dim n4 As G2dPunto
        Dim n5 As G2dPunto
        Dim nn As G2dPunto


        ' At 20 vertices the call does nothing: no backup, no redraw.
        If TRF1_prf_M_num >= 20 Then Exit Sub

        BackUpCrea()

        If usapif Then
            TRF1_prf_M_num = TRF1_prf_M_num + 1
            ' The copy runs from the top down so each entry is moved before the one below
            ' overwrites it; running upward would repeat one value across the tail.
            For i = TRF1_prf_M_num - 1 To ind + 1 Step -1
                TRF1_prf_M_x(i + 1) = TRF1_prf_M_x(i)
                TRF1_prf_M_z(i + 1) = TRF1_prf_M_z(i)
            Next
            ' The point's y becomes the profile z, and both coordinates are rounded to one decimal
            ' like every other inserted vertex.
            TRF1_prf_M_x(ind + 1) = Math.Round(pif.x, 1)
            TRF1_prf_M_z(ind + 1) = Math.Round(pif.y, 1)

            AggiornaGriliaPrfMonte()
            CtrGri_profMonte.GriAttivaRiga(ind + 1)
        Else

            ' Appending extends the last segment, so it reads the two last existing vertices and
            ' needs at least two before the call.
            If ind < 0 Or ind = TRF1_prf_M_num - 1 Then
                TRF1_prf_M_num = TRF1_prf_M_num + 1

                n3 = New G2dPunto(TRF1_prf_M_x(TRF1_prf_M_num - 2), TRF1_prf_M_z(TRF1_prf_M_num - 2))
                n4 = New G2dPunto(TRF1_prf_M_x(TRF1_prf_M_num - 3), TRF1_prf_M_z(TRF1_prf_M_num - 3))
                nn = Nothing

                ' The direction from the second-to-last to the last vertex is set to length 50 and
                ' applied to the last vertex: with (0,0) then (10,0) the new vertex is (60,0).
                nn = n3.Traslato(New G2dVettore(n4, n3) With {.Modulo = 50})

                TRF1_prf_M_x(TRF1_prf_M_num - 1) = Math.Round(nn.x, 1)
                TRF1_prf_M_z(TRF1_prf_M_num - 1) = Math.Round(nn.y, 1)


                AggiornaGriliaPrfMonte()
                CtrGri_profMonte.GriAttivaRiga(TRF1_prf_M_num - 1)
            Else
                TRF1_prf_M_num = TRF1_prf_M_num + 1

                ' Both neighbours are read before the array is shifted and slot ind+1 receives the
                ' new point.
                n1 = New G2dPunto(TRF1_prf_M_x(ind), TRF1_prf_M_z(ind))
                n2 = New G2dPunto(TRF1_prf_M_x(ind + 1), TRF1_prf_M_z(ind + 1))
                n5 = G2d.PuntoMedio(n1, n2, 0.5)

                For i = TRF1_prf_M_num - 1 To ind + 1 Step -1
                    TRF1_prf_M_x(i + 1) = TRF1_prf_M_x(i)
                    TRF1_prf_M_z(i + 1) = TRF1_prf_M_z(i)
                Next
                TRF1_prf_M_x(ind + 1) = Math.Round(n5.x, 1)
                TRF1_prf_M_z(ind + 1) = Math.Round(n5.y, 1)

                AggiornaGriliaPrfMonte()
                CtrGri_profMonte.GriAttivaRiga(ind + 1)

            End If

        End If
        ' Every branch ends with a full redraw so the drawing matches the changed profile.
        RidisegnaTutto()


    End Sub
    ''' <summary>
    ''' Deletes an upstream-profile vertex, or the last one when ind is negative, then selects the
    ''' vertex before it and redraws.
    ''' </summary>
    Public Sub EliminaVertice_prfM(ByVal ind As Integer)

        Dim i As Integer

        ' The first vertex cannot be deleted, and a profile never drops below two vertices; the
        ' append path above depends on that.
        If ind = 0 Then Exit Sub

        If TRF1_prf_M_num <= 2 Then Exit Sub

        BackUpCrea()

        If ind < 0 Or ind = TRF1_prf_M_num - 1 Then
            TRF1_prf_M_num = TRF1_prf_M_num - 1
        Else

            ' The copy runs upward so each entry takes its successor's value before that successor
            ' is itself overwritten.
            For i = ind To TRF1_prf_M_num - 1

                TRF1_prf_M_x(i) = TRF1_prf_M_x(i + 1)
                TRF1_prf_M_z(i) = TRF1_prf_M_z(i + 1)

            Next
            TRF1_prf_M_num = TRF1_prf_M_num - 1
        End If
        AggiornaGriliaPrfMonte()
        If TRF1_prf_M_num > 0 Then
            ' After deleting index ind, row ind-1 is the vertex that came before it; for a tail
            ' deletion this is the new last row.
            If ind < 0 Then
                CtrGri_profMonte.GriAttivaRiga(TRF1_prf_M_num - 1)
            Else
                CtrGri_profMonte.GriAttivaRiga(ind - 1)
            End If
        End If

        RidisegnaTutto()


    End Sub

    ''' <summary>
    ''' Mirrors AggiungiVertice_prfM for the downstream profile, with the same 20-vertex cap,
    ''' one-decimal rounding and grid refresh on CtrGri_profValle.
    ''' </summary>
    Public Sub AggiungiVertice_prfV(ByVal ind As Integer, ByVal pif As G2dPunto, ByVal usapif As Boolean)

        Dim i As Integer
        Dim n1 As G2dPunto
        Dim n2 As G2dPunto
        Dim n3 As G2dPunto
        Dim n4 As G2dPunto
        Dim n5 As G2dPunto
        Dim nn As G2dPunto

        If TRF1_prf_V_num >= 20 Then Exit Sub

        BackUpCrea()

        If usapif Then
            TRF1_prf_V_num = TRF1_prf_V_num + 1
            For i = TRF1_prf_V_num - 1 To ind + 1 Step -1
                TRF1_prf_V_x(i + 1) = TRF1_prf_V_x(i)
                TRF1_prf_V_z(i + 1) = TRF1_prf_V_z(i)
            Next
            TRF1_prf_V_x(ind + 1) = Math.Round(pif.x, 1)
            TRF1_prf_V_z(ind + 1) = Math.Round(pif.y, 1)

            AggiornaGriliaPrfValle()
            CtrGri_profValle.GriAttivaRiga(ind + 1)

        Else

            If ind < 0 Or ind = TRF1_prf_V_num - 1 Then
                TRF1_prf_V_num = TRF1_prf_V_num + 1

                n3 = New G2dPunto(TRF1_prf_V_x(TRF1_prf_V_num - 2), TRF1_prf_V_z(TRF1_prf_V_num - 2))
                n4 = New G2dPunto(TRF1_prf_V_x(TRF1_prf_V_num - 3), TRF1_prf_V_z(TRF1_prf_V_num - 3))
                nn = Nothing

                ' Extends the last downstream segment by 50 along its own direction, the same rule
                ' as the upstream profile.
                nn = n3.Traslato(New G2dVettore(n4, n3) With {.Modulo = 50})

                TRF1_prf_V_x(TRF1_prf_V_num - 1) = Math.Round(nn.x, 1)
                TRF1_prf_V_z(TRF1_prf_V_num - 1) = Math.Round(nn.y, 1)

                AggiornaGriliaPrfValle()
                CtrGri_profValle.GriAttivaRiga(TRF1_prf_V_num - 1)
            Else
                TRF1_prf_V_num = TRF1_prf_V_num + 1

                n1 = New G2dPunto(TRF1_prf_V_x(ind), TRF1_prf_V_z(ind))
                n2 = New G2dPunto(TRF1_prf_V_x(ind + 1), TRF1_prf_V_z(ind + 1))
                n5 = G2d.PuntoMedio(n1, n2, 0.5)

                For i = TRF1_prf_V_num - 1 To ind + 1 Step -1
                    TRF1_prf_V_x(i + 1) = TRF1_prf_V_x(i)
                    TRF1_prf_V_z(i + 1) = TRF1_prf_V_z(i)
                Next
                TRF1_prf_V_x(ind + 1) = Math.Round(n5.x, 1)
                TRF1_prf_V_z(ind + 1) = Math.Round(n5.y, 1)

                AggiornaGriliaPrfValle()
                CtrGri_profValle.GriAttivaRiga(ind + 1)

            End If
        End If

        RidisegnaTutto()


    End Sub
    ''' <summary>
    ''' Appends an SPT row, up to 100, always at the end; ind only chooses which grid row is
    ''' selected afterwards.
    ''' </summary>
    Public Sub AggiungiSpt(ByVal ind As Integer)

        If ESG1_spt_num >= 100 Then Exit Sub

        ESG1_spt_num = ESG1_spt_num + 1

        If ESG1_spt_num > 1 Then

            ' Each new row lies 10 below the previous one, e.g. after a quota of -20 the new row
            ' gets -30; the first row starts at 0, and every new value starts at 0.
            ESG1_spt_quota(ESG1_spt_num - 1) = ESG1_spt_quota(ESG1_spt_num - 2) - 10

        Else

            ESG1_spt_quota(ESG1_spt_num - 1) = 0

        End If

        ESG1_spt_val(ESG1_spt_num - 1) = 0

        AggiornaGrigliaSPT()
        CtrGri_spt.GriAttivaRiga(ind + 1)

    End Sub
    ''' <summary>
    ''' Deletes an SPT row, or the last one when ind is negative, without a backup, then selects the
    ''' preceding row.
    ''' </summary>
    Public Sub EliminaSPT(ByVal ind As Integer)

        Dim i As Integer

        ' Index 0 is never deleted here; unlike the profile methods, no minimum count is checked,
        ' so a negative ind can remove rows down to zero.
        If ind = 0 Then Exit Sub

        If ind < 0 Or ind = ESG1_spt_num - 1 Then
            ESG1_spt_num = ESG1_spt_num - 1
        Else

            For i = ind To ESG1_spt_num - 1

                ESG1_spt_quota(i) = ESG1_spt_quota(i + 1)
                ESG1_spt_val(i) = ESG1_spt_val(i + 1)

            Next
            ESG1_spt_num = ESG1_spt_num - 1
        End If

        AggiornaGrigliaSPT()

        ' With no rows left no row is selected; otherwise row ind-1, or the new last row for a
        ' tail deletion.
        If ESG1_spt_num > 0 Then
            If ind < 0 Then
                CtrGri_spt.GriAttivaRiga(ESG1_spt_num - 1)
            Else
                CtrGri_spt.GriAttivaRiga(ind - 1)
            End If
        End If


    End Sub
    ''' <summary>
    ''' Mirrors EliminaVertice_prfM for the downstream profile: vertex 0 is kept, at least two
    ''' vertices remain, and a backup is taken first.
    ''' </summary>
    Public Sub EliminaVertice_prfV(ByVal ind As Integer)

        Dim i As Integer

        If ind = 0 Then Exit Sub

        If TRF1_prf_V_num <= 2 Then Exit Sub

        BackUpCrea()

        If ind < 0 Or ind = TRF1_prf_V_num - 1 Then
            TRF1_prf_V_num = TRF1_prf_V_num - 1
        Else
            For i = ind To TRF1_prf_V_num - 1
                TRF1_prf_V_x(i) = TRF1_prf_V_x(i + 1)
                TRF1_prf_V_z(i) = TRF1_prf_V_z(i + 1)
            Next
            TRF1_prf_V_num = TRF1_prf_V_num - 1
        End If
        AggiornaGriliaPrfValle()
        If TRF1_prf_V_num > 0 Then
            If ind < 0 Then
                CtrGri_profValle.GriAttivaRiga(TRF1_prf_V_num - 1)
            Else
                CtrGri_profValle.GriAttivaRiga(ind - 1)
            End If
        End If

        RidisegnaTutto()

    End Sub
    ''' <summary>
    ''' Same rebuild as AggiornaGriliaPrfMonte for the downstream arrays, adding descriptive text to
    ''' columns and rows.
    ''' </summary>
    Public Sub AggiornaGriliaPrfValle()

        Dim i As Integer

        If TRF1_prf_V_num = 0 Then
            CtrGri_profValle.GriImposta(0, 0, False)
            CtrGri_profValle.Enabled = False
        Else
            CtrGri_profValle.Enabled = True
            CtrGri_profValle.GriDoppioClickTitoloRigheAttivo = True
            'imposta intestazioni delle colonne e numero righe
            If (CtrGri_profValle.GriNumRig <> TRF1_prf_V_num Or CtrGri_profValle.GriNumCol <> 2) Then
                CtrGri_profValle.GriImposta(TRF1_prf_V_num, 2, False)

                'colonna ascissa x
                CtrGri_profValle.GriTitoloColonne(0).Titolo = "X"
                ' Unlike the upstream grid, headers here carry descriptions as well as titles.
                CtrGri_profValle.GriTitoloColonne(0).Descrizione = "coordinata X del vertice"
                CtrGri_profValle.GriTitoloColonne(0).TipoDato = CtrGriStringhe.TabTipoDato.Numero
                CtrGri_profValle.GriTitoloColonne(0).TipoDatoGrandezza = UMisGrandezza.Lunghezza
                CtrGri_profValle.GriTitoloColonne(0).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Arrotondamento
                CtrGri_profValle.GriTitoloColonne(0).Larghezza = 45
                CtrGri_profValle.GriTitoloColonne(0).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.Distanza)


                'colonna ordinata z
                CtrGri_profValle.GriTitoloColonne(1).Titolo = "Z"
                CtrGri_profValle.GriTitoloColonne(1).Descrizione = "coordinata Z del vertice"
                CtrGri_profValle.GriTitoloColonne(1).TipoDato = CtrGriStringhe.TabTipoDato.Numero
                CtrGri_profValle.GriTitoloColonne(1).TipoDatoGrandezza = UMisGrandezza.Lunghezza
                CtrGri_profValle.GriTitoloColonne(1).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Arrotondamento
                CtrGri_profValle.GriTitoloColonne(1).Larghezza = 45
                CtrGri_profValle.GriTitoloColonne(1).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.Distanza)


                For i = 0 To TRF1_prf_V_num - 1
                    CtrGri_profValle.GriTitoloColLar = 25
                    CtrGri_profValle.GriTitoloRighe(i).Titolo = String.Format(" {0}", i + 1)
                    CtrGri_profValle.GriTitoloRighe(i).Descrizione = String.Format("vertice {0}", i + 1)
                Next

            End If
            'stampa valori
            For i = 0 To TRF1_prf_V_num - 1
                CtrGri_profValle.GriValoreNumero(i, 0) = TRF1_prf_V_x(i)
                CtrGri_profValle.GriValoreNumero(i, 1) = TRF1_prf_V_z(i)
            Next
            If of_Menu_terreno IsNot Nothing Then
                ' Passes 0 first and the cb_tr_V selection second, the reverse of the upstream
                ' refresh.
                of_Menu_terreno.AggiornaElencoTratti(0, of_Menu_terreno.cb_tr_V.SelectedIndex)
            End If

        End If

    End Sub


#End Region

End Class
