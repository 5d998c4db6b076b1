' Restores the program's module-level state from a text file of keyed lines. Each line runs
' through a long chain of key matchers, and the first matcher that recognises the line stores its
' value and ends the chain. Plain scalar and array values go through recordfiledatAssegna_.
' Indexed record fields use recordfiledati, whose value text and indices pick the array slot.
' Lines no key claims go to m84_LeggiDati with mt1, then to a second chain for load cases, solver
' results and stability values. After the whole file is read, it sets the element name and window
' title, rebuilds per-case extra info if the file held none, and splits that info.
Imports VarBan.VarieBanali

Partial Module Module1

    'STRUTTURE1
    'VERIFICA1
    'risultato elemento solutore

    'inserimenti da finestra grafica testo

    'initerraz

    '#INIZIO_SEZ 2
    'inserimenti da finestra grafica testo

    'initerraz

    'SEZIONE2 --> non più utilizzato
    'SEZIONE1
    ''' <summary>
    ''' Reads a saved column file line by line into this module's globals. ritorno is 1 on success
    ''' and 0 when any exception is raised. Values read before a failure stay in memory, and nothing
    ''' is rolled back. Arrays that are indexed directly below (fse, fT1, pi3, the po1 grids) must
    ''' already be sized for the indices the file contains. Otherwise the assignment throws and the
    ''' whole load reports failure.
    ''' </summary>
    Sub aprifile(nomout As String, ByRef ritorno As Integer)
        ' Flag for the material reader at the fallback branch; a value of 1 means that reader
        ' consumed the current line.
        Dim letto As Integer
        ' Value text of the current line, used by the recordfiledati branches after a match
        ' returns 1.
        Dim parametro As String
        parametro = ""
        Dim cla As Integer
        ' Index slots filled for indexed keys; six slots exist, but the branches here read at most
        ' three (indici(0) to indici(2)).
        Dim indici(5) As Integer
        ' Receives the "Tabella_Risultati" value, which decides below whether the results table
        ' option gets ticked.
        Dim nrec As Integer
        Dim dato As String
        ' Starting from an empty string rather than Nothing lets the Do Until test pass on the
        ' first pass, before any line is read.
        dato = ""
        ' Success is assumed up front; only the Catch block lowers it to 0, so the caller sees 1
        ' unless something threw.
        ritorno = 1
        Try
            ' Using closes the reader on every exit path, including an exception, before the Catch
            ' block runs.
            Using sr As New IO.StreamReader(nomout)
                ' Clears man_attivo on every fT1 entry before reading, so entries the file does
                ' not mention end up 0 instead of keeping values from an earlier load.
                For cla = 0 To UBound(fT1)
                    fT1(cla).man_attivo = 0
                Next
                ' The same reset for pi2_punins, whose values the file may supply only in part.
                For cla = 0 To UBound(pi2_punins)
                    pi2_punins(cla) = 0
                Next
                ' Empties the first extra-info slot as a marker: if it is still empty after the
                ' loop, the file carried no "pcs_infagg_cas" data and the strings are rebuilt from
                ' other case fields.
                pcs_infagg(0) = ""

                ' ReadLine gives Nothing at end of file, and that Nothing still passes once
                ' through the whole matcher chain before this test ends the loop.
                Do Until dato Is Nothing
                    dato = sr.ReadLine
                    ' A return of 1 means the line carried this key; the ElseIf chain then skips
                    ' every later key, so the order of branches only matters if two keys could
                    ' match the same line.
                    If recordfiledati(dato, "ID_Elemento", parametro, indici) = 1 Then
                        ' "Non_Presente" is stored as the id -1 rather than parsed.
                        If parametro = "Non_Presente" Then
                            p3d.ID_ele = -1
                        Else
                            ' Val reads the leading number and yields 0 for text that does not
                            ' start with one, so this branch never throws; CInt then rounds, e.g.
                            ' "12.7" gives 13.
                            p3d.ID_ele = CInt(Val(parametro))
                        End If
                    ElseIf recordfiledatAssegna_(dato, pcs_tipver, "pcs_tipver_cas") = 1 Then
                    ElseIf recordfiledatAssegna_(dato, pcs_slusis, "pcs_slusis_cas") = 1 Then
                    ElseIf recordfiledatAssegna_(dato, nr1_zonasismica, "ZonaSismicaPilastro") = 1 Then
                    ElseIf recordfiledatAssegna_(dato, rl1_verificato, "Risultato_Verifica") = 1 Then
                    ElseIf recordfiledatAssegna_(dato, gn1_calcAssente, "risultatiPresenti") = 1 Then
                    ElseIf recordfiledatAssegna_(dato, nr1_duttilita, "DuttilitaPilastro") = 1 Then
                    ElseIf recordfiledatAssegna_(dato, nr1_metInstabilita, "metodoRigNominale") = 1 Then
                    ElseIf recordfiledatAssegna_(dato, p3d.despil, "DescrizionePilastro") = 1 Then
                        'acciaio longitudinale e trasversale
                    ElseIf recordfiledatAssegna_(dato, pi2_nroast, "nroast") = 1 Then
                    ElseIf recordfiledatAssegna_(dato, pi2_lunast, "lunast_ast") = 1 Then
                    ElseIf recordfiledatAssegna_(dato, pi2_lp_man, "lp_ger_man") = 1 Then
                    ElseIf recordfiledatAssegna_(dato, pi2_lp_ger, "lp_ger_ast") = 1 Then
                    ElseIf recordfiledatAssegna_(dato, pi2_luncri, "luncri_ast") = 1 Then
                    ElseIf recordfiledatAssegna_(dato, pi2_punsez, "punsez_ast") = 1 Then
                    ElseIf recordfiledatAssegna_(dato, pi2_punins, "punins_ast") = 1 Then
                    ElseIf recordfiledatAssegna_(dato, nrec, "Tabella_Risultati") = 1 Then
                        ' gn1_calcAssente is read from its own "risultatiPresenti" line, so it
                        ' must appear earlier in the file for this test to see the loaded value
                        ' rather than whatever was in memory.
                        If nrec = 1 And gn1_calcAssente = 0 Then
                            ' Only the check box is set here; a value other than 1, or results
                            ' marked absent, leaves the box as it was.
                            Principale.tabellaRisultati_c.Checked = True
                        End If
                    ElseIf recordfiledati(dato, "fse_nrofer_ast", parametro, indici) = 1 Then
                        ' Unlike the Val call above, CInt and CDbl on a string throw on
                        ' non-numeric text and follow the current culture's number format. Any
                        ' such failure aborts the rest of the load with ritorno 0.
                        fse(indici(0)).nroFer = CInt(parametro)
                    ElseIf recordfiledati(dato, "fse_Zfer_ast", parametro, indici) = 1 Then
                        ' The first index selects the fse entry and the second the slot inside its
                        ' array; both arrays must already be large enough.
                        fse(indici(0)).Zfer(indici(1)) = CDbl(parametro)
                    ElseIf recordfiledati(dato, "fse_Yfer_ast", parametro, indici) = 1 Then
                        fse(indici(0)).Yfer(indici(1)) = CDbl(parametro)
                    ElseIf recordfiledati(dato, "fse_Dfer_ast", parametro, indici) = 1 Then
                        fse(indici(0)).Dfer(indici(1)) = CDbl(parametro)
                    ElseIf recordfiledati(dato, "fse_idfe_ast", parametro, indici) = 1 Then
                        fse(indici(0)).idfe(indici(1)) = CInt(parametro)
                    ElseIf recordfiledatAssegna_(dato, pi2_punStT, "punStT_ast") = 1 Then
                    ElseIf recordfiledatAssegna_(dato, pi2_diaStC, "diaStC_ast") = 1 Then
                    ElseIf recordfiledatAssegna_(dato, pi2_pasStC, "pasStC_ast") = 1 Then
                    ElseIf recordfiledatAssegna_(dato, pi2_nroStT, "nroStT") = 1 Then
                    ElseIf recordfiledati(dato, "fT1_man_attivo_stt", parametro, indici) = 1 Then
                        ' Overwrites the zero set before the loop, but only for the fT1 entries
                        ' the file names.
                        fT1(indici(0)).man_attivo = CInt(parametro)
                    ElseIf recordfiledati(dato, "fT1_man_braY_stt", parametro, indici) = 1 Then
                        fT1(indici(0)).man_braY = CInt(parametro)
                    ElseIf recordfiledati(dato, "fT1_man_braZ_stt", parametro, indici) = 1 Then
                        fT1(indici(0)).man_braZ = CInt(parametro)
                    ElseIf recordfiledati(dato, "fT1_nroPzz_stt", parametro, indici) = 1 Then
                        fT1(indici(0)).nroPzz = CInt(parametro)
                    ElseIf recordfiledati(dato, "fT1_Dstf_ast_pzz", parametro, indici) = 1 Then
                        ' Two-level key: indici(0) picks the fT1 entry, indici(1) the position
                        ' within its Dstf array.
                        fT1(indici(0)).Dstf(indici(1)) = CDbl(parametro)
                    ElseIf recordfiledati(dato, "fT1_tipPez_ast_pzz", parametro, indici) = 1 Then
                        ' Text field, stored without conversion, so it cannot fail on content.
                        fT1(indici(0)).tipPez(indici(1)) = parametro
                    ElseIf recordfiledati(dato, "fT1_nroVeS_ast_pzz", parametro, indici) = 1 Then
                        fT1(indici(0)).nroVeS(indici(1)) = CInt(parametro)
                    ElseIf recordfiledati(dato, "fT1_Zstf_ast_pzz_ves", parametro, indici) = 1 Then
                        ' Three-level key: the entry, then both dimensions of its two-dimensional
                        ' Zstf array.
                        fT1(indici(0)).Zstf(indici(1), indici(2)) = CDbl(parametro)
                    ElseIf recordfiledati(dato, "fT1_Ystf_ast_pzz_ves", parametro, indici) = 1 Then
                        fT1(indici(0)).Ystf(indici(1), indici(2)) = CDbl(parametro)
                    ElseIf recordfiledati(dato, "fT1_Rstf_ast_pzz_ves", parametro, indici) = 1 Then
                        fT1(indici(0)).Rstf(indici(1), indici(2)) = CDbl(parametro)
                    ElseIf recordfiledati(dato, "sponod3d_X_puncas_ast_pos", parametro, indici) = 1 Then
                        ' The po1 grids are two-dimensional module arrays indexed directly by the
                        ' two parsed indices.
                        po1_sponod3d_X_puncas(indici(0), indici(1)) = CInt(parametro)
                    ElseIf recordfiledati(dato, "sponod3d_X_punses_ast_pos", parametro, indici) = 1 Then
                        po1_sponod3d_X_punses(indici(0), indici(1)) = CInt(parametro)
                    ElseIf recordfiledati(dato, "sponod3d_X_valore_ast_pos", parametro, indici) = 1 Then
                        po1_sponod3d_X_valore(indici(0), indici(1)) = CDbl(parametro)
                    ElseIf recordfiledati(dato, "sponod3d_Y_puncas_ast_pos", parametro, indici) = 1 Then
                        po1_sponod3d_Y_puncas(indici(0), indici(1)) = CInt(parametro)
                    ElseIf recordfiledati(dato, "sponod3d_Y_punses_ast_pos", parametro, indici) = 1 Then
                        po1_sponod3d_Y_punses(indici(0), indici(1)) = CInt(parametro)
                    ElseIf recordfiledati(dato, "sponod3d_Y_valore_ast_pos", parametro, indici) = 1 Then
                        po1_sponod3d_Y_valore(indici(0), indici(1)) = CDbl(parametro)
                        'anchor del pilastro, pilastro
                    ElseIf recordfiledatAssegna_(dato, pi2_punanc, "punanc") = 1 Then
                    ElseIf recordfiledatAssegna_(dato, pi2_DZanc, "DZanc_stt") = 1 Then
                    ElseIf recordfiledatAssegna_(dato, pi2_DYanc, "DYanc_stt") = 1 Then
                    ElseIf recordfiledatAssegna_(dato, pi2_psetra, "psetra_stt") = 1 Then
                    ElseIf recordfiledatAssegna_(dato, pi2_dxtra, "dxtra_stt") = 1 Then
                    ElseIf recordfiledatAssegna_(dato, pi2_prepli, "prepli") = 1 Then
                    ElseIf recordfiledatAssegna_(dato, pi2_laZpli, "laZpli") = 1 Then
                    ElseIf recordfiledatAssegna_(dato, pi2_laYpli, "laYpli") = 1 Then
                    ElseIf recordfiledatAssegna_(dato, pi2_spepli, "spepli") = 1 Then
                    ElseIf recordfiledatAssegna_(dato, pi2_dxpli, "dxpli") = 1 Then
                    ElseIf recordfiledatAssegna_(dato, pi2_dypli, "dypli") = 1 Then
                    ElseIf recordfiledatAssegna_(dato, pi2_dzpli, "dzpli") = 1 Then
                    ElseIf recordfiledatAssegna_(dato, p3d.pilpri, "p3d_pilpri") = 1 Then
                        'PARAMETRI GENERALI
                    ElseIf recordfiledatAssegna_(dato, nr1_muCima, "nr1_muCima") = 1 Then
                    ElseIf recordfiledatAssegna_(dato, p3d.qsism, "p3d_qsism") = 1 Then
                    ElseIf recordfiledatAssegna_(dato, p3d.muphi, "p3d_muphi") = 1 Then
                    ElseIf recordfiledatAssegna_(dato, p3d.nroate, "p3d_nroate") = 1 Then
                    ElseIf recordfiledatAssegna_(dato, p3d.nomata, "p3d_nomata_ate") = 1 Then
                    ElseIf recordfiledatAssegna_(dato, p3d.nomndo, "p3d_nomndo_ate") = 1 Then
                    ElseIf recordfiledatAssegna_(dato, p3d.ataBas, "p3d_ataBas_ate") = 1 Then
                    ElseIf recordfiledatAssegna_(dato, p3d.angOri, "p3d_angOri_ate") = 1 Then
                    ElseIf recordfiledatAssegna_(dato, p3d.ataInv, "p3d_ataInv_ate") = 1 Then
                        'DATABASE SEZIONI
                    ElseIf recordfiledatAssegna_(dato, pi3_nrosez, "pi3_nrosez") = 1 Then
                    ElseIf recordfiledati(dato, "se2_descr_sez", parametro, indici) = 1 Then
                        ' The pi3 section text is stored as read; the numeric pi3 fields below
                        ' convert and can throw.
                        pi3(indici(0)).se2_descr = parametro
                    ElseIf recordfiledati(dato, "se2_tipo_sez", parametro, indici) = 1 Then
                        pi3(indici(0)).se2_tipo = parametro
                    ElseIf recordfiledati(dato, "se2_nroCon_sez", parametro, indici) = 1 Then
                        pi3(indici(0)).se2_nroCon = CInt(parametro)
                    ElseIf recordfiledati(dato, "se2_NroVer_sez_con", parametro, indici) = 1 Then
                        ' The counts read here do not resize the arrays used by the vertex lines
                        ' that follow; those arrays must already cover the indices in the file.
                        pi3(indici(0)).se2_NroVer(indici(1)) = CInt(parametro)
                    ElseIf recordfiledati(dato, "se2_Zver_sez_con_ver", parametro, indici) = 1 Then
                        pi3(indici(0)).se2_Zver(indici(1), indici(2)) = CDbl(parametro)
                    ElseIf recordfiledati(dato, "se2_Yver_sez_con_ver", parametro, indici) = 1 Then
                        pi3(indici(0)).se2_Yver(indici(1), indici(2)) = CDbl(parametro)
                    ElseIf recordfiledati(dato, "se2_Rver_sez_con_ver", parametro, indici) = 1 Then
                        pi3(indici(0)).se2_Rver(indici(1), indici(2)) = CDbl(parametro)
                    Else
                        ' Fallback for every line no key above claimed: the material reader gets
                        ' the line first, and the second chain runs only if that reader declines
                        ' it. A key it consumes therefore never reaches the branches below. In
                        ' that chain both "sn2_FiEff" and "sn0_FiEff" write sn0_FiEff, so the
                        ' later of the two lines in the file wins.
                        p_calsez.materialiCA08_funzioniedati.module1.m84_LeggiDati(mt1, dato, letto)
                        ' When letto is 1 the line is done and none of the branches below run for
                        ' it.
                        If letto = 1 Then
                            'lascio sempre il comando prima dell'acapo precedente è letto anche il dato successivo
                        ElseIf recordfiledatAssegna_(dato, pcs_nrocas, "pcs_nrocas") = 1 Then
                        ElseIf recordfiledatAssegna_(dato, pcs_nom3d, "pcs_nom3d_cas") = 1 Then
                        ElseIf recordfiledatAssegna_(dato, pcs_nroses, "pcs_nroses_cas") = 1 Then
                        ElseIf recordfiledatAssegna_(dato, pcs_descr, "pcs_descr_cas") = 1 Then
                        ElseIf recordfiledatAssegna_(dato, pcs_infagg, "pcs_infagg_cas") = 1 Then
                        ElseIf recordfiledatAssegna_(dato, po1_nrosol, "po1_nrosol") = 1 Then
                        ElseIf recordfiledatAssegna_(dato, po1_puncas, "po1_puncas_sol") = 1 Then
                        ElseIf recordfiledatAssegna_(dato, po1_punses, "po1_punses_sol") = 1 Then
                        ElseIf recordfiledatAssegna_(dato, po1_punast, "po1_punast_sol") = 1 Then
                        ElseIf recordfiledatAssegna_(dato, po1_Fx, "po1_Fx_sol") = 1 Then
                        ElseIf recordfiledatAssegna_(dato, po1_Fy, "po1_Fy_sol") = 1 Then
                        ElseIf recordfiledatAssegna_(dato, po1_Fz, "po1_Fz_sol") = 1 Then
                        ElseIf recordfiledatAssegna_(dato, po1_Rx, "po1_Rx_sol") = 1 Then
                        ElseIf recordfiledatAssegna_(dato, po1_Ry, "po1_Ry_sol") = 1 Then
                        ElseIf recordfiledatAssegna_(dato, po1_Rz, "po1_Rz_sol") = 1 Then
                        ElseIf recordfiledatAssegna_(dato, pi2_eccimp_sez, "pi2_eccimpsez_ass_ast") = 1 Then
                        ElseIf recordfiledatAssegna_(dato, pi2_eccimp_ret, "pi2_eccimpret_ass_ast") = 1 Then
                        ElseIf recordfiledatAssegna_(dato, po1_errore_ec2, "po1_errore_ec2_sol") = 1 Then
                        ElseIf recordfiledatAssegna_(dato, po1_defo, "po1_defo_sol") = 1 Then
                        ElseIf recordfiledati(dato, "po1_veri_defocls_sol", parametro, indici) = 1 Then
                            ' The stored integer goes through BooleanoDaIntero_ before landing in
                            ' the two-dimensional flag grid.
                            po1_veri_defocls(indici(0), indici(1)) = BooleanoDaIntero_(CInt(parametro))
                        ElseIf recordfiledati(dato, "po1_veri_defoacc_sol", parametro, indici) = 1 Then
                            ' Same conversion for the second flag grid, indexed the same way.
                            po1_veri_defoacc(indici(0), indici(1)) = BooleanoDaIntero_(CInt(parametro))
                        ElseIf recordfiledatAssegna_(dato, po1_fes_St_max, "po1_fes_St_max") = 1 Then
                        ElseIf recordfiledatAssegna_(dato, po1_fes_St_amm, "po1_fes_St_amm") = 1 Then
                        ElseIf recordfiledatAssegna_(dato, po1_RultY, "po1_RultY_sol") = 1 Then
                        ElseIf recordfiledatAssegna_(dato, po1_RultZ, "po1_RultZ_sol") = 1 Then
                        ElseIf recordfiledatAssegna_(dato, ra1_presente, "ra1_presente_ast") = 1 Then
                        ElseIf recordfiledatAssegna_(dato, ra1_minimo, "ra1_minimo_ast") = 1 Then
                        ElseIf recordfiledatAssegna_(dato, ra1_massimo, "ra1_massimo_ast") = 1 Then
                        ElseIf recordfiledatAssegna_(dato, vr1_rd, "vr1_rd_sol") = 1 Then
                        ElseIf recordfiledatAssegna_(dato, vr1_sd, "vr1_sd_sol") = 1 Then
                        ElseIf recordfiledatAssegna_(dato, vr1_cd, "vr1_cd_sol") = 1 Then
                        ElseIf recordfiledatAssegna_(dato, vr1_ctg, "vr1_ctg_sol") = 1 Then
                        ElseIf recordfiledatAssegna_(dato, vg1_ger, "vg1_ger_sol") = 1 Then
                            'inserimenti da finestra grafica testo
                        ElseIf recordfiledatAssegna_(dato, insh1_nrosch, "insh1_nrosch") = 1 Then
                        ElseIf recordfiledatAssegna_(dato, insh1_beta, "insh1_beta_sch") = 1 Then
                        ElseIf recordfiledatAssegna_(dato, insh1_come, "insh1_come_sch") = 1 Then
                        ElseIf recordfiledatAssegna_(dato, insh1_lunast, "insh1_lunast_sch") = 1 Then
                            'initerraz
                        ElseIf recordfiledatAssegna_(dato, sn0_FiEff, "sn2_FiEff") = 1 Then
                        ElseIf recordfiledatAssegna_(dato, sn0_FiEff, "sn0_FiEff") = 1 Then
                        ElseIf recordfiledatAssegna_(dato, sn0_lambda, "sn0_lambda_ast") = 1 Then
                        ElseIf recordfiledatAssegna_(dato, sn1_BB, "sn1_BB_ast") = 1 Then
                        ElseIf recordfiledatAssegna_(dato, sn1_lamlim, "sn1_lamlim_sol") = 1 Then
                        ElseIf recordfiledatAssegna_(dato, sn1_CI, "sn1_CI_sol") = 1 Then
                        ElseIf recordfiledatAssegna_(dato, sn0_nu, "sn1_nu_sol") = 1 Then
                        ElseIf recordfiledatAssegna_(dato, sn2_In, "sn2_In_sol") = 1 Then
                        ElseIf recordfiledatAssegna_(dato, sn2_NB, "sn2_NB_sol") = 1 Then
                        ElseIf recordfiledatAssegna_(dato, sn2_moltMom, "sn2_moltMom_sol") = 1 Then

                        ElseIf recordfiledatAssegna_(dato, sn3_d, "sn3_d") = 1 Then
                        ElseIf recordfiledatAssegna_(dato, sn3_1sur0, "sn3_1sur0") = 1 Then
                        ElseIf recordfiledatAssegna_(dato, sn3_1suerre, "sn3_1suerre") = 1 Then
                        ElseIf recordfiledatAssegna_(dato, sn3_e2, "sn3_e2") = 1 Then
                        ElseIf recordfiledatAssegna_(dato, sn3_M2, "sn3_M2") = 1 Then
                        ElseIf recordfiledatAssegna_(dato, sn3_beta, "sn3_beta") = 1 Then
                        ElseIf recordfiledatAssegna_(dato, sn3_Kfi, "sn3_Kfi") = 1 Then
                        ElseIf recordfiledatAssegna_(dato, sn3_Kr, "sn3_Kr") = 1 Then
                        Else
                            'qui ha scritto se il programma arriva in memoria significa che un parametro non è stato letto in aprifile
                        End If
                    End If
                Loop ' Do Until ... Loop
                ' Runs only after the entire file was read without an exception; a failed load
                ' leaves the name and title unchanged.
                gn1_nompil = nomefilesenzapath_(nomout)
                ' The window title is built from the working directory and the new element name. A
                ' failure here also counts as a load failure, because it is still inside the Try.
                Principale.Text = p_gest.gest.Gestionale.ge3_intestazioneprogramma_(p_gest.gest.Gestionale.ge2_dir.dirlav, gn1_nompil, False)
                ''aggiorna i dati del caso da pil:64
                If pcs_infagg(0) = "" Then
                    ' Rebuild path, taken only when the marker slot stayed empty, for cases 0 to
                    ' pcs_nrocas - 1. With pcs_nrocas 0 the loop does nothing, and the arrays must
                    ' hold at least pcs_nrocas entries.
                    For cla = 0 To pcs_nrocas - 1
                        ' Each case string starts from its check type, e.g. pcs_tipver(0) = 2
                        ' gives "|TIPOVER=2|".
                        pcs_infagg(cla) = "|TIPOVER=" & pcs_tipver(cla) & "|"
                        ' A pcs_slusis value of exactly 1 appends the seismic tag, turning the
                        ' example into "|TIPOVER=2|contenuto=(SISMAXP)|"; any other value leaves
                        ' the string as is.
                        If pcs_slusis(cla) = 1 Then pcs_infagg(cla) = pcs_infagg(cla) & "contenuto=(SISMAXP)|"
                    Next
                End If

                ' Called after pcs_infagg is settled, so it sees either the strings read from the
                ' file or the ones just rebuilt.
                pc2_splitta_infagg()
            End Using
        Catch ex As Exception
            ' The user is told which file failed and why, but values read before the failure
            ' remain in the globals.
            MsgBox("Errore in lettura del file " & nomout & vbCr & "Messaggio: " & ex.Message, MsgBoxStyle.Exclamation, p_gest.gest.Gestionale.ge2_TITOLOPROG)
            ' The only place ritorno becomes 0; any exception in the reading, conversion, indexing
            ' or title update steps ends up here.
            ritorno = 0
        End Try
    End Sub
End Module
