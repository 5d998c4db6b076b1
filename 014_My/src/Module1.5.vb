' Writes the current pillar's identification, input data, reinforcement, analysis results and
' check results to a text file as a long sequence of labeled values, one SalvaDatoFile call per
' value. All data come from module-level state (p3d, pi2_, pi3, po1_, po2_, fse, fT1, sn and
' similar arrays) filled elsewhere; only the local reinforcement, stirrup and node values are
' computed during the save by helper routines. Every variable-length block writes its count before
' its items, so code that reads the file back must follow exactly this order and use each stored
' count to size its loops. The caller learns the outcome through ritorno, and on success the main
' form title is updated with the saved file name.
Imports p_genPar.GesDym.p3d
Imports p_gest.gest.Gestionale
Imports p_leggi3D.Leggi1
Imports p_calsez
Imports VarBan

Partial Module Module1
    ''' <summary>
    ''' Saves to nomout and sets ritorno to 1 on success or 0 on failure; nomrel and nomdis are
    ''' optional report and drawing file names, and the placeholder defaults are written when the
    ''' caller omits them.
    ''' </summary>
    Public Sub salvafile(ByVal nomout As String, ByRef ritorno As Integer, Optional ByVal nomrel As String = "Relaz_Non_Presente", Optional ByVal nomdis As String = "Esec_Non_Presente")
        Dim elm As Integer
        Dim nn As Integer
        Dim nv As Integer
        Dim pp As Double
        Dim tm As Double
        Dim stid As String
        ' azposiz and dz are declared without bounds here and sized by the ReDim below, so all
        ' four arrays have indices 0 to 4 when passed to sierc2_rett_datiferrilong; only indices 0
        ' to 3 are written out.
        Dim azposiz(), ayposiz(4), dz(), dy(4) As Double
        ReDim azposiz(4), dz(4)
        ' Set before the Try, so the only path that changes it back is the Catch; a caller testing
        ' for 1 sees success only when every write completed.
        ritorno = 1
        Dim diamBraccioLab, diamBraccioLz, diamLab As Double
        Dim numferLz, numferLab As Integer
        Dim passofuoriZC, passoinZC, passoNodo As Double
        Dim aswY, aswZ, passoStaffeNodo As Double
        ' Any exception, from the writer or from the helper routines called during the save, ends
        ' the save and lands in the Catch.
        Try
            ' The StreamWriter creates the file or overwrites an existing one; the Using block
            ' disposes it on both normal exit and exception.
            Using sw As New System.IO.StreamWriter(nomout)
                ' The header line comes first and identifies the content as a pillar file, so it
                ' must stay the first line written.
                sw.WriteLine(varieGest_cond.vg4_salvaFilePrimaRiga_("file_pilastro", "non_presente", 1))
                ' ID_ele = -1 marks an element with no identifier; a text placeholder is stored
                ' instead of the number.
                If (p3d.ID_ele = -1) Then
                    stid = "Non_Presente"
                Else
                    ' The numeric identifier is converted to String implicitly by the assignment.
                    stid = p3d.ID_ele
                End If
                ' Labels are built by appending Str() values, and Str puts a leading space before
                ' non-negative numbers: "NomeAstaIni_piano" & Str(0) gives "NomeAstaIni_piano 0",
                ' and "luncri_ast" & Str(1) & Str(0) gives "luncri_ast 1 0". A reader must rebuild
                ' the labels the same way.
                VarieBanali.SalvaDatoFile(sw, stid, "ID_Elemento", "")
                VarieBanali.SalvaDatoFile(sw, VarieBanali.dataSalvataggio_(), "dataSalvataggio", "")
                ' Only the file name without its path is stored, so the file does not depend on
                ' the folder it was saved in.
                VarieBanali.SalvaDatoFile(sw, VarieBanali.nomefilesenzapath_(nomrel), "Nome_Relazione", "")
                VarieBanali.SalvaDatoFile(sw, VarieBanali.nomefilesenzapath_(nomdis), "Nome_Esecutivo", "")
                VarieBanali.SalvaDatoFile(sw, rl1_verificato, "Risultato_Verifica", "")
                VarieBanali.SalvaDatoFile(sw, gn1_calcAssente, "risultatiPresenti", "")
                ' Str() is used here, so a non-negative value is stored with a leading space, for
                ' example " 2".
                VarieBanali.SalvaDatoFile(sw, Str(nr1_zonasismica), "ZonaSismicaPilastro", "")
                VarieBanali.SalvaDatoFile(sw, Str(nr1_duttilita), "DuttilitaPilastro", "")
                VarieBanali.SalvaDatoFile(sw, Str(nr1_metInstabilita), "metodoRigNominale", "")
                VarieBanali.SalvaDatoFile(sw, p3d.despil, "DescrizionePilastro", "")
                VarieBanali.SalvaDatoFile(sw, pi2_nroast, "nroast", "")
                ' The checkbox state on the main form is stored as an integer made from the
                ' Boolean.
                VarieBanali.SalvaDatoFile(sw, CStr(VarieBanali.InteroDaBooleano_(Principale.tabellaRisultati_c.Checked)), "Tabella_Risultati", "")
                ' One block per member: names of the bottom and top members, then the start node
                ' taken from row 0 of nomndo at the bottom member's index and the end node from
                ' row 1 at the top member's index.
                For elm = 0 To pi2_nroast - 1
                    VarieBanali.SalvaDatoFile(sw, p3d.nomatabassa_(elm), "NomeAstaIni_piano" & Str(elm), "")
                    VarieBanali.SalvaDatoFile(sw, p3d.nomataalta_(elm), "NomeAstaFin_piano" & Str(elm), "")
                    VarieBanali.SalvaDatoFile(sw, p3d.nomndo(0, p3d.punatabassa_(elm)), "NomeNodoIni_piano" & Str(elm), "")
                    VarieBanali.SalvaDatoFile(sw, p3d.nomndo(1, p3d.punataalta_(elm)), "NomeNodoFin_piano" & Str(elm), "")
                Next elm

                ' Per the labels, the second argument of po2_RultMinimo_ selects the bottom (0) or
                ' top (2) section, the third the negative (0) or positive (1) sign and the fourth
                ' the y (0) or z (1) moment; eight values per member.
                For elm = 0 To pi2_nroast - 1
                    VarieBanali.SalvaDatoFile(sw, po2_RultMinimo_(elm, 0, 0, 0, 0), "MryNegMinBasso_piano" & Str(elm), "")
                    VarieBanali.SalvaDatoFile(sw, po2_RultMinimo_(elm, 0, 1, 0, 0), "MryPosMinBasso_piano" & Str(elm), "")
                    VarieBanali.SalvaDatoFile(sw, po2_RultMinimo_(elm, 0, 0, 1, 0), "MrzNegMinBasso_piano" & Str(elm), "")
                    VarieBanali.SalvaDatoFile(sw, po2_RultMinimo_(elm, 0, 1, 1, 0), "MrzPosMinBasso_piano" & Str(elm), "")
                    VarieBanali.SalvaDatoFile(sw, po2_RultMinimo_(elm, 2, 0, 0, 0), "MryNegMinAlto_piano" & Str(elm), "")
                    VarieBanali.SalvaDatoFile(sw, po2_RultMinimo_(elm, 2, 1, 0, 0), "MryPosMinAlto_piano" & Str(elm), "")
                    VarieBanali.SalvaDatoFile(sw, po2_RultMinimo_(elm, 2, 0, 1, 0), "MrzNegMinAlto_piano" & Str(elm), "")
                    VarieBanali.SalvaDatoFile(sw, po2_RultMinimo_(elm, 2, 1, 1, 0), "MrzPosMinAlto_piano" & Str(elm), "")
                Next elm
                For elm = 0 To pi2_nroast - 1
                    VarieBanali.SalvaDatoFile(sw, fer_rapportoArmaturaSezione_(elm), "RapportoArmaturaSezione_ast" & Str(elm), "")
                Next elm
                ' Per-member geometry and reinforcement; the inner loops have fixed sizes (2 and
                ' 3) except the bar loop, whose size is the nroFer written just before it.
                For elm = 0 To pi2_nroast - 1
                    VarieBanali.SalvaDatoFile(sw, pi2_lunast(elm), "lunast_ast" & Str(elm), "")
                    VarieBanali.SalvaDatoFile(sw, pi2_lp_ger(elm), "lp_ger_ast" & Str(elm), "")
                    VarieBanali.SalvaDatoFile(sw, pi2_lp_man(elm), "lp_ger_man" & Str(elm), "")
                    For nn = 0 To 1
                        VarieBanali.SalvaDatoFile(sw, pi2_luncri(elm, nn), "luncri_ast" & Str(elm) & Str(nn), "")
                    Next nn
                    VarieBanali.SalvaDatoFile(sw, pi2_punsez(elm), "punsez_ast" & Str(elm), "")
                    VarieBanali.SalvaDatoFile(sw, pi2_punins(elm), "punins_ast" & Str(elm), "")
                    VarieBanali.SalvaDatoFile(sw, fse(elm).nroFer, "fse_nrofer_ast" & Str(elm), "")
                    ' With nroFer = 0 this loop is skipped and the member has only its bar count;
                    ' a reader must stop at the same count.
                    For nn = 0 To fse(elm).nroFer - 1
                        VarieBanali.SalvaDatoFile(sw, fse(elm).Zfer(nn), "fse_Zfer_ast" & Str(elm) & Str(nn), "")
                        VarieBanali.SalvaDatoFile(sw, fse(elm).Yfer(nn), "fse_Yfer_ast" & Str(elm) & Str(nn), "")
                        VarieBanali.SalvaDatoFile(sw, fse(elm).Dfer(nn), "fse_Dfer_ast" & Str(elm) & Str(nn), "")
                        VarieBanali.SalvaDatoFile(sw, fse(elm).idfe(nn), "fse_idfe_ast" & Str(elm) & Str(nn), "")
                    Next
                    ' Three stirrup entries per member, indices 0 to 2, each with pointer,
                    ' diameter and spacing.
                    For nn = 0 To 2
                        VarieBanali.SalvaDatoFile(sw, pi2_punStT(elm, nn), "punStT_ast" & Str(elm) & Str(nn), "")
                        VarieBanali.SalvaDatoFile(sw, pi2_diaStC(elm, nn), "diaStC_ast" & Str(elm) & Str(nn), "")
                        VarieBanali.SalvaDatoFile(sw, pi2_pasStC(elm, nn), "pasStC_ast" & Str(elm) & Str(nn), "")
                    Next nn
                Next elm
                ' Count of stirrup sets, written before the sets so the reader can size the loop
                ' that follows.
                VarieBanali.SalvaDatoFile(sw, Str(pi2_nroStT), "nroStT", "")
                ' Three nesting levels: stirrup set, piece, vertex; each level is bounded by a
                ' count stored just before it (nroPzz, then nroVeS of that piece).
                For elm = 0 To pi2_nroStT - 1
                    VarieBanali.SalvaDatoFile(sw, fT1(elm).man_attivo, "fT1_man_attivo_stt" & Str(elm), "")
                    VarieBanali.SalvaDatoFile(sw, fT1(elm).man_braY, "fT1_man_braY_stt" & Str(elm), "")
                    VarieBanali.SalvaDatoFile(sw, fT1(elm).man_braZ, "fT1_man_braZ_stt" & Str(elm), "")
                    VarieBanali.SalvaDatoFile(sw, fT1(elm).nroPzz, "fT1_nroPzz_stt" & Str(elm), "")
                    For nn = 0 To fT1(elm).nroPzz - 1
                        VarieBanali.SalvaDatoFile(sw, fT1(elm).Dstf(nn), "fT1_Dstf_ast_pzz" & Str(elm) & Str(nn), "")
                        VarieBanali.SalvaDatoFile(sw, fT1(elm).tipPez(nn), "fT1_tipPez_ast_pzz" & Str(elm) & Str(nn), "")
                        VarieBanali.SalvaDatoFile(sw, fT1(elm).nroVeS(nn), "fT1_nroVeS_ast_pzz" & Str(elm) & Str(nn), "")
                        For nv = 0 To fT1(elm).nroVeS(nn) - 1
                            ' With elm = 1, nn = 0 and nv = 2 the label is "fT1_Zstf_ast_pzz_ves 1
                            ' 0 2".
                            VarieBanali.SalvaDatoFile(sw, fT1(elm).Zstf(nn, nv), "fT1_Zstf_ast_pzz_ves" & Str(elm) & Str(nn) & Str(nv), "")
                            VarieBanali.SalvaDatoFile(sw, fT1(elm).Ystf(nn, nv), "fT1_Ystf_ast_pzz_ves" & Str(elm) & Str(nn) & Str(nv), "")
                            VarieBanali.SalvaDatoFile(sw, fT1(elm).Rstf(nn, nv), "fT1_Rstf_ast_pzz_ves" & Str(elm) & Str(nn) & Str(nv), "")
                        Next nv
                    Next nn
                Next elm
                ' For each member and position 0 and 1, stores the case pointer, subcase pointer
                ' and value for X and Y displacement; the position-1 pointers are used again below
                ' to pick the forces.
                For elm = 0 To pi2_nroast - 1
                    For nn = 0 To 1
                        VarieBanali.SalvaDatoFile(sw, po1_sponod3d_X_puncas(elm, nn), "sponod3d_X_puncas_ast_pos" & Str(elm) & Str(nn), "")
                        VarieBanali.SalvaDatoFile(sw, po1_sponod3d_X_punses(elm, nn), "sponod3d_X_punses_ast_pos" & Str(elm) & Str(nn), "")
                        VarieBanali.SalvaDatoFile(sw, po1_sponod3d_X_valore(elm, nn), "sponod3d_X_valore_ast_pos" & Str(elm) & Str(nn), "")
                        VarieBanali.SalvaDatoFile(sw, po1_sponod3d_Y_puncas(elm, nn), "sponod3d_Y_puncas_ast_pos" & Str(elm) & Str(nn), "")
                        VarieBanali.SalvaDatoFile(sw, po1_sponod3d_Y_punses(elm, nn), "sponod3d_Y_punses_ast_pos" & Str(elm) & Str(nn), "")
                        VarieBanali.SalvaDatoFile(sw, po1_sponod3d_Y_valore(elm, nn), "sponod3d_Y_valore_ast_pos" & Str(elm) & Str(nn), "")
                    Next nn
                Next elm
                ' The section of each member is found through its pointer pi2_punsez(elm) into
                ' pi3; the stored type string decides how many entries follow, so a reader must
                ' branch on sierc_tiposezione in the same way.
                For elm = 0 To pi2_nroast - 1
                    ' Exact, case-sensitive comparison with the upper-case name; any other
                    ' spelling falls to the generic branch.
                    If (pi3(pi2_punsez(elm)).se2_tipo = "RETTANGOLARE") Then
                        VarieBanali.SalvaDatoFile(sw, "rettangolare", "sierc_tiposezione_ast" & Str(elm), "")
                        VarieBanali.SalvaDatoFile(sw, pi3(pi2_punsez(elm)).zing_(), "sierc_dimensionelungoz_ast" & Str(elm), "")
                        VarieBanali.SalvaDatoFile(sw, pi3(pi2_punsez(elm)).ying_(), "sierc_dimensionelungoy_ast" & Str(elm), "")
                        ' CLng rounds to the nearest integer with ties to even, so 12.5 is stored
                        ' as 12 and 13.5 as 14.
                        VarieBanali.SalvaDatoFile(sw, CLng(nr2_LuncriSIS_(elm)), "sierc_lunghezzazonacritica_ast" & Str(elm), "")
                        ' The diameters and the four position and diameter arrays written next are
                        ' read from the variables passed here, so they depend on this call filling
                        ' them for the current member.
                        sierc2_rett_datiferrilong(elm, diamBraccioLz, diamBraccioLab, ayposiz, dy, azposiz, dz)
                        VarieBanali.SalvaDatoFile(sw, fse(elm).nroFer, "sierc_numeroferri_ast" & Str(elm), "")
                        VarieBanali.SalvaDatoFile(sw, diamBraccioLz, "sierc_diametrominimoferri_ast" & Str(elm), "")
                        VarieBanali.SalvaDatoFile(sw, diamBraccioLab, "sierc_diametrbarreangolo_ast" & Str(elm), "")
                        ' Index pairs 0 to 3 of dy and ayposiz, then of dz and azposiz, are
                        ' written alternately; slot 4 of each array is not saved.
                        VarieBanali.SalvaDatoFile(sw, dy(0), "sierc_dY1_ast" & Str(elm), "")
                        VarieBanali.SalvaDatoFile(sw, ayposiz(0), "sierc_Az1_ast" & Str(elm), "")
                        VarieBanali.SalvaDatoFile(sw, dy(1), "sierc_dY2_ast" & Str(elm), "")
                        VarieBanali.SalvaDatoFile(sw, ayposiz(1), "sierc_Az2_ast" & Str(elm), "")
                        VarieBanali.SalvaDatoFile(sw, dy(2), "sierc_dY3_ast" & Str(elm), "")
                        VarieBanali.SalvaDatoFile(sw, ayposiz(2), "sierc_Az3_ast" & Str(elm), "")
                        VarieBanali.SalvaDatoFile(sw, dy(3), "sierc_dY4_ast" & Str(elm), "")
                        VarieBanali.SalvaDatoFile(sw, ayposiz(3), "sierc_Az4_ast" & Str(elm), "")
                        VarieBanali.SalvaDatoFile(sw, dz(0), "sierc_dZ1_ast" & Str(elm), "")
                        VarieBanali.SalvaDatoFile(sw, azposiz(0), "sierc_Ay1_ast" & Str(elm), "")
                        VarieBanali.SalvaDatoFile(sw, dz(1), "sierc_dZ2_ast" & Str(elm), "")
                        VarieBanali.SalvaDatoFile(sw, azposiz(1), "sierc_Ay2_ast" & Str(elm), "")
                        VarieBanali.SalvaDatoFile(sw, dz(2), "sierc_dZ3_ast" & Str(elm), "")
                        VarieBanali.SalvaDatoFile(sw, azposiz(2), "sierc_Ay3_ast" & Str(elm), "")
                        VarieBanali.SalvaDatoFile(sw, dz(3), "sierc_dZ4_ast" & Str(elm), "")
                        VarieBanali.SalvaDatoFile(sw, azposiz(3), "sierc_Ay4_ast" & Str(elm), "")
                        ' Fills the stirrup diameter, leg counts and the three spacings written
                        ' below for the current member.
                        sierc2_rett_datistaffe(elm, diamLab, numferLab, numferLz, passoinZC, passofuoriZC, passoNodo)
                        VarieBanali.SalvaDatoFile(sw, diamLab, "sierc_staffediametrobarre_ast" & Str(elm), "")
                        VarieBanali.SalvaDatoFile(sw, numferLab, "sierc_staffenumerobracciZ_ast" & Str(elm), "")
                        VarieBanali.SalvaDatoFile(sw, numferLz, "sierc_staffenumerobracciY_ast" & Str(elm), "")
                        VarieBanali.SalvaDatoFile(sw, passoinZC, "sierc_staffepassoinZC_ast" & Str(elm), "")
                        VarieBanali.SalvaDatoFile(sw, passofuoriZC, "sierc_staffepassofuoriZC_ast" & Str(elm), "")
                        VarieBanali.SalvaDatoFile(sw, passoNodo, "sierc_staffepassonodo_ast" & Str(elm), "")

                    ElseIf (pi3(pi2_punsez(elm)).se2_tipo = "CIRCOLARE") Then
                        VarieBanali.SalvaDatoFile(sw, "circolare", "sierc_tiposezione_ast" & Str(elm), "")
                        VarieBanali.SalvaDatoFile(sw, pi3(pi2_punsez(elm)).zing_(), "sierc_dimensionelungoz_ast" & Str(elm), "")
                        VarieBanali.SalvaDatoFile(sw, pi3(pi2_punsez(elm)).ying_(), "sierc_dimensionelungoy_ast" & Str(elm), "")

                    Else
                        VarieBanali.SalvaDatoFile(sw, "generica", "sierc_tiposezione_ast" & Str(elm), "")

                    End If
                Next elm

                ' The four displacement values are repeated under the sierc_analisi labels, after
                ' the pointer and value block written earlier.
                For elm = 0 To pi2_nroast - 1
                    VarieBanali.SalvaDatoFile(sw, po1_sponod3d_X_valore(elm, 0), "sierc_analisi_spostamento_prima_sezione_direzione_X3D_ast" & Str(elm), "")
                    VarieBanali.SalvaDatoFile(sw, po1_sponod3d_X_valore(elm, 1), "sierc_analisi_spostamento_seconda_sezione_direzione_X3D_ast" & Str(elm), "")
                    VarieBanali.SalvaDatoFile(sw, po1_sponod3d_Y_valore(elm, 0), "sierc_analisi_spostamento_prima_sezione_direzione_Y3D_ast" & Str(elm), "")
                    VarieBanali.SalvaDatoFile(sw, po1_sponod3d_Y_valore(elm, 1), "sierc_analisi_spostamento_seconda_sezione_direzione_Y3D_ast" & Str(elm), "")
                    ' Position 1 is fixed, so every force below uses the case and subcase pointers
                    ' of the second section.
                    nn = 1
                    ' Or evaluates both sides, so rotpilastro_ is called twice. Only exactly 0 or
                    ' 180 takes the direct mapping; any other value, for example 90 or 270, takes
                    ' the rotated one.
                    If p3d.rotpilastro_() = 0 Or p3d.rotpilastro_() = 180 Then ' SE GLI ASSI LOCALI DEL PILASTRO COINCIDONO CON I GLOBALI
                        ' Components 1 and 2 give the shear and 5 and 4 the moment; the first
                        ' section (0) is used for shear and the last (2) for moment.
                        VarieBanali.SalvaDatoFile(sw, po2_sollecDaCampo_(elm, 0, po1_sponod3d_X_puncas(elm, nn), po1_sponod3d_X_punses(elm, nn), 1, 0, 0, 0), "sierc_analisi_taglio_prima_sezione_direzione_X3D_ast" & Str(elm), "")
                        VarieBanali.SalvaDatoFile(sw, po2_sollecDaCampo_(elm, 0, po1_sponod3d_Y_puncas(elm, nn), po1_sponod3d_Y_punses(elm, nn), 2, 0, 0, 0), "sierc_analisi_taglio_prima_sezione_direzione_Y3D_ast" & Str(elm), "")
                        VarieBanali.SalvaDatoFile(sw, po2_sollecDaCampo_(elm, 2, po1_sponod3d_X_puncas(elm, nn), po1_sponod3d_X_punses(elm, nn), 5, 0, 0, 0), "sierc_analisi_momento_seconda_sezione_direzione_X3D_ast" & Str(elm), "")
                        VarieBanali.SalvaDatoFile(sw, po2_sollecDaCampo_(elm, 2, po1_sponod3d_Y_puncas(elm, nn), po1_sponod3d_Y_punses(elm, nn), 4, 0, 0, 0), "sierc_analisi_momento_seconda_sezione_direzione_Y3D_ast" & Str(elm), "")
                    Else ' SE GLI ASSI GLOBALI SONO RUOTATI RISPETTO AGLI ASSI LOCALI DEL PILASTRO
                        ' In the rotated case the components swap: X shear is minus component 2, Y
                        ' shear is component 1, X moment is component 4 and Y moment is minus
                        ' component 5.
                        VarieBanali.SalvaDatoFile(sw, -po2_sollecDaCampo_(elm, 0, po1_sponod3d_X_puncas(elm, nn), po1_sponod3d_X_punses(elm, nn), 2, 0, 0, 0), "sierc_analisi_taglio_prima_sezione_direzione_X3D_ast" & Str(elm), "")
                        VarieBanali.SalvaDatoFile(sw, po2_sollecDaCampo_(elm, 0, po1_sponod3d_Y_puncas(elm, nn), po1_sponod3d_Y_punses(elm, nn), 1, 0, 0, 0), "sierc_analisi_taglio_prima_sezione_direzione_Y3D_ast" & Str(elm), "")
                        VarieBanali.SalvaDatoFile(sw, po2_sollecDaCampo_(elm, 2, po1_sponod3d_X_puncas(elm, nn), po1_sponod3d_X_punses(elm, nn), 4, 0, 0, 0), "sierc_analisi_momento_seconda_sezione_direzione_X3D_ast" & Str(elm), "")
                        VarieBanali.SalvaDatoFile(sw, -po2_sollecDaCampo_(elm, 2, po1_sponod3d_Y_puncas(elm, nn), po1_sponod3d_Y_punses(elm, nn), 5, 0, 0, 0), "sierc_analisi_momento_seconda_sezione_direzione_Y3D_ast" & Str(elm), "")
                    End If
                    ' Average of the maximum and minimum of component 0 for the X case, then the
                    ' same for the Y case, then the mean of the two. Example: X gives -100 and
                    ' -300, so -200; Y gives -200 and -280, so -240; the stored value is -220.
                    pp = (po2_sollecMaxAsta_(elm, po1_sponod3d_X_puncas(elm, nn), 0) + po2_sollecMinAsta_(elm, po1_sponod3d_X_puncas(elm, nn), 0)) / 2
                    tm = (po2_sollecMaxAsta_(elm, po1_sponod3d_Y_puncas(elm, nn), 0) + po2_sollecMinAsta_(elm, po1_sponod3d_Y_puncas(elm, nn), 0)) / 2
                    pp = (pp + tm) / 2

                    VarieBanali.SalvaDatoFile(sw, pp, "sierc_analisi_azioneassiale_ast" & Str(elm), "")
                Next elm
                ' Design yield strength from the material object mt1, written once for all
                ' members.
                VarieBanali.SalvaDatoFile(sw, mt1.m82_fyd_(), "vernodo_fywd", "")
                For elm = 0 To pi2_nroast - 1
                    ' Fills the node stirrup spacing and the two stirrup areas written just after,
                    ' for the current member.
                    verifica_nodo_datistaffe(elm, passoStaffeNodo, aswZ, aswY)
                    VarieBanali.SalvaDatoFile(sw, passoStaffeNodo, "vernodo_staffepassonodo_ast" & Str(elm), "")
                    VarieBanali.SalvaDatoFile(sw, aswZ, "vernodo_aswZ_ast" & Str(elm), "")
                    VarieBanali.SalvaDatoFile(sw, aswY, "vernodo_aswY_ast" & Str(elm), "")
                    ' pp is reused here: the axial value averaged above was already written, and
                    ' this call overwrites pp with the node value for this member.
                    verifica_nodo_nud(elm, pp)
                    VarieBanali.SalvaDatoFile(sw, pp, "vernodo_nud_ast" & Str(elm), "")
                    ' pp is reused again for the two minimum shear moduli, with the same arguments
                    ' for the Tz and Ty functions.
                    pp = po2_Tz_Min_modulo_BaseSLU_(elm, 0, 1, 0)
                    VarieBanali.SalvaDatoFile(sw, pp, "vernodo_tzminbase_modulo_ast" & Str(elm), "")
                    pp = po2_Ty_Min_modulo_BaseSLU_(elm, 0, 1, 0)
                    VarieBanali.SalvaDatoFile(sw, pp, "vernodo_tyminbase_modulo_ast" & Str(elm), "")
                Next elm
                ' A single value, written before the per-member offsets.
                VarieBanali.SalvaDatoFile(sw, pi2_punanc, "punanc", "")
                For elm = 0 To pi2_nroast - 1
                    VarieBanali.SalvaDatoFile(sw, pi2_DZanc(elm), "DZanc_stt" & Str(elm), "")
                    VarieBanali.SalvaDatoFile(sw, pi2_DYanc(elm), "DYanc_stt" & Str(elm), "")

                Next elm
                ' Loop bound differs from the other per-member loops: it runs from 0 to
                ' pi2_nroast, and a reader has to use the same bounds.
                For elm = 0 To pi2_nroast
                    VarieBanali.SalvaDatoFile(sw, pi2_psetra(elm), "psetra_stt" & Str(elm), "")
                    VarieBanali.SalvaDatoFile(sw, pi2_dxtra(elm), "dxtra_stt" & Str(elm), "")
                Next elm

                ' Plate data are stored with Str(), so non-negative values carry a leading space.
                VarieBanali.SalvaDatoFile(sw, Str(pi2_prepli), "prepli", "")
                VarieBanali.SalvaDatoFile(sw, Str(pi2_laZpli), "laZpli", "")
                VarieBanali.SalvaDatoFile(sw, Str(pi2_laYpli), "laYpli", "")
                VarieBanali.SalvaDatoFile(sw, Str(pi2_spepli), "spepli", "")
                VarieBanali.SalvaDatoFile(sw, Str(pi2_dxpli), "dxpli", "")
                VarieBanali.SalvaDatoFile(sw, Str(pi2_dypli), "dypli", "")
                VarieBanali.SalvaDatoFile(sw, Str(pi2_dzpli), "dzpli", "")
                VarieBanali.SalvaDatoFile(sw, p3d.pilpri, "p3d_pilpri", "")
                VarieBanali.SalvaDatoFile(sw, nr1_muCima, "nr1_muCima", "")
                ' ANTE PILASTRO
                VarieBanali.SalvaDatoFile(sw, p3d.qsism, "p3d_qsism", "")
                VarieBanali.SalvaDatoFile(sw, p3d.muphi, "p3d_muphi", "")
                VarieBanali.SalvaDatoFile(sw, p3d.nroate, "p3d_nroate", "")
                ' Per 3D member of the element; the node labels contain a literal space and index,
                ' so elm = 2 gives "p3d_nomndo_ate 0 2" and "p3d_nomndo_ate 1 2".
                For elm = 0 To p3d.nroate - 1
                    VarieBanali.SalvaDatoFile(sw, p3d.nomata(elm), "p3d_nomata_ate" & Str(elm), "")
                    VarieBanali.SalvaDatoFile(sw, p3d.nomndo(0, elm), "p3d_nomndo_ate 0" & Str(elm), "")
                    VarieBanali.SalvaDatoFile(sw, p3d.nomndo(1, elm), "p3d_nomndo_ate 1" & Str(elm), "")
                    VarieBanali.SalvaDatoFile(sw, p3d.ataBas(elm), "p3d_ataBas_ate" & Str(elm), "")
                    VarieBanali.SalvaDatoFile(sw, p3d.angOri(elm), "p3d_angOri_ate" & Str(elm), "")
                    VarieBanali.SalvaDatoFile(sw, p3d.ataInv(elm), "p3d_ataInv_ate" & Str(elm), "")
                Next elm
                ' fine ante p3d

                VarieBanali.SalvaDatoFile(sw, pi3_nrosez, "pi3_nrosez", "")
                ' Sections: count, then for each section its description, type and contour count,
                ' then for each contour its vertex count and vertex coordinates and radius.
                For elm = 0 To pi3_nrosez - 1
                    VarieBanali.SalvaDatoFile(sw, pi3(elm).se2_descr, "se2_descr_sez" & Str(elm), "")
                    VarieBanali.SalvaDatoFile(sw, pi3(elm).se2_tipo, "se2_tipo_sez" & Str(elm), "")
                    VarieBanali.SalvaDatoFile(sw, pi3(elm).se2_nroCon, "se2_nroCon_sez" & Str(elm), "")
                    For nn = 0 To pi3(elm).se2_nroCon - 1
                        VarieBanali.SalvaDatoFile(sw, pi3(elm).se2_NroVer(nn), "se2_NroVer_sez_con" & Str(elm) & Str(nn), "")
                        For nv = 0 To pi3(elm).se2_NroVer(nn) - 1
                            VarieBanali.SalvaDatoFile(sw, pi3(elm).se2_Zver(nn, nv), "se2_Zver_sez_con_ver" & Str(elm) & Str(nn) & Str(nv), "")
                            VarieBanali.SalvaDatoFile(sw, pi3(elm).se2_Yver(nn, nv), "se2_Yver_sez_con_ver" & Str(elm) & Str(nn) & Str(nv), "")
                            VarieBanali.SalvaDatoFile(sw, pi3(elm).se2_Rver(nn, nv), "se2_Rver_sez_con_ver" & Str(elm) & Str(nn) & Str(nv), "")
                        Next nv
                    Next nn
                Next elm

                ' The material data are written through the same writer at this point, so they sit
                ' between the sections and the load cases in the file.
                materialiCA08_funzioniedati.module1.m84_SalvaDati(mt1, sw)
                ' Load cases: count, then name, subcase count, description and extra information
                ' for each.
                VarieBanali.SalvaDatoFile(sw, pcs_nrocas, "pcs_nrocas", "")
                For elm = 0 To pcs_nrocas - 1
                    VarieBanali.SalvaDatoFile(sw, pcs_nom3d(elm), "pcs_nom3d_cas" & Str(elm), "")
                    VarieBanali.SalvaDatoFile(sw, pcs_nroses(elm), "pcs_nroses_cas" & Str(elm), "")
                    VarieBanali.SalvaDatoFile(sw, pcs_descr(elm), "pcs_descr_cas" & Str(elm), "")
                    VarieBanali.SalvaDatoFile(sw, pcs_infagg(elm), "pcs_infagg_cas" & Str(elm), "")
                Next elm
                VarieBanali.SalvaDatoFile(sw, po1_nrosol, "po1_nrosol", "")
                ' Each solution stores its case, subcase and member pointers and three slots, 0 to
                ' 2, for each of the six force and moment components.
                For elm = 0 To po1_nrosol - 1
                    VarieBanali.SalvaDatoFile(sw, po1_puncas(elm), "po1_puncas_sol" & Str(elm), "")
                    VarieBanali.SalvaDatoFile(sw, po1_punses(elm), "po1_punses_sol" & Str(elm), "")
                    VarieBanali.SalvaDatoFile(sw, po1_punast(elm), "po1_punast_sol" & Str(elm), "")
                    For nn = 0 To 2
                        VarieBanali.SalvaDatoFile(sw, po1_Fx(elm, nn), "po1_Fx_sol" & Str(elm) & Str(nn), "")
                        VarieBanali.SalvaDatoFile(sw, po1_Fy(elm, nn), "po1_Fy_sol" & Str(elm) & Str(nn), "")
                        VarieBanali.SalvaDatoFile(sw, po1_Fz(elm, nn), "po1_Fz_sol" & Str(elm) & Str(nn), "")
                        VarieBanali.SalvaDatoFile(sw, po1_Rx(elm, nn), "po1_Rx_sol" & Str(elm) & Str(nn), "")
                        VarieBanali.SalvaDatoFile(sw, po1_Ry(elm, nn), "po1_Ry_sol" & Str(elm) & Str(nn), "")
                        VarieBanali.SalvaDatoFile(sw, po1_Rz(elm, nn), "po1_Rz_sol" & Str(elm) & Str(nn), "")
                    Next nn
                Next elm
                For elm = 0 To pi2_nroast - 1
                    For nn = 0 To 1
                        ' These arrays are indexed axis first and member second, and the labels
                        ' follow the same order.
                        VarieBanali.SalvaDatoFile(sw, pi2_eccimp_sez(nn, elm), "pi2_eccimpsez_ass_ast" & Str(nn) & Str(elm), "")
                        VarieBanali.SalvaDatoFile(sw, pi2_eccimp_ret(nn, elm), "pi2_eccimpret_ass_ast" & Str(nn) & Str(elm), "")
                    Next nn
                Next elm
                ' po1_defo uses indices 1 to 3 in its last dimension, not 0 to 2; the two check
                ' flags are stored as integers made from Booleans.
                For elm = 0 To po1_nrosol - 1
                    For nn = 0 To 2
                        VarieBanali.SalvaDatoFile(sw, po1_errore_ec2(elm, nn), "po1_errore_ec2_sol" & Str(elm) & Str(nn), "")
                        For nv = 1 To 3
                            VarieBanali.SalvaDatoFile(sw, po1_defo(elm, nn, nv), "po1_defo_sol" & Str(elm) & Str(nn) & Str(nv), "")
                        Next nv
                        VarieBanali.SalvaDatoFile(sw, VarieBanali.InteroDaBooleano_(po1_veri_defocls(elm, nn)), "po1_veri_defocls_sol" & Str(elm) & Str(nn), "")
                        VarieBanali.SalvaDatoFile(sw, VarieBanali.InteroDaBooleano_(po1_veri_defoacc(elm, nn)), "po1_veri_defoacc_sol" & Str(elm) & Str(nn), "")
                    Next nn
                Next elm
                For elm = 0 To po1_nrosol - 1
                    For nn = 0 To 2
                        VarieBanali.SalvaDatoFile(sw, po1_fes_St_max(elm, nn), "po1_fes_St_max" & Str(elm) & Str(nn), "")
                    Next nn
                Next elm
                ' Bounded by the member count, not by the solution count used in the loop above.
                For elm = 0 To pi2_nroast - 1 ' OCCHIO al CICLO
                    For nn = 0 To 2
                        VarieBanali.SalvaDatoFile(sw, po1_fes_St_amm(elm, nn), "po1_fes_St_amm" & Str(elm) & Str(nn), "")
                    Next nn
                Next elm
                ' The first index, 0 or 1, is the outer loop, so all solutions for index 0 are
                ' written before those for index 1.
                For elm = 0 To 1
                    For nn = 0 To po1_nrosol - 1
                        For nv = 0 To 2
                            VarieBanali.SalvaDatoFile(sw, po1_RultY(elm, nn, nv), "po1_RultY_sol" & Str(elm) & Str(nn) & Str(nv), "")
                            VarieBanali.SalvaDatoFile(sw, po1_RultZ(elm, nn, nv), "po1_RultZ_sol" & Str(elm) & Str(nn) & Str(nv), "")
                        Next nv
                    Next nn
                Next elm
                For elm = 0 To pi2_nroast - 1
                    VarieBanali.SalvaDatoFile(sw, ra1_presente(elm), "ra1_presente_ast" & Str(elm), "")
                    VarieBanali.SalvaDatoFile(sw, ra1_minimo(elm), "ra1_minimo_ast" & Str(elm), "")
                    VarieBanali.SalvaDatoFile(sw, ra1_massimo(elm), "ra1_massimo_ast" & Str(elm), "")
                Next elm
                ' Same nesting as the block above: index 0 or 1, then solution, then slot 0 to 2,
                ' four values per entry.
                For elm = 0 To 1
                    For nn = 0 To po1_nrosol - 1
                        For nv = 0 To 2
                            VarieBanali.SalvaDatoFile(sw, vr1_rd(elm, nn, nv), "vr1_rd_sol" & Str(elm) & Str(nn) & Str(nv), "")
                            VarieBanali.SalvaDatoFile(sw, vr1_sd(elm, nn, nv), "vr1_sd_sol" & Str(elm) & Str(nn) & Str(nv), "")
                            VarieBanali.SalvaDatoFile(sw, vr1_cd(elm, nn, nv), "vr1_cd_sol" & Str(elm) & Str(nn) & Str(nv), "")
                            VarieBanali.SalvaDatoFile(sw, vr1_ctg(elm, nn, nv), "vr1_ctg_sol" & Str(elm) & Str(nn) & Str(nv), "")
                        Next nv
                    Next nn
                Next elm
                ' The solution index is the last dimension here, so it is the innermost loop.
                For elm = 0 To 1
                    For nn = 0 To 1
                        For nv = 0 To po1_nrosol - 1
                            VarieBanali.SalvaDatoFile(sw, vg1_ger(elm, nn, nv), "vg1_ger_sol" & Str(elm) & Str(nn) & Str(nv), "")
                        Next nv
                    Next nn
                Next elm
                ' Count of schemes, then per scheme and per index 0 and 1 its beta, type and
                ' length.
                VarieBanali.SalvaDatoFile(sw, insh1_nrosch, "insh1_nrosch", "")
                For elm = 0 To insh1_nrosch - 1
                    For nn = 0 To 1
                        VarieBanali.SalvaDatoFile(sw, insh1_beta(elm, nn), "insh1_beta_sch" & Str(elm) & Str(nn), "")
                        VarieBanali.SalvaDatoFile(sw, insh1_come(elm, nn), "insh1_come_sch" & Str(elm) & Str(nn), "")
                        VarieBanali.SalvaDatoFile(sw, insh1_lunast(elm, nn), "insh1_lunast_sch" & Str(elm) & Str(nn), "")
                    Next nn
                Next elm
                ' A single value stored once for the whole pillar.
                VarieBanali.SalvaDatoFile(sw, sn0_FiEff, "FiEfficaceViscosita", "")
                ' Per member one value, then five values for each of indices 0 and 1.
                For elm = 0 To pi2_nroast - 1
                    VarieBanali.SalvaDatoFile(sw, sn1_BB(elm), "sn1_BB_ast" & Str(elm), "")
                    For nv = 0 To 1
                        VarieBanali.SalvaDatoFile(sw, sn0_lambda(nv, elm), "sn0_lambda_ast" & Str(nv) & Str(elm), "")
                        VarieBanali.SalvaDatoFile(sw, sn3_d(nv, elm), "sn3_d" & Str(nv) & Str(elm), "")
                        VarieBanali.SalvaDatoFile(sw, sn3_1sur0(nv, elm), "sn3_1sur0" & Str(nv) & Str(elm), "")
                        VarieBanali.SalvaDatoFile(sw, sn3_beta(nv, elm), "sn3_beta" & Str(nv) & Str(elm), "")
                        VarieBanali.SalvaDatoFile(sw, sn3_Kfi(nv, elm), "sn3_Kfi" & Str(nv) & Str(elm), "")
                    Next nv
                Next elm
                ' Stability data are written only for solutions whose case has
                ' pc2_casoInstabilita_ equal to 1, so the number of entries depends on that flag;
                ' a reader can repeat the test because po1_puncas was already saved above.
                For elm = 0 To po1_nrosol - 1
                    If (pc2_casoInstabilita_(po1_puncas(elm)) = 1) Then
                        For nn = 0 To 1
                            VarieBanali.SalvaDatoFile(sw, sn1_lamlim(nn, elm), "sn1_lamlim_sol" & Str(nn) & Str(elm), "")
                            VarieBanali.SalvaDatoFile(sw, sn1_CI(nn, elm), "sn1_CI_sol" & Str(nn) & Str(elm), "")
                            VarieBanali.SalvaDatoFile(sw, sn2_In(nn, elm), "sn2_In_sol" & Str(nn) & Str(elm), "")
                            VarieBanali.SalvaDatoFile(sw, sn2_NB(nn, elm), "sn2_NB_sol" & Str(nn) & Str(elm), "")
                            VarieBanali.SalvaDatoFile(sw, sn2_moltMom(nn, elm), "sn2_moltMom_sol" & Str(nn) & Str(elm), "")
                            VarieBanali.SalvaDatoFile(sw, sn3_1suerre(nn, elm), "sn3_1suerre" & Str(nn) & Str(elm), "")
                            VarieBanali.SalvaDatoFile(sw, sn3_e2(nn, elm), "sn3_e2" & Str(nn) & Str(elm), "")
                            VarieBanali.SalvaDatoFile(sw, sn3_M2(nn, elm), "sn3_M2" & Str(nn) & Str(elm), "")
                            VarieBanali.SalvaDatoFile(sw, sn3_Kr(nn, elm), "sn3_Kr" & Str(nn) & Str(elm), "")
                        Next nn
                        ' The value from sn0_nu is stored under a label beginning "sn1_nu_sol".
                        VarieBanali.SalvaDatoFile(sw, sn0_nu(elm), "sn1_nu_sol" & Str(elm), "")
                    End If
                Next elm
                ' Chiusura del file
                sw.Close()
                ' Reached only when every write succeeded; the saved name without path becomes the
                ' current pillar name.
                gn1_nompil = VarieBanali.nomefilesenzapath_(nomout)
                ' The main form title is rebuilt from the working folder and the new pillar name.
                Principale.Text = ge3_intestazioneprogramma_(ge2_dir.dirlav, gn1_nompil, False)
            End Using
        Catch exc As Exception ' ERRORE IN SCRITTURA
            ' Shows the file name and the exception message, then reports failure with ritorno =
            ' 0; the file is not deleted here.
            MsgBox("Errore in scrittura del file " & nomout & vbCr & "Messaggio: " & exc.Message, MsgBoxStyle.Exclamation, ge2_TITOLOPROG)
            ritorno = 0
        End Try
    End Sub


End Module
