' Refreshes three load-editing panels of the form from the CAR1_* arrays for the load at a given
' index. Each routine first rebuilds its combo lists. Captions are chosen by g_dp.CodiceLingua
' (English, French, or Italian for any other code), and every panel gets the same twenty Tipo_CarT
' labels from lin_txt_. It then selects the entries recorded for that load and copies its numbers
' and description into the input controls. The lists must be filled before any SelectedIndex is
' set, because each stored value is used directly as a list position, and the selection
' assignments sit inside spans where the shared m_eventoff flag is True.
Option Explicit On

Imports System.Math
Imports System.Drawing.Color
Imports MideVan


Partial Public Class Principale
    Inherits System.Windows.Forms.Form

#Region "dichiarazione delle variabili"
    Private l As Boolean
#End Region

#Region "dichiarazione del controllo"
#End Region

#Region "inizializzazione del controllo"
#End Region

#Region "routine"

    ''' <summary>
    ''' Fills the panel for item ind of the CAR1_Tpun_* arrays. ind must lie in 0 to CAR1_Tpun_num -
    ''' 1, since it is both the position in cmb_TcarP_listacarichi and the array subscript. A
    ''' position past the filled list makes the SelectedIndex assignment throw
    ''' ArgumentOutOfRangeException.
    ''' </summary>
    Public Sub Aggiorna_carichi_TcarP(ByVal ind As Integer)
        Dim i As Integer

        ' Clearing on every call keeps the lists from growing when the panel is refreshed again,
        ' and lets a change of language take effect on the next call.
        cmb_TcarP_tipo.Items.Clear()
        cmb_TcarP_tipo.BeginUpdate()
        ' String.Compare with ignoreCase True, so "EN" or "En" also match; any code other than en
        ' or fr falls through to the Italian captions.
        If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
            cmb_TcarP_tipo.Items.Add(String.Format(("on profile")))
            cmb_TcarP_tipo.Items.Add(String.Format(("free")))
        ElseIf (String.Compare(g_dp.CodiceLingua, "fr", True) = 0) Then
            cmb_TcarP_tipo.Items.Add(String.Format(("sur le profil")))
            cmb_TcarP_tipo.Items.Add(String.Format(("libre")))
        Else
            cmb_TcarP_tipo.Items.Add(String.Format(("su profilo")))
            cmb_TcarP_tipo.Items.Add(String.Format(("libero")))
        End If
        cmb_TcarP_tipo.EndUpdate()

        cmb_TcarP_listacarichi.Items.Clear()
        cmb_TcarP_listacarichi.BeginUpdate()
        If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
            ' Captions are numbered from 1 while positions count from 0. With CAR1_Tpun_num = 3
            ' the list reads "load C.1" to "load C.3", and ind = 2 later selects "load C.3".
            For i = 0 To CAR1_Tpun_num - 1
                cmb_TcarP_listacarichi.Items.Add(String.Format(("load C.{0}"), i + 1))
            Next i
        ElseIf (String.Compare(g_dp.CodiceLingua, "fr", True) = 0) Then
            For i = 0 To CAR1_Tpun_num - 1
                cmb_TcarP_listacarichi.Items.Add(String.Format(("charge L.{0}"), i + 1))
            Next i
        Else
            For i = 0 To CAR1_Tpun_num - 1
                cmb_TcarP_listacarichi.Items.Add(String.Format(("carico P.{0}"), i + 1))
            Next i
        End If
        cmb_TcarP_listacarichi.EndUpdate()

        ' The stored category is used as a position in this list, so the order of these Add calls
        ' decides which label each stored number shows. For example, a stored 3 shows the fourth
        ' label, the one for Tipo_CarT.variabile. The same order is repeated in the other two
        ' routines.
        cmb_TcarP_tipologia.Items.Clear()
        cmb_TcarP_tipologia.BeginUpdate()
        cmb_TcarP_tipologia.Items.Add(lin_txt_(Tipo_CarT.nessuno, g_dp.CodiceLingua))
        cmb_TcarP_tipologia.Items.Add(lin_txt_(Tipo_CarT.permanente_strutturale, g_dp.CodiceLingua))
        cmb_TcarP_tipologia.Items.Add(lin_txt_(Tipo_CarT.permanente_non_strutturale, g_dp.CodiceLingua))
        cmb_TcarP_tipologia.Items.Add(lin_txt_(Tipo_CarT.variabile, g_dp.CodiceLingua))
        cmb_TcarP_tipologia.Items.Add(lin_txt_(Tipo_CarT.variabile_Categoria_A, g_dp.CodiceLingua))
        cmb_TcarP_tipologia.Items.Add(lin_txt_(Tipo_CarT.variabile_Categoria_B, g_dp.CodiceLingua))
        cmb_TcarP_tipologia.Items.Add(lin_txt_(Tipo_CarT.variabile_Categoria_C, g_dp.CodiceLingua))
        cmb_TcarP_tipologia.Items.Add(lin_txt_(Tipo_CarT.variabile_Categoria_D, g_dp.CodiceLingua))
        cmb_TcarP_tipologia.Items.Add(lin_txt_(Tipo_CarT.variabile_Categoria_E, g_dp.CodiceLingua))
        cmb_TcarP_tipologia.Items.Add(lin_txt_(Tipo_CarT.variabile_Categoria_F, g_dp.CodiceLingua))
        cmb_TcarP_tipologia.Items.Add(lin_txt_(Tipo_CarT.variabile_Categoria_G, g_dp.CodiceLingua))
        cmb_TcarP_tipologia.Items.Add(lin_txt_(Tipo_CarT.variabile_Categoria_H, g_dp.CodiceLingua))
        cmb_TcarP_tipologia.Items.Add(lin_txt_(Tipo_CarT.variabile_Vento, g_dp.CodiceLingua))
        cmb_TcarP_tipologia.Items.Add(lin_txt_(Tipo_CarT.variabile_Neve_min_1000m, g_dp.CodiceLingua))
        cmb_TcarP_tipologia.Items.Add(lin_txt_(Tipo_CarT.variabile_Neve_mag_1000m, g_dp.CodiceLingua))
        cmb_TcarP_tipologia.Items.Add(lin_txt_(Tipo_CarT.variabile_Variazioni_Termiche, g_dp.CodiceLingua))
        cmb_TcarP_tipologia.Items.Add(lin_txt_(Tipo_CarT.eccezionale, g_dp.CodiceLingua))
        cmb_TcarP_tipologia.Items.Add(lin_txt_(Tipo_CarT.variabili_da_traffico_tandem, g_dp.CodiceLingua))
        cmb_TcarP_tipologia.Items.Add(lin_txt_(Tipo_CarT.variabili_da_traffico_distribuiti, g_dp.CodiceLingua))
        cmb_TcarP_tipologia.Items.Add(lin_txt_(Tipo_CarT.variabili_da_traffico_folla, g_dp.CodiceLingua))

        cmb_TcarP_tipologia.EndUpdate()

        ' Each SelectedIndex assignment below raises the combo's change event, and m_eventoff is
        ' True for exactly this span while those events fire.
        m_eventoff = True
        cmb_TcarP_listacarichi.SelectedIndex = ind
        ' The stored position type must be 0 or 1, matching the two captions added at the top of
        ' this routine.
        cmb_TcarP_tipo.SelectedIndex = CAR1_Tpun_z_tipo(ind)
        cmb_TcarP_tipologia.SelectedIndex = CAR1_Tpun_tipo(ind)
        m_eventoff = False

        ' CAR1_Tpun_si is not indexed by ind, so the check box shows one flag shared by every load
        ' in this list.
        cb_TcarP_attiva.Checked = CAR1_Tpun_si
        ' Position type 0, the first caption ("on profile" in English), disables the Z field, and
        ' type 1 ("free") enables it. The stored Z value is still loaded just below in both cases.
        If CAR1_Tpun_z_tipo(ind) = 0 Then
            c_TcarP_Z.Enabled = False
        Else
            c_TcarP_Z.Enabled = True
        End If
        c_TcarP_X.NumValore = CAR1_Tpun_X(ind)
        c_TcarP_Z.NumValore = CAR1_Tpun_Z(ind)
        c_TcarP_sollN.NumValore = CAR1_Tpun_N(ind)
        txt_TcarP_descr.Text = CAR1_Tpun_desc(ind)

    End Sub

    ''' <summary>
    ''' Follows the same pattern as Aggiorna_carichi_TcarP for the CAR1_Tnas_* arrays, with ind in 0
    ''' to CAR1_Tnas_num - 1. Besides position type and category, it restores a mode (Boussinesq or
    ''' uniform), a projection choice, the Xi and Xf values, two intensities and a description.
    ''' </summary>
    Public Sub Aggiorna_carichi_TcarN(ByVal ind As Integer)
        Dim i As Integer

        cmb_TcarN_tipo.Items.Clear()
        cmb_TcarN_tipo.BeginUpdate()
        If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
            cmb_TcarN_tipo.Items.Add(String.Format(("on profile")))
            cmb_TcarN_tipo.Items.Add(String.Format(("free")))
        ElseIf (String.Compare(g_dp.CodiceLingua, "fr", True) = 0) Then
            cmb_TcarN_tipo.Items.Add(String.Format(("sur le profile")))
            cmb_TcarN_tipo.Items.Add(String.Format(("libre")))
        Else
            cmb_TcarN_tipo.Items.Add(String.Format(("su profilo")))
            cmb_TcarN_tipo.Items.Add(String.Format(("libero")))
        End If
        cmb_TcarN_tipo.EndUpdate()

        cmb_TcarN_tipologia.Items.Clear()
        cmb_TcarN_tipologia.BeginUpdate()
        cmb_TcarN_tipologia.Items.Add(lin_txt_(Tipo_CarT.nessuno, g_dp.CodiceLingua))
        cmb_TcarN_tipologia.Items.Add(lin_txt_(Tipo_CarT.permanente_strutturale, g_dp.CodiceLingua))
        cmb_TcarN_tipologia.Items.Add(lin_txt_(Tipo_CarT.permanente_non_strutturale, g_dp.CodiceLingua))
        cmb_TcarN_tipologia.Items.Add(lin_txt_(Tipo_CarT.variabile, g_dp.CodiceLingua))
        cmb_TcarN_tipologia.Items.Add(lin_txt_(Tipo_CarT.variabile_Categoria_A, g_dp.CodiceLingua))
        cmb_TcarN_tipologia.Items.Add(lin_txt_(Tipo_CarT.variabile_Categoria_B, g_dp.CodiceLingua))
        cmb_TcarN_tipologia.Items.Add(lin_txt_(Tipo_CarT.variabile_Categoria_C, g_dp.CodiceLingua))
        cmb_TcarN_tipologia.Items.Add(lin_txt_(Tipo_CarT.variabile_Categoria_D, g_dp.CodiceLingua))
        cmb_TcarN_tipologia.Items.Add(lin_txt_(Tipo_CarT.variabile_Categoria_E, g_dp.CodiceLingua))
        cmb_TcarN_tipologia.Items.Add(lin_txt_(Tipo_CarT.variabile_Categoria_F, g_dp.CodiceLingua))
        cmb_TcarN_tipologia.Items.Add(lin_txt_(Tipo_CarT.variabile_Categoria_G, g_dp.CodiceLingua))
        cmb_TcarN_tipologia.Items.Add(lin_txt_(Tipo_CarT.variabile_Categoria_H, g_dp.CodiceLingua))
        cmb_TcarN_tipologia.Items.Add(lin_txt_(Tipo_CarT.variabile_Vento, g_dp.CodiceLingua))
        cmb_TcarN_tipologia.Items.Add(lin_txt_(Tipo_CarT.variabile_Neve_min_1000m, g_dp.CodiceLingua))
        cmb_TcarN_tipologia.Items.Add(lin_txt_(Tipo_CarT.variabile_Neve_mag_1000m, g_dp.CodiceLingua))
        cmb_TcarN_tipologia.Items.Add(lin_txt_(Tipo_CarT.variabile_Variazioni_Termiche, g_dp.CodiceLingua))
        cmb_TcarN_tipologia.Items.Add(lin_txt_(Tipo_CarT.eccezionale, g_dp.CodiceLingua))
        cmb_TcarN_tipologia.Items.Add(lin_txt_(Tipo_CarT.variabili_da_traffico_tandem, g_dp.CodiceLingua))
        cmb_TcarN_tipologia.Items.Add(lin_txt_(Tipo_CarT.variabili_da_traffico_distribuiti, g_dp.CodiceLingua))
        cmb_TcarN_tipologia.Items.Add(lin_txt_(Tipo_CarT.variabili_da_traffico_folla, g_dp.CodiceLingua))
        cmb_TcarN_tipologia.EndUpdate()

        cmb_TcarN_modi.Items.Clear()
        cmb_TcarN_modi.BeginUpdate()
        If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
            cmb_TcarN_modi.Items.Add(String.Format(("Boussinesq")))
            cmb_TcarN_modi.Items.Add(String.Format(("Uniform load")))
        ElseIf (String.Compare(g_dp.CodiceLingua, "fr", True) = 0) Then
            cmb_TcarN_modi.Items.Add(String.Format(("Boussinesq")))
            cmb_TcarN_modi.Items.Add(String.Format(("Charge uniforme")))
        Else
            cmb_TcarN_modi.Items.Add(String.Format(("Boussinesq")))
            cmb_TcarN_modi.Items.Add(String.Format(("Uniforme")))
        End If
        cmb_TcarN_modi.EndUpdate()

        ' While FEM_temp_ka is True the mode list still shows the stored mode but is disabled, so
        ' the user cannot change it from this panel.
        If FEM_temp_ka Then
            cmb_TcarN_modi.Enabled = False
        Else
            cmb_TcarN_modi.Enabled = True
        End If

        cmb_TcarN_proiet.Items.Clear()
        cmb_TcarN_proiet.BeginUpdate()
        If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
            cmb_TcarN_proiet.Items.Add(String.Format(("projected")))
            cmb_TcarN_proiet.Items.Add(String.Format(("not projected")))
        ElseIf (String.Compare(g_dp.CodiceLingua, "fr", True) = 0) Then
            cmb_TcarN_proiet.Items.Add(String.Format(("projeté")))
            cmb_TcarN_proiet.Items.Add(String.Format(("pas projeté")))
        Else
            cmb_TcarN_proiet.Items.Add(String.Format(("proiettato")))
            cmb_TcarN_proiet.Items.Add(String.Format(("non proiettato")))
        End If
        cmb_TcarN_proiet.EndUpdate()

        cmb_TcarN_listacarichi.Items.Clear()
        cmb_TcarN_listacarichi.BeginUpdate()
        If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
            For i = 0 To CAR1_Tnas_num - 1
                cmb_TcarN_listacarichi.Items.Add(String.Format(("load N.{0}"), i + 1))
            Next i
        ElseIf (String.Compare(g_dp.CodiceLingua, "fr", True) = 0) Then
            For i = 0 To CAR1_Tnas_num - 1
                cmb_TcarN_listacarichi.Items.Add(String.Format(("charge L.{0}"), i + 1))
            Next i
        Else
            For i = 0 To CAR1_Tnas_num - 1
                cmb_TcarN_listacarichi.Items.Add(String.Format(("carico N.{0}"), i + 1))
            Next i
        End If
        cmb_TcarN_listacarichi.EndUpdate()

        m_eventoff = True
        cmb_TcarN_listacarichi.SelectedIndex = ind
        cmb_TcarN_tipo.SelectedIndex = CAR1_Tnas_z_tipo(ind)
        cmb_TcarN_tipologia.SelectedIndex = CAR1_Tnas_tipo(ind)
        ' The stored mode must be 0 (Boussinesq) or 1 (uniform), the two captions added above.
        cmb_TcarN_modi.SelectedIndex = CAR1_Tnas_modo(ind)
        m_eventoff = False

        c_TcarN_Z.NumValore = CAR1_Tnas_z(ind)
        ' The projection list is enabled only for position type 0. For type 1 it is disabled and
        ' the stored projection is forced to 0.
        If CAR1_Tnas_z_tipo(ind) = 0 Then
            c_TcarN_Z.Enabled = False
            cmb_TcarN_proiet.Enabled = True
        Else
            c_TcarN_Z.Enabled = True
            cmb_TcarN_proiet.Enabled = False
            ' This writes the data array itself, not only the display, so merely showing a type-1
            ' load resets its projection to the first entry ("projected" in English).
            CAR1_Tnas_prz(ind) = 0
        End If

        ' The projection is selected only after the forcing above, so a type-1 load always
        ' displays position 0. A second guarded span is needed because this assignment also raises
        ' a change event.
        m_eventoff = True
        cmb_TcarN_proiet.SelectedIndex = CAR1_Tnas_prz(ind)
        m_eventoff = False

        ' As in the other panels, CAR1_Tnas_si is a single flag for the whole list rather than one
        ' per load.
        cb_TcarN_attiva.Checked = CAR1_Tnas_si
        c_TcarN_Xi.NumValore = CAR1_Tnas_xi(ind)
        c_TcarN_Xf.NumValore = CAR1_Tnas_xf(ind)
        ' The check box shows the inverse of CAR1_Tnas_rett. A True value leaves it unchecked and,
        ' just below, disables the second intensity field, leaving only the first intensity
        ' editable.
        cb_TcarN_cartrapz.Checked = Not CAR1_Tnas_rett(ind)
        c_TcarN_sollN.NumValore = CAR1_Tnas_int0(ind)
        If CAR1_Tnas_rett(ind) Then
            c_TcarN_sollNm.Enabled = False
        Else
            c_TcarN_sollNm.Enabled = True
        End If
        ' The second intensity is loaded whether or not its field is enabled, so a disabled field
        ' still shows the stored CAR1_Tnas_int1 value.
        c_TcarN_sollNm.NumValore = CAR1_Tnas_int1(ind)
        txt_TcarN_descr.Text = CAR1_Tnas_desc(ind)

    End Sub

    ''' <summary>
    ''' Fills the panel for item ind of the CAR1_Spun_* arrays, with ind in 0 to CAR1_Spun_num - 1.
    ''' Each load carries an X reference choice, a position choice, a category, an X value, the
    ''' values N, M and T, and a description.
    ''' </summary>
    Public Sub Aggiorna_carichi_ScarP(ByVal ind As Integer)
        Dim i As Integer

        ' Three reference captions for X. CAR1_Spun_x_tipo(ind) must be 0, 1 or 2 to select one of
        ' them, or the assignment below throws.
        cmb_ScarP_x_tipo.Items.Clear()
        cmb_ScarP_x_tipo.BeginUpdate()
        If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
            cmb_ScarP_x_tipo.Items.Add(String.Format(("from wall top")))
            cmb_ScarP_x_tipo.Items.Add(String.Format(("from footing back")))
            cmb_ScarP_x_tipo.Items.Add(String.Format(("from footing front.")))
        ElseIf (String.Compare(g_dp.CodiceLingua, "fr", True) = 0) Then
            cmb_ScarP_x_tipo.Items.Add(String.Format(("de la tête du mur")))
            cmb_ScarP_x_tipo.Items.Add(String.Format(("de l'arrière de la semelle")))
            cmb_ScarP_x_tipo.Items.Add(String.Format(("de l'avant de la semelle.")))
        Else
            cmb_ScarP_x_tipo.Items.Add(String.Format(("da testa muro")))
            cmb_ScarP_x_tipo.Items.Add(String.Format(("da monte, fondaz.")))
            cmb_ScarP_x_tipo.Items.Add(String.Format(("da valle, fondaz.")))
        End If
        cmb_ScarP_x_tipo.EndUpdate()

        ' Likewise CAR1_Spun_pos(ind) must be 0, 1 or 2, the first being "middle" in English.
        cmb_ScarP_pos.Items.Clear()
        cmb_ScarP_pos.BeginUpdate()
        If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
            cmb_ScarP_pos.Items.Add(String.Format(("middle")))
            cmb_ScarP_pos.Items.Add(String.Format(("intrados")))
            cmb_ScarP_pos.Items.Add(String.Format(("extrados")))
        ElseIf (String.Compare(g_dp.CodiceLingua, "fr", True) = 0) Then
            cmb_ScarP_pos.Items.Add(String.Format(("milieu")))
            cmb_ScarP_pos.Items.Add(String.Format(("intrados")))
            cmb_ScarP_pos.Items.Add(String.Format(("extrados")))
        Else
            cmb_ScarP_pos.Items.Add(String.Format(("mezzeria")))
            cmb_ScarP_pos.Items.Add(String.Format(("intradosso")))
            cmb_ScarP_pos.Items.Add(String.Format(("estradosso")))
        End If
        cmb_ScarP_pos.EndUpdate()

        cmb_ScarP_listacarichi.Items.Clear()
        cmb_ScarP_listacarichi.BeginUpdate()
        For i = 0 To CAR1_Spun_num - 1
            ' Here the language is tested inside the loop, once per item. The result is the same
            ' captions the other routines produce by testing once outside their loops.
            If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
                cmb_ScarP_listacarichi.Items.Add(String.Format(("load C.{0}"), i + 1))
            ElseIf (String.Compare(g_dp.CodiceLingua, "fr", True) = 0) Then
                cmb_ScarP_listacarichi.Items.Add(String.Format(("charge L.{0}"), i + 1))
            Else
                cmb_ScarP_listacarichi.Items.Add(String.Format(("carico P.{0}"), i + 1))
            End If
        Next i
        cmb_ScarP_listacarichi.EndUpdate()

        cmb_ScarP_tipologia.Items.Clear()
        cmb_ScarP_tipologia.BeginUpdate()
        cmb_ScarP_tipologia.Items.Add(lin_txt_(Tipo_CarT.nessuno, g_dp.CodiceLingua))
        cmb_ScarP_tipologia.Items.Add(lin_txt_(Tipo_CarT.permanente_strutturale, g_dp.CodiceLingua))
        cmb_ScarP_tipologia.Items.Add(lin_txt_(Tipo_CarT.permanente_non_strutturale, g_dp.CodiceLingua))
        cmb_ScarP_tipologia.Items.Add(lin_txt_(Tipo_CarT.variabile, g_dp.CodiceLingua))
        cmb_ScarP_tipologia.Items.Add(lin_txt_(Tipo_CarT.variabile_Categoria_A, g_dp.CodiceLingua))
        cmb_ScarP_tipologia.Items.Add(lin_txt_(Tipo_CarT.variabile_Categoria_B, g_dp.CodiceLingua))
        cmb_ScarP_tipologia.Items.Add(lin_txt_(Tipo_CarT.variabile_Categoria_C, g_dp.CodiceLingua))
        cmb_ScarP_tipologia.Items.Add(lin_txt_(Tipo_CarT.variabile_Categoria_D, g_dp.CodiceLingua))
        cmb_ScarP_tipologia.Items.Add(lin_txt_(Tipo_CarT.variabile_Categoria_E, g_dp.CodiceLingua))
        cmb_ScarP_tipologia.Items.Add(lin_txt_(Tipo_CarT.variabile_Categoria_F, g_dp.CodiceLingua))
        cmb_ScarP_tipologia.Items.Add(lin_txt_(Tipo_CarT.variabile_Categoria_G, g_dp.CodiceLingua))
        cmb_ScarP_tipologia.Items.Add(lin_txt_(Tipo_CarT.variabile_Categoria_H, g_dp.CodiceLingua))
        cmb_ScarP_tipologia.Items.Add(lin_txt_(Tipo_CarT.variabile_Vento, g_dp.CodiceLingua))
        cmb_ScarP_tipologia.Items.Add(lin_txt_(Tipo_CarT.variabile_Neve_min_1000m, g_dp.CodiceLingua))
        cmb_ScarP_tipologia.Items.Add(lin_txt_(Tipo_CarT.variabile_Neve_mag_1000m, g_dp.CodiceLingua))
        cmb_ScarP_tipologia.Items.Add(lin_txt_(Tipo_CarT.variabile_Variazioni_Termiche, g_dp.CodiceLingua))
        cmb_ScarP_tipologia.Items.Add(lin_txt_(Tipo_CarT.eccezionale, g_dp.CodiceLingua))
        cmb_ScarP_tipologia.Items.Add(lin_txt_(Tipo_CarT.variabili_da_traffico_tandem, g_dp.CodiceLingua))
        cmb_ScarP_tipologia.Items.Add(lin_txt_(Tipo_CarT.variabili_da_traffico_distribuiti, g_dp.CodiceLingua))
        cmb_ScarP_tipologia.Items.Add(lin_txt_(Tipo_CarT.variabili_da_traffico_folla, g_dp.CodiceLingua))
        cmb_ScarP_tipologia.EndUpdate()

        ' Four selections are made here, and all of them stay inside the span where m_eventoff is
        ' True.
        m_eventoff = True
        cmb_ScarP_listacarichi.SelectedIndex = ind
        cmb_ScarP_x_tipo.SelectedIndex = CAR1_Spun_x_tipo(ind)
        cmb_ScarP_pos.SelectedIndex = CAR1_Spun_pos(ind)
        cmb_ScarP_tipologia.SelectedIndex = CAR1_Spun_tipo(ind)
        m_eventoff = False

        ' CAR1_Spun_si is not indexed by ind, so the check box reflects one flag for every load in
        ' this list.
        cb_ScarP_attiva.Checked = CAR1_Spun_si
        ' The numeric fields are set after the guarded span, and they take their values straight
        ' from the arrays at position ind.
        c_ScarP_X.NumValore = CAR1_Spun_X(ind)
        c_ScarP_sollN.NumValore = CAR1_Spun_N(ind)
        c_ScarP_sollM.NumValore = CAR1_Spun_M(ind)
        c_ScarP_sollT.NumValore = CAR1_Spun_T(ind)
        txt_ScarP_descr.Text = CAR1_Spun_desc(ind)
        cb_ScarP_attiva.Checked = CAR1_Spun_si

    End Sub

#End Region

End Class
