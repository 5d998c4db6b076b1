' Fills the material-class combo boxes for panel, foundation and pile concrete, reinforcing bars
' and steel profiles. It uses the EC enumerations or the NTC index-conversion functions in
' Module1, depending on NOR_nor, and puts back each saved selection after clamping it to the list.
' It then fills the three environmental-condition combos and calls AggiornaControlli,
' AggiornaControlli_fnd and AggiornaControlli_pal. The shared flag m_eventoff is held True during
' loading and during each refresh, so the shown CheckedChanged handlers return at once while it is
' set. The two wall-type radio handlers change ESG1_tipo; the masonry choice first asks for
' confirmation and, if accepted, clears the reinforcement, pile and key options.
Imports MideVan
Imports MideVan.UMisConvenzioni

Partial Public Class MaterialiNTC
    Inherits System.Windows.Forms.Form

    ' ******************************************************************
    ' ************************** Materiali NTC 2018 ********************
    ' ******************************************************************

    Private Sub MaterialiNTC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Raised before any combo is cleared, filled or given a selection, and lowered only at the
        ' end of the load. The many SelectedIndex and Checked changes made here happen while it is
        ' True.
        m_eventoff = True

        ' Unita di misura
        c_cls_NTC_SLU_fck.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.TensDeform)
        ' Together with the fck control above, the stress fields of each group take the unit index
        ' for TensDeform, while the unit-weight gamma field takes the index for Massa. The
        ' foundation (_fnd) and pile (_pal) concrete groups below repeat the same split.
        c_cls_NTC_SLU_fcd.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.TensDeform)
        c_cls_NTC_gamma.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.Massa)

        ' Unita di misura
        c_cls_NTC_SLU_fck_fnd.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.TensDeform)
        c_cls_NTC_SLU_fcd_fnd.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.TensDeform)
        c_cls_NTC_gamma_fnd.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.Massa)

        ' Unita di misura
        c_cls_NTC_SLU_fck_pal.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.TensDeform)
        c_cls_NTC_SLU_fcd_pal.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.TensDeform)
        c_cls_NTC_gamma_pal.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.Massa)

        ' Unita di misura
        c_acc_NTC_SLU_E.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.TensDeform)
        ' All reinforcing-bar fields are stresses, so every one takes the TensDeform unit index.
        c_acc_NTC_SLU_fyk.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.TensDeform)
        c_acc_NTC_SLU_f1k.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.TensDeform)
        c_acc_NTC_SLU_fyd.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.TensDeform)
        c_acc_NTC_SLU_fud.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.TensDeform)

        ' Unita di misura
        c_acp_NTC_SLU_E.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.TensDeform)
        ' The profile-steel fields come in 40 and 80 pairs, and every one of them uses the
        ' TensDeform index.
        c_acp_NTC_SLU_fy40.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.TensDeform)
        c_acp_NTC_SLU_fu40.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.TensDeform)
        c_acp_NTC_SLU_fy80.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.TensDeform)
        c_acp_NTC_SLU_fu80.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.TensDeform)
        c_acp_NTC_SLU_fyd40.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.TensDeform)
        c_acp_NTC_SLU_fud40.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.TensDeform)
        c_acp_NTC_SLU_fyd80.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.TensDeform)
        c_acp_NTC_SLU_fud80.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.TensDeform)

        ' Unita di misura
        c_pie_NTC_SLU_fk.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.TensDeform)
        ' The masonry fields follow the same rule, with the gamma fields on Massa and the rest on
        ' TensDeform.
        c_pie_NTC_SLU_fvk0i.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.TensDeform)
        c_pie_NTC_SLU_fvk0e.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.TensDeform)
        c_pie_NTC_SLU_E.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.TensDeform)
        c_pie_NTC_gamma.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.Massa)
        c_pie_NTC_SLU_fk_fnd.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.TensDeform)
        c_pie_NTC_SLU_fvk0_fnd.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.TensDeform)
        c_pie_NTC_SLU_E_fnd.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.TensDeform)
        c_pie_NTC_gamma_fnd.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.Massa)

        ' pannello
        Dim t_cls As Array
        ' The Array and Integer pairs declared here serve only the EC branch; the NTC branch
        ' reuses j for all of its loops.
        Dim k As Integer

        ' fondazione
        Dim t_cls_fnd As Array
        Dim n As Integer

        ' palificata
        Dim t_cls_pal As Array
        Dim r As Integer

        ' Acciaio
        Dim t_bar As Array
        Dim j As Integer

        ' Acciaio Profilati
        Dim t_aci As Array
        Dim l As Integer

        ' In the EC branch every value of each enumeration becomes one combo item, in enumeration
        ' order, so a combo position is an ordinal in that list. The NTC branch instead uses fixed
        ' item counts and converts each position through a Module1 function.
        If NOR_nor = NormativaUsata.EC Then

            ' **************
            ' pannello
            ' **************

            cb_cls_NTC_tipo.BeginUpdate()
            ' BeginUpdate and EndUpdate suppress repainting while the list is rebuilt, and Clear
            ' stops a reload from appending duplicate items.
            cb_cls_NTC_tipo.Items.Clear()

            ' Enum.GetValues returns the values sorted by their underlying value, so item k
            ' matches the k-th value in that order. MAT1_EC_cls_tipoCls stores that position, not
            ' the enum value.
            t_cls = [Enum].GetValues(GetType(MideVan.NorEC2p1v2010.ClasseCLS))


            For k = 0 To t_cls.Length - 1

                ' GetValue returns Object, and the implicit conversion to the enum type depends on
                ' VB's late conversion rules.
                Dim cod As MideVan.NorEC2p1v2010.ClasseCLS = t_cls.GetValue(k)

                ' The custom entry gets a localized label from lin_txt_, with Italian, English and
                ' French text chosen by g_dp.CodiceLingua. Every other entry takes its display
                ' name from ClsNome.
                If cod = NorEC2p1v2010.ClasseCLS.Personalizzato Then
                    cb_cls_NTC_tipo.Items.Add(lin_txt_("Personalizzato", "Custom", "Autre", g_dp.CodiceLingua))
                Else
                    cb_cls_NTC_tipo.Items.Add(NorEC2p1v2010.ClsNome(cod))
                End If

            Next

            cb_cls_NTC_tipo.EndUpdate()

            If cb_cls_NTC_tipo.Items.Count > 0 Then
                ' A stored position outside 0 to Count-1 is reset to 0 and written back into the
                ' global, so a bad saved value is corrected as well as ignored. For example, -1 or
                ' a value equal to Count becomes 0.
                If MAT1_EC_cls_tipoCls < 0 OrElse MAT1_EC_cls_tipoCls > cb_cls_NTC_tipo.Items.Count - 1 Then
                    MAT1_EC_cls_tipoCls = 0
                End If
                ' This assignment raises SelectedIndexChanged while m_eventoff is still True.
                cb_cls_NTC_tipo.SelectedIndex = MAT1_EC_cls_tipoCls
            End If

            ' *****************
            ' fondazione
            ' *****************

            cb_cls_NTC_tipo_fnd.BeginUpdate()
            cb_cls_NTC_tipo_fnd.Items.Clear()

            ' The foundation list is built from the same enumeration but keeps its own stored
            ' position, MAT1_EC_cls_tipoCls_fnd, so the panel and foundation can use different
            ' classes.
            t_cls_fnd = [Enum].GetValues(GetType(MideVan.NorEC2p1v2010.ClasseCLS))

            For n = 0 To t_cls_fnd.Length - 1

                Dim cod As MideVan.NorEC2p1v2010.ClasseCLS = t_cls_fnd.GetValue(n)

                If cod = NorEC2p1v2010.ClasseCLS.Personalizzato Then
                    cb_cls_NTC_tipo_fnd.Items.Add(lin_txt_("Personalizzato", "Custom", "Autre", g_dp.CodiceLingua))
                Else
                    cb_cls_NTC_tipo_fnd.Items.Add(NorEC2p1v2010.ClsNome(cod))
                End If

            Next

            cb_cls_NTC_tipo_fnd.EndUpdate()

            If cb_cls_NTC_tipo_fnd.Items.Count > 0 Then
                If MAT1_EC_cls_tipoCls_fnd < 0 OrElse MAT1_EC_cls_tipoCls_fnd > cb_cls_NTC_tipo_fnd.Items.Count - 1 Then
                    MAT1_EC_cls_tipoCls_fnd = 0
                End If
                cb_cls_NTC_tipo_fnd.SelectedIndex = MAT1_EC_cls_tipoCls_fnd
            End If

            ' *****************
            ' palificata
            ' *****************

            cb_cls_NTC_tipo_pal.BeginUpdate()
            cb_cls_NTC_tipo_pal.Items.Clear()

            ' The pile list repeats the same steps and uses its own stored position,
            ' MAT1_EC_cls_tipoCls_pal.
            t_cls_pal = [Enum].GetValues(GetType(MideVan.NorEC2p1v2010.ClasseCLS))

            For r = 0 To t_cls_pal.Length - 1

                Dim cod As MideVan.NorEC2p1v2010.ClasseCLS = t_cls_pal.GetValue(r)

                If cod = NorEC2p1v2010.ClasseCLS.Personalizzato Then
                    cb_cls_NTC_tipo_pal.Items.Add(lin_txt_("Personalizzato", "Custom", "Autre", g_dp.CodiceLingua))
                Else
                    cb_cls_NTC_tipo_pal.Items.Add(NorEC2p1v2010.ClsNome(cod))
                End If

            Next

            cb_cls_NTC_tipo_pal.EndUpdate()

            If cb_cls_NTC_tipo_pal.Items.Count > 0 Then
                If MAT1_EC_cls_tipoCls_pal < 0 OrElse MAT1_EC_cls_tipoCls_pal > cb_cls_NTC_tipo_pal.Items.Count - 1 Then
                    MAT1_EC_cls_tipoCls_pal = 0
                End If
                cb_cls_NTC_tipo_pal.SelectedIndex = MAT1_EC_cls_tipoCls_pal
            End If


            ' *************
            ' Acciaio barre
            ' **************

            cb_acc_NTC_tipo.BeginUpdate()
            cb_acc_NTC_tipo.Items.Clear()

            ' The bar classes come from the ClasseBar enumeration of NorEC2p1v2010, and their
            ' names come from BarNome.
            t_bar = [Enum].GetValues(GetType(MideVan.NorEC2p1v2010.ClasseBar))

            For j = 0 To t_bar.Length - 1

                Dim cod As MideVan.NorEC2p1v2010.ClasseBar = t_bar.GetValue(j)

                If cod = NorEC2p1v2010.ClasseBar.Personalizzato Then
                    cb_acc_NTC_tipo.Items.Add(lin_txt_("Personalizzato", "Custom", "Autre", g_dp.CodiceLingua))
                Else
                    cb_acc_NTC_tipo.Items.Add(NorEC2p1v2010.BarNome(cod))
                End If

            Next

            cb_acc_NTC_tipo.EndUpdate()

            If cb_acc_NTC_tipo.Items.Count > 0 Then
                If MAT1_EC_acc_tipoAcc < 0 OrElse MAT1_EC_acc_tipoAcc > cb_acc_NTC_tipo.Items.Count - 1 Then
                    MAT1_EC_acc_tipoAcc = 0
                End If
                cb_acc_NTC_tipo.SelectedIndex = MAT1_EC_acc_tipoAcc
            End If

            ' *************
            ' Acciaio profilati
            ' **************

            cb_acp_NTC_tipo.BeginUpdate()
            cb_acp_NTC_tipo.Items.Clear()

            ' The profile steels come from a different module, NorEC3p1v2009, with its own
            ' Personalizzato member and AccNome for names.
            t_aci = [Enum].GetValues(GetType(MideVan.NorEC3p1v2009.ClasseAcc))

            For l = 0 To t_aci.Length - 1

                Dim cod As MideVan.NorEC3p1v2009.ClasseAcc = t_aci.GetValue(l)

                If cod = NorEC3p1v2009.ClasseAcc.Personalizzato Then
                    cb_acp_NTC_tipo.Items.Add(lin_txt_("Personalizzato", "Custom", "Autre", g_dp.CodiceLingua))
                Else
                    cb_acp_NTC_tipo.Items.Add(NorEC3p1v2009.AccNome(cod))
                End If

            Next

            cb_acp_NTC_tipo.EndUpdate()

            If cb_acp_NTC_tipo.Items.Count > 0 Then
                If MAT1_EC_acp_tipoAcc < 0 OrElse MAT1_EC_acp_tipoAcc > cb_acp_NTC_tipo.Items.Count - 1 Then
                    MAT1_EC_acp_tipoAcc = 0
                End If
                cb_acp_NTC_tipo.SelectedIndex = MAT1_EC_acp_tipoAcc
            End If

        Else

            ' ************
            ' Calcestruzzi
            ' ************

            ' calcestruzzo pannello
            cb_cls_NTC_tipo.BeginUpdate()
            cb_cls_NTC_tipo.Items.Clear()
            ' There are 18 NTC concrete entries, at positions 0 to 17. ConvertiIndiceClsANTC maps
            ' each position to a class, and MAT1_NTC_cls_tipoCls stores the position, not the enum
            ' value.
            For j = 0 To 17
                Dim ocls As MideVan.NorNTC17gen18.ClasseCLS = Module1.ConvertiIndiceClsANTC(j)
                If ocls = NorNTC17gen18.ClasseCLS.Personalizzato Then
                    cb_cls_NTC_tipo.Items.Add(lin_txt_("Personalizzato", "Custom", "Autre", g_dp.CodiceLingua))
                ElseIf ocls = NorNTC17gen18.ClasseCLS.fckLeggero_6 OrElse ocls = NorNTC17gen18.ClasseCLS.fckLeggero_7 Then
                    cb_cls_NTC_tipo.Items.Add(MideVan.NorNTC17gen18.ClsNome(ocls) & "*")
                Else
                    cb_cls_NTC_tipo.Items.Add(MideVan.NorNTC17gen18.ClsNome(ocls))
                End If
            Next
            cb_cls_NTC_tipo.EndUpdate()

            If cb_cls_NTC_tipo.Items.Count > 0 Then
                ' With 18 items the valid range is 0 to 17, so a stored 18 or -1 becomes 0 here.
                If MAT1_NTC_cls_tipoCls < 0 OrElse MAT1_NTC_cls_tipoCls > cb_cls_NTC_tipo.Items.Count - 1 Then
                    MAT1_NTC_cls_tipoCls = 0
                End If
                cb_cls_NTC_tipo.SelectedIndex = MAT1_NTC_cls_tipoCls
            End If

            ' calcestruzzo fondazione
            cb_cls_NTC_tipo_fnd.BeginUpdate()
            cb_cls_NTC_tipo_fnd.Items.Clear()
            ' The foundation concrete list is identical to the panel list, but its selection is
            ' kept in MAT1_NTC_cls_tipoCls_fnd.
            For j = 0 To 17
                Dim ocls As MideVan.NorNTC17gen18.ClasseCLS = Module1.ConvertiIndiceClsANTC(j)
                If ocls = NorNTC17gen18.ClasseCLS.Personalizzato Then
                    cb_cls_NTC_tipo_fnd.Items.Add(lin_txt_("Personalizzato", "Custom", "Autre", g_dp.CodiceLingua))
                ElseIf ocls = NorNTC17gen18.ClasseCLS.fckLeggero_6 OrElse ocls = NorNTC17gen18.ClasseCLS.fckLeggero_7 Then
                    cb_cls_NTC_tipo_fnd.Items.Add(MideVan.NorNTC17gen18.ClsNome(ocls) & "*")
                Else
                    cb_cls_NTC_tipo_fnd.Items.Add(MideVan.NorNTC17gen18.ClsNome(ocls))
                End If
            Next
            cb_cls_NTC_tipo_fnd.EndUpdate()

            If cb_cls_NTC_tipo_fnd.Items.Count > 0 Then
                If MAT1_NTC_cls_tipoCls_fnd < 0 OrElse MAT1_NTC_cls_tipoCls_fnd > cb_cls_NTC_tipo_fnd.Items.Count - 1 Then
                    MAT1_NTC_cls_tipoCls_fnd = 0
                End If
                cb_cls_NTC_tipo_fnd.SelectedIndex = MAT1_NTC_cls_tipoCls_fnd
            End If

            ' calcestruzzo palificata
            cb_cls_NTC_tipo_pal.BeginUpdate()
            cb_cls_NTC_tipo_pal.Items.Clear()
            ' The pile list is built the same way, and its selection is kept in
            ' MAT1_NTC_cls_tipoCls_pal.
            For j = 0 To 17
                Dim ocls As MideVan.NorNTC17gen18.ClasseCLS = Module1.ConvertiIndiceClsANTC(j)
                If ocls = NorNTC17gen18.ClasseCLS.Personalizzato Then
                    cb_cls_NTC_tipo_pal.Items.Add(lin_txt_("Personalizzato", "Custom", "Autre", g_dp.CodiceLingua))
                ElseIf ocls = NorNTC17gen18.ClasseCLS.fckLeggero_6 OrElse ocls = NorNTC17gen18.ClasseCLS.fckLeggero_7 Then
                    cb_cls_NTC_tipo_pal.Items.Add(MideVan.NorNTC17gen18.ClsNome(ocls) & "*")
                Else
                    cb_cls_NTC_tipo_pal.Items.Add(MideVan.NorNTC17gen18.ClsNome(ocls))
                End If
            Next
            cb_cls_NTC_tipo_pal.EndUpdate()

            If cb_cls_NTC_tipo_pal.Items.Count > 0 Then
                If MAT1_NTC_cls_tipoCls_pal < 0 OrElse MAT1_NTC_cls_tipoCls_pal > cb_cls_NTC_tipo_pal.Items.Count - 1 Then
                    MAT1_NTC_cls_tipoCls_pal = 0
                End If
                cb_cls_NTC_tipo_pal.SelectedIndex = MAT1_NTC_cls_tipoCls_pal
            End If

            ' Acciaio barre
            cb_acc_NTC_tipo.BeginUpdate()
            cb_acc_NTC_tipo.Items.Clear()
            ' There are three bar entries, at positions 0 to 2, mapped through
            ' ConvertiIndiceBarreANTC, so MAT1_NTC_acc_tipoAcc must fall in 0 to 2 or it is reset.
            For j = 0 To 2
                Dim ocls As MideVan.NorNTC17gen18.ClasseBar = Module1.ConvertiIndiceBarreANTC(j)
                If ocls = NorNTC17gen18.ClasseBar.Personalizzato Then
                    cb_acc_NTC_tipo.Items.Add(lin_txt_("Personalizzato", "Custom", "Autre", g_dp.CodiceLingua))
                Else
                    cb_acc_NTC_tipo.Items.Add(MideVan.NorNTC17gen18.BarNome(ocls))
                End If
            Next
            cb_acc_NTC_tipo.EndUpdate()

            If cb_acc_NTC_tipo.Items.Count > 0 Then
                If MAT1_NTC_acc_tipoAcc < 0 OrElse MAT1_NTC_acc_tipoAcc > cb_acc_NTC_tipo.Items.Count - 1 Then
                    MAT1_NTC_acc_tipoAcc = 0
                End If
                cb_acc_NTC_tipo.SelectedIndex = MAT1_NTC_acc_tipoAcc
            End If

            ' Acciai profilati
            cb_acp_NTC_tipo.BeginUpdate()
            cb_acp_NTC_tipo.Items.Clear()
            ' There are eight profile-steel entries, at positions 0 to 7, mapped through
            ' ConvertiIndiceAcciaioANTC.
            For j = 0 To 7
                Dim ocls As MideVan.NorNTC17gen18.ClasseAcc = Module1.ConvertiIndiceAcciaioANTC(j)
                If ocls = NorNTC17gen18.ClasseAcc.Personalizzato Then
                    cb_acp_NTC_tipo.Items.Add(lin_txt_("Personalizzato", "Custom", "Autre", g_dp.CodiceLingua))
                Else
                    cb_acp_NTC_tipo.Items.Add(MideVan.NorNTC17gen18.AccNome(ocls))
                End If
            Next
            cb_acp_NTC_tipo.EndUpdate()

            If cb_acp_NTC_tipo.Items.Count > 0 Then
                If MAT1_NTC_acp_tipoAcc < 0 OrElse MAT1_NTC_acp_tipoAcc > cb_acp_NTC_tipo.Items.Count - 1 Then
                    MAT1_NTC_acp_tipoAcc = 0
                End If
                cb_acp_NTC_tipo.SelectedIndex = MAT1_NTC_acp_tipoAcc
            End If

        End If

        ' *************
        ' combo condizione ambientale
        ' **************

        ' Fondo : per fondazioni e palificate
        ' Fuori : per pannello fuori terra 
        ' Vicino : per fondazione / pannello lato vicino 
        cb_cond_amb_fm.BeginUpdate()
        ' All three condition combos get the same three items in the same order: ordinario,
        ' aggressivo, molto_aggressivo. Each item's text is localized by lin_txt_ from the
        ' Cond_Amb value.
        cb_cond_amb_fm.Items.Clear()
        cb_cond_amb_fm.Items.Add(lin_txt_(Cond_Amb.ordinario, g_dp.CodiceLingua))
        cb_cond_amb_fm.Items.Add(lin_txt_(Cond_Amb.aggressivo, g_dp.CodiceLingua))
        cb_cond_amb_fm.Items.Add(lin_txt_(Cond_Amb.molto_aggressivo, g_dp.CodiceLingua))
        cb_cond_amb_fm.EndUpdate()

        If cb_cond_amb_fm.Items.Count > 0 Then
            If NOR_nor = NormativaUsata.EC Then
                ' The stored condition is used directly as the combo position through CInt, so its
                ' integer value must match the order in which the items were added above. Unlike
                ' the material combos, there is no range clamp here.
                cb_cond_amb_fm.SelectedIndex = CInt(MAT1_EC_gen_CondAmb_fm)
            Else
                cb_cond_amb_fm.SelectedIndex = CInt(MAT1_NTC_gen_CondAmb_fm)
            End If
        End If

        ' The second condition combo is filled the same way and is restored from the _fv setting
        ' of the active standard.
        cb_cond_amb_fv.BeginUpdate()
        cb_cond_amb_fv.Items.Clear()
        cb_cond_amb_fv.Items.Add(lin_txt_(Cond_Amb.ordinario, g_dp.CodiceLingua))
        cb_cond_amb_fv.Items.Add(lin_txt_(Cond_Amb.aggressivo, g_dp.CodiceLingua))
        cb_cond_amb_fv.Items.Add(lin_txt_(Cond_Amb.molto_aggressivo, g_dp.CodiceLingua))
        cb_cond_amb_fv.EndUpdate()

        If cb_cond_amb_fv.Items.Count > 0 Then
            If NOR_nor = NormativaUsata.EC Then
                cb_cond_amb_fv.SelectedIndex = CInt(MAT1_EC_gen_CondAmb_fv)
            Else
                cb_cond_amb_fv.SelectedIndex = CInt(MAT1_NTC_gen_CondAmb_fv)
            End If
        End If

        ' The third condition combo is filled the same way and is restored from the _fo setting.
        cb_cond_amb_fo.BeginUpdate()
        cb_cond_amb_fo.Items.Clear()
        cb_cond_amb_fo.Items.Add(lin_txt_(Cond_Amb.ordinario, g_dp.CodiceLingua))
        cb_cond_amb_fo.Items.Add(lin_txt_(Cond_Amb.aggressivo, g_dp.CodiceLingua))
        cb_cond_amb_fo.Items.Add(lin_txt_(Cond_Amb.molto_aggressivo, g_dp.CodiceLingua))
        cb_cond_amb_fo.EndUpdate()

        If cb_cond_amb_fo.Items.Count > 0 Then
            If NOR_nor = NormativaUsata.EC Then
                cb_cond_amb_fo.SelectedIndex = CInt(MAT1_EC_gen_CondAmb_fo)
            Else
                cb_cond_amb_fo.SelectedIndex = CInt(MAT1_NTC_gen_CondAmb_fo)
            End If
        End If

        ' agggiorno controlli
        AggiornaControlli()
        ' The three refreshes run only after every combo has its final selection, still under
        ' m_eventoff, and they follow the panel, foundation, pile order used in every call site in
        ' this file.
        AggiornaControlli_fnd()
        AggiornaControlli_pal()

        ' From here on, user changes reach the handlers that test m_eventoff.
        m_eventoff = False


    End Sub

    ''' <summary>
    ''' Runs when the first wall-type radio button changes state, and switches the wall to type
    ''' a_ca.
    ''' </summary>
    Private Sub c_esg1_tipo_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_esg1_tipo_0.CheckedChanged
        ' This early return means a programmatic check, such as the masonry handler re-checking
        ' this button after a refusal, neither reassigns ESG1_tipo nor refreshes.
        If m_eventoff Then Return
        ' CheckedChanged fires both when the button is checked and when it is unchecked; only the
        ' checked state acts.
        If c_esg1_tipo_0.Checked Then
            ESG1_tipo = Tipo_Muro.a_ca
            ' The flag is raised around the refresh, so control changes made by the refresh do not
            ' re-enter these handlers.
            m_eventoff = True
            AggiornaControlli()
            AggiornaControlli_fnd()
            AggiornaControlli_pal()
            m_eventoff = False
        End If
    End Sub

    ''' <summary>
    ''' Switches the wall to masonry only after the user confirms, because the switch clears several
    ''' dependent options.
    ''' </summary>
    Private Sub c_esg1_tipo_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_esg1_tipo_1.CheckedChanged
        If m_eventoff Then Return
        If c_esg1_tipo_1.Checked Then

            Dim str As String = String.Empty

            ' String.Compare with ignoreCase True picks the language: "en" gives English, "fr"
            ' gives French, and any other code, including empty, gives Italian.
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                str = "Note: This choice will disable the reinforcements, the piles, "
                str += Environment.NewLine
                str += "and the key that may be present."
                str += Environment.NewLine
                str += "Do you want to continue?"
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                str = "Remarque: Ce choix désactive les armatures, les pieux, "
                str += Environment.NewLine
                str += "et la bêche éventuellement présente."
                str += Environment.NewLine
                str += "Voulez-vous continuer?"
            Else
                str = "Attenzione: questa scelta disattiverà le armature, i pali, "
                str += Environment.NewLine
                str += "ed il dente eventualmente presenti."
                str += Environment.NewLine
                str += "Si desidera proseguire?"
            End If


            Dim res As DialogResult

            ' A Yes/No box titled with g_dp.TitoloProg, so No cancels the whole change.
            res = MessageBox.Show(str, g_dp.TitoloProg, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)

            ' On No, ESG1_tipo has not yet changed and still holds the previous type, so it picks
            ' the radio button to restore: a_fusmur_fonca re-checks the third button and anything
            ' else re-checks the first. m_eventoff makes the re-checked button's handler return at
            ' once.
            If res = Windows.Forms.DialogResult.No Then

                m_eventoff = True
                If ESG1_tipo = Tipo_Muro.a_fusmur_fonca Then
                    c_esg1_tipo_2.Checked = True
                Else
                    c_esg1_tipo_0.Checked = True
                End If
                m_eventoff = False

                Return

            End If

            ' On Yes, the count is zeroed and the reinforcement, pile, key and related switches
            ' are set False before the wall type changes.
            fe1_nrofor = 0

            ESG1_dent_si = False
            ESG1_pali_si = False
            fe_stf_si = False
            fe_stf_intcls_si = False
            fe_atf_si = False
            fe_armF_anccos_si = False
            fe_armT_si = False
            ESG1_magr_si = False

            ' Only the foundation and pile usage flags of the active standard are cleared, and
            ' those stored for the other standard are left as they are.
            If NOR_nor = NormativaUsata.EC Then
                MAT1_EC_cls_usa_fnd = False
                MAT1_EC_cls_usa_pal = False
            Else
                MAT1_NTC_cls_usa_fnd = False
                MAT1_NTC_cls_usa_pal = False
            End If

            ' ESG1_tipo is already a_muratura when ImpostaFondazione runs and when the three
            ' refreshes below read the state.
            ESG1_tipo = Tipo_Muro.a_muratura

            ' imposta fondazione
            Call ImpostaFondazione()

            ' This is the same guarded refresh as the first wall-type handler, with m_eventoff
            ' raised around it.
            m_eventoff = True
            AggiornaControlli()
            AggiornaControlli_fnd()
            AggiornaControlli_pal()
            m_eventoff = False

        End If
    End Sub

End Class
