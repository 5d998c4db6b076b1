' Imports one column from the 3D model files in the working directory into the program's global
' column data, and previews the model. On load, the structure, orientation and constraint readers
' are filled once and the search list is built. leggipil3D then turns the chosen column into an
' ordered chain of elements in pil_imp3d, with base flags, inversion flags and end nodes. tastoOk
' runs the import steps chosen by the checkboxes in a fixed order: geometry and sections,
' reinforcement reset, load cases, forces and displacements, then identity. The import steps read
' pil_imp3d and the three readers, and write the pi2_/pi3/pcs_/po1_ globals. Every step reports
' failure by setting ritorno to 0, and the caller stops at the first failure without undoing
' earlier steps.
Imports VarBan
Imports VarBan.VarieBanali
Imports daltedor.sezioni_varie
Imports v2d.op_vett_piani_cond

Public Class imp3d
    'Usato
    Const NRORIG_IMP3D As Integer = 10
    Const TITOLOLOC As String = "IMPORTA DATI DA 3D"
    ''' <summary>
    ''' Readers for the structure, orientation and constraint data. imp3d_Load fills them once, and
    ''' every later lookup reuses them without rereading the files.
    ''' </summary>
    Dim str_imp3d As New p_leggi3D.LegStr
    Dim str_ori3d As New p_leggi3D.LegOri
    Dim str_vin3d As New p_leggi3D.LegVin
    Dim dg_imp3d As New dbGrafico_cond(0, 32000, 32000, 500, 500, 500, 50, NRORIG_IMP3D, NRORIG_IMP3D, NRORIG_IMP3D, NRORIG_IMP3D)
    ''' <summary>
    ''' Working copy of the column. imp3d_Load fills it from p3d and leggipil3D rebuilds it; it goes
    ''' back to p3d only when the identity option is checked in tastoOk.
    ''' </summary>
    Dim pil_imp3d As New pilastro3D
    Dim ciclotimer As Integer = 0
    '''''''''''procedure tipiche delle form dinamiche
    'paradigma
    '''''''''''form load
    '''''''''''resize della form
    '''''''''azioni sui pulsanti

    '''''''''azioni sulle textbox
    Sub TbKeyDown(ByVal Tb As TextBox, ByVal e As KeyEventArgs)
        ' Enter evaluates the box at once, the same as losing focus does.
        If e.KeyCode = Keys.Enter Then TbValuta(Tb)
    End Sub
    Sub tlDoubleClick(ByVal tl As Label)
        If disattivaclick = 1 Then Exit Sub ' se in gestione gruppi
    End Sub

    '''''''''azioni sulle checkbox
    Sub cbChanged(ByVal cb As CheckBox)
        ' Finds which of the ten rows owns the checkbox, then takes the element index from that
        ' row's 1-based index label rather than from the row number, so the flag lands on the
        ' element actually shown after scrolling. For example, if the list is scrolled so that row
        ' 2 shows index 8, the flag is written to ataBas(7).
        If disattivaclick = 1 Or CanSelect = False Then Exit Sub
        Dim ii As Integer
        For ii = 0 To 9
            Dim dindice As Integer = CInt(cindice_(ii).Text) - 1
            If cb Is cab_(ii) Then
                ' ataBas = 1 marks an element that starts a new stretch. Changing it changes the
                ' stretch count seen by importaCarpenteria3D, compatibilitaAste and
                ' puntatoriPilastro3d.
                pil_imp3d.ataBas(dindice) = VarieBanali.InteroDaBooleano_(cab_(ii).Checked)
                Exit Sub
            End If
        Next
    End Sub

    Sub TbValuta(ByVal Tb As TextBox)
        If disattivaclick = 1 Or Tb.ReadOnly = True Then Exit Sub
        ' Only the two view angles affect the preview, so other boxes cause no redraw.
        If Tb Is c_alfa Or Tb Is c_beta Then
            disegnoAnteprima()
        End If
    End Sub
    '''''''''azzioni sui pulsanti programmabili
    Sub tastoOk()
        Dim ritorno As Integer
        ' Index 0 is the "cerca" placeholder. With no column chosen, the form closes without
        ' importing anything.
        If c_cerca.SelectedIndex < 1 Then
            GoTo ritornoo
        End If
        If c_impCarp.Checked Then
            ' Rebuilds stretches and sections from the 3D data. If this fails the form closes, but
            ' any globals already reset inside the call stay reset.
            importaCarpenteria3D(ritorno)
            If ritorno = 0 Then
                GoTo ritornoo
            End If
            setta_calcoloAssente(1)
        End If
        '''''''''''''''''
        If c_resetArmatura.Checked Then
            Module1.resetArmarure(-1)
            setta_calcoloAssente(1)
        End If

        ' And binds tighter than Or, so this reads (geometry imported and pi2_nroStT = 0) or
        ' reinforcement reset.
        If c_impCarp.Checked And pi2_nroStT = 0 Or c_resetArmatura.Checked Then
            Module1.aggiustacampistaffe()
        End If
        '''''''''''''''''''''''
        If c_impSoll.Checked Then
            ' Needs pi2_nroast to match the base flags in pil_imp3d. If geometry was not imported
            ' in this run, the existing stretch count is the one checked.
            importaSollecitazioni3D(ritorno)
            If ritorno = 0 Then
                GoTo ritornoo
            End If

            ' The seismic factors reach the current column only through the force import, not
            ' through the identity copy below.
            Module1.p3d.qsism = pil_imp3d.qsism
            Module1.p3d.muphi = pil_imp3d.muphi
            setta_solpre()
            setta_calcoloAssente(1)
        End If
        If c_impID.Checked Then
            ' Copies the whole working column into p3d, then rebuilds the column name from its ID
            ' and description and refreshes the main window title.
            gestioneClassiPilastro3D.pil3d_copiadatabase(pil_imp3d, p3d)
            gn1_nompil = Module1.nomePilDaID_(pil_imp3d.ID_ele, pil_imp3d.despil)
            Principale.Text = p_gest.gest.Gestionale.ge3_intestazioneprogramma_(p_gest.gest.Gestionale.ge2_dir.dirlav, gn1_nompil, False)
            setta_calcoloAssente(1)
        End If
        ' After saving, the form stays open. The message shows for two seconds (Timer1_Tick hides
        ' it) and focus returns to the search list, so another column can be imported.
        If c_salva_dopo_inp3d.Checked = True Then
            salvafile(p_gest.gest.Gestionale.ge2_dir.dirlav & "\" & gn1_nompil, ritorno, "Relaz_Non_Presente", "Esec_Non_Presente")
            c_messaggio.Text = "File salvato: " & p_gest.gest.Gestionale.ge2_dir.dirlav & "\" & gn1_nompil
            c_messaggio.Visible = True
            c_messaggio.Refresh()
            Timer1.Interval = 2000
            Timer1.Start()
            c_cerca.Focus()
            Exit Sub
        End If

' Reached on any failed step, and on success when no save was requested.
ritornoo:
        Me.Close()
    End Sub
    ''' <summary>
    ''' The order is required. The stretch count is checked first, riempiCasi fills the pcs_ case
    ''' arrays, and leggiSollecitazioni and leggispostamenti both loop over those arrays.
    ''' </summary>
    Sub importaSollecitazioni3D(Optional ByRef ritorno As Integer = 1)

        compatibilitaAste(pil_imp3d, ritorno)
        If ritorno = 0 Then Exit Sub

        riempiCasi(ritorno)
        If ritorno = 0 Then Exit Sub

        leggiSollecitazioni(ritorno)
        If ritorno = 0 Then Exit Sub

        leggispostamenti(ritorno)
        If ritorno = 0 Then Exit Sub
    End Sub
    ''' <summary>
    ''' For each stretch end (kk 0 = bottom, 1 = top), keeps the largest signed X and Y displacement
    ''' found across the chosen cases and subcases, and records which case and subcase gave it. A
    ''' case index of -1 means no value yet, so the first candidate is always taken even when
    ''' negative.
    ''' </summary>
    Sub leggispostamenti(Optional ByRef ritorno As Integer = 1)
        Dim ii, jj, kk, ll, ispo3d, isollecca, punSez3D As Integer
        Dim lspe3d As New p_leggi3D.LegSpo
        ' The reset covers indices 0 to pi2_nroast inclusive, which is one slot more than the
        ' stretch loop below fills.
        For ii = 0 To pi2_nroast
            For jj = 0 To 1
                po1_sponod3d_X_valore(ii, jj) = 0
                po1_sponod3d_X_puncas(ii, jj) = -1
                po1_sponod3d_X_punses(ii, jj) = 0

                po1_sponod3d_Y_valore(ii, jj) = 0
                po1_sponod3d_Y_puncas(ii, jj) = -1
                po1_sponod3d_Y_punses(ii, jj) = 0
            Next
        Next

        For ii = 0 To pcs_nrocas - 1
            ' Only ultimate-limit-state cases flagged in pcs_slusis are scanned. The file for each
            ' such case is read again here.
            If LCase(pcs_tipver(ii)) = "slu" And pcs_slusis(ii) = 1 Then
                lspe3d.LegSpo(p_gest.gest.Gestionale.ge2_dir.dirlav, 1, pcs_nom3d(ii), ritorno)
                If ritorno = 0 Then Exit Sub
                For jj = 0 To pi2_nroast - 1
                    For kk = 0 To 1
                        ' Nodes are the stretch's two ends, taken in bottom-to-top order: the
                        ' lower node of its base element and the upper node of its top element.
                        punSez3D = pil_imp3d.nomndo(kk, If(kk = 0, pil_imp3d.punatabassa_(jj), pil_imp3d.punataalta_(jj)))
                        ' Position of subcase 0 for this node. Subcases of a node are stored one
                        ' after another, so subcase ll is at ispo3d + ll.
                        ispo3d = lspe3d.punPosSol_(punSez3D, 0, ritorno)
                        If ritorno = 0 Then Exit Sub
                        For ll = 0 To pcs_nroses(ii) - 1
                            isollecca = ispo3d + ll
                            ' X maxima come only from cases whose "contenuto" field in pcs_infagg
                            ' contains (SISMAXP). The comparison is signed, so a large negative
                            ' displacement never replaces a smaller positive one.
                            If (InStr(VarieBanali.estraistringadiretto_(pcs_infagg(ii), "contenuto", "", 0, 0), "(SISMAXP)") > 0) And (po1_sponod3d_X_puncas(jj, kk) = -1 OrElse po1_sponod3d_X_valore(jj, kk) < lspe3d.spox(isollecca)) Then
                                po1_sponod3d_X_valore(jj, kk) = lspe3d.spox(isollecca)
                                po1_sponod3d_X_puncas(jj, kk) = ii
                                po1_sponod3d_X_punses(jj, kk) = ll
                            End If

                            ' Same rule for Y, using cases tagged (SISMAYP).
                            If (InStr(VarieBanali.estraistringadiretto_(pcs_infagg(ii), "contenuto", "", 0, 0), "(SISMAYP)") > 0) And (po1_sponod3d_Y_puncas(jj, kk) = -1 OrElse po1_sponod3d_Y_valore(jj, kk) < lspe3d.spoy(isollecca)) Then
                                po1_sponod3d_Y_valore(jj, kk) = lspe3d.spoy(isollecca)
                                po1_sponod3d_Y_puncas(jj, kk) = ii
                                po1_sponod3d_Y_punses(jj, kk) = ll
                            End If

                        Next
                    Next
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds one force record per case, subcase and stretch, each holding three stations: 0 =
    ''' bottom, 1 = mid-length, 2 = top. For example, cases with 4 and 2 subcases on 3 stretches
    ''' give (4 + 2) × 3 = 18 records.
    ''' </summary>
    Sub leggiSollecitazioni(Optional ByRef ritorno As Integer = 1)
        Dim ii, jj, kk, ise3d As Integer
        Dim laste3d As New p_leggi3D.LegAst
        po1_nrosol = 0
        For ii = 0 To pcs_nrocas - 1
            ' Loads the element force file for case ii. All of its subcases and stretches are read
            ' from this single load.
            laste3d.LegAst(p_gest.gest.Gestionale.ge2_dir.dirlav, 1, pcs_nom3d(ii), ritorno)
            If ritorno = 0 Then Exit Sub
            For jj = 0 To pcs_nroses(ii) - 1
                For kk = 0 To pi2_nroast - 1
                    For ise3d = 0 To 2
                        po2_aggiungiSestetto(laste3d, ii, jj, kk, ise3d, ritorno)
                        If ritorno = 0 Then Exit Sub
                    Next
                Next
            Next
        Next
    End Sub
    ''' <summary>
    ''' Writes the six components (three forces, three moments) for station puncam of stretch punast
    ''' into the current po1_ record. Components are interpolated between two stored stations and
    ''' then rotated from the element's local axes to the column axes.
    ''' </summary>
    Sub po2_aggiungiSestetto(ByVal sas As p_leggi3D.LegAst, ByVal puncas As Integer, _
           ByVal punses As Integer, ByVal punast As Integer, ByVal puncam As Integer, _
           ByRef ritorno As Integer)
        ritorno = 1
        If puncam = 0 Then
            ' A new record is opened only for station 0, and stations 1 and 2 write into
            ' po1_nrosol - 1. Calls must therefore arrive in the order 0, 1, 2 for each stretch,
            ' as leggiSollecitazioni makes them.
            ritorno = incrIndice_(po1_nrosol, UBound(po1_puncas), "Sollecitazioni agenti.", 1, 0)
            If ritorno = 0 Then Exit Sub
        End If
        po1_puncas(po1_nrosol - 1) = puncas
        po1_punses(po1_nrosol - 1) = punses
        po1_punast(po1_nrosol - 1) = punast

        Dim coef1_pil3d, coef2_pil3d As Double
        Dim past_pil3d, ppro_pil3d As Integer
        puntatoriPilastro3d(punast, puncam, sas.nropro, past_pil3d, ppro_pil3d, coef1_pil3d, coef2_pil3d, ritorno)
        If ritorno = 0 Then Exit Sub
        ' ipun is the stored index of station ppro for this element and subcase. Stations are
        ' spaced by nroses entries, so ftext is the next station along the element.
        Dim ipun As Integer = sas.punPosSol_(pil_imp3d.nomata(past_pil3d), punses, ppro_pil3d, ritorno)
        If ritorno = 0 Then Exit Sub
        Dim ftext As Integer = ipun + sas.nroses
        Dim fxasta, fyasta, fzasta, rxasta, ryasta, rzasta As Double
        ' Linear interpolation. With weights 0.75 and 0.25, the result is three quarters of the
        ' lower station's value plus one quarter of the upper one's.
        fxasta = sas.forx(ipun) * coef1_pil3d + sas.forx(ftext) * coef2_pil3d
        fyasta = sas.fory(ipun) * coef1_pil3d + sas.fory(ftext) * coef2_pil3d
        fzasta = sas.forz(ipun) * coef1_pil3d + sas.forz(ftext) * coef2_pil3d

        rxasta = sas.momx(ipun) * coef1_pil3d + sas.momx(ftext) * coef2_pil3d
        ryasta = sas.momy(ipun) * coef1_pil3d + sas.momy(ftext) * coef2_pil3d
        rzasta = sas.momz(ipun) * coef1_pil3d + sas.momz(ftext) * coef2_pil3d

        ' The element's rotation about its own axis decides the mapping. X is never changed; at 90
        ' degrees Y = -Z and Z = Y; at 180 degrees both change sign; at 270 degrees Y = Z and Z =
        ' -Y. Any other rotation writes nothing to the arrays for this station.
        If pil_imp3d.rotasta_(past_pil3d) = 0 Then
            po1_Fx(po1_nrosol - 1, puncam) = fxasta
            po1_Fy(po1_nrosol - 1, puncam) = fyasta
            po1_Fz(po1_nrosol - 1, puncam) = fzasta

            po1_Rx(po1_nrosol - 1, puncam) = rxasta
            po1_Ry(po1_nrosol - 1, puncam) = ryasta
            po1_Rz(po1_nrosol - 1, puncam) = rzasta
        ElseIf pil_imp3d.rotasta_(past_pil3d) = 90 Then
            po1_Fx(po1_nrosol - 1, puncam) = fxasta
            po1_Fy(po1_nrosol - 1, puncam) = -fzasta
            po1_Fz(po1_nrosol - 1, puncam) = fyasta

            po1_Rx(po1_nrosol - 1, puncam) = rxasta
            po1_Ry(po1_nrosol - 1, puncam) = -rzasta
            po1_Rz(po1_nrosol - 1, puncam) = ryasta

        ElseIf pil_imp3d.rotasta_(past_pil3d) = 180 Then
            po1_Fx(po1_nrosol - 1, puncam) = fxasta
            po1_Fy(po1_nrosol - 1, puncam) = -fyasta
            po1_Fz(po1_nrosol - 1, puncam) = -fzasta

            po1_Rx(po1_nrosol - 1, puncam) = rxasta
            po1_Ry(po1_nrosol - 1, puncam) = -ryasta
            po1_Rz(po1_nrosol - 1, puncam) = -rzasta

        ElseIf pil_imp3d.rotasta_(past_pil3d) = 270 Then
            po1_Fx(po1_nrosol - 1, puncam) = fxasta
            po1_Fy(po1_nrosol - 1, puncam) = fzasta
            po1_Fz(po1_nrosol - 1, puncam) = -fyasta
            po1_Rx(po1_nrosol - 1, puncam) = rxasta
            po1_Ry(po1_nrosol - 1, puncam) = rzasta
            po1_Rz(po1_nrosol - 1, puncam) = -ryasta
        End If

    End Sub
    ''' <summary>
    ''' Gives the column element, the lower station index and the two weights for a station. Station
    ''' 0 is the first station of the stretch's base element, with weights 1 and 0. Station 2 is the
    ''' last station of the stretch's top element, using index numpro - 2 with weights 0 and 1.
    ''' Station 1 is found by walking the stretch's elements to its mid-length.
    ''' </summary>
    Sub puntatoriPilastro3d(ByVal punast As Integer, ByVal puncam As Integer, ByVal numpro As Integer, _
    ByRef past_pil3d As Integer, ByRef ppro_pil3d As Integer, ByRef coef1_pil3d As Double, _
    ByRef coef2_pil3d As Double, ByRef ritorno As Integer)
        Dim dis_ini, distot, dis_prec, inc As Double
        Dim ia, numasta As Integer
        ritorno = 1
        If puncam = 1 Then
            dis_ini = lunghezzaAsta_pil3d_(punast, ritorno)
            If ritorno = 0 Then Exit Sub
            ' Mid-length of the whole stretch. For stations 0 and 2 this stays 0, but those
            ' branches exit before it is used.
            dis_ini /= 2
        End If
        'cerco l'estremo iniziale e la lunghezza dell'asta in cui e'inserita la sollecitazione
        Dim punastainser As Integer = -1
        For ia = 0 To pil_imp3d.nroate - 1
            If pil_imp3d.ataBas(ia) = 1 Then
                punastainser = punastainser + 1
                ' Distances restart at each stretch, so dis_prec and distot are measured from the
                ' stretch's base.
                dis_prec = 0
                distot = 0
            End If
            If punastainser = punast Then
                If puncam = 0 Then
                    ppro_pil3d = 0
                    coef1_pil3d = 1
                    coef2_pil3d = 0
                    past_pil3d = ia
                    Exit For
                End If
                If puncam = 2 Then
                    'puncam viene posto uguale a 2 nelle ultime due sezioni
                    'controllo che al momento di individuare le sezioni in cui ci sono delle sollecitazioni
                    'siamo sull'ultimo tratto o sull'ultima asta
                    If ia = pil_imp3d.nroate - 1 Then
                        GoTo inserisci
                    Else
                        'se non si e' sull'ultima asta si controlla che si sia sull'ultima asta del tratto
                        If ia <> pil_imp3d.nroate - 1 AndAlso pil_imp3d.ataBas(ia + 1) = 1 Then
                            GoTo inserisci
                        Else
                            Continue For
                        End If

                    End If
inserisci:
                    ppro_pil3d = numpro - 2
                    coef1_pil3d = 0
                    coef2_pil3d = 1
                    past_pil3d = ia
                    Exit For
                End If


                numasta = str_imp3d.punAstaDaNome_(pil_imp3d.nomata(ia))
                inc = str_imp3d.astaLunghezza_(numasta)
                distot = distot + inc
                ' Worked example: a stretch of elements 300 and 200 long with numpro = 5 gives
                ' mid-length 250, inside the first element. Station spacing is 300 / 4 = 75, the
                ' station is Int(250 / 75) = 3, and the weights are 1 - 25/75 = 0.667 and 0.333.
                If dis_ini >= dis_prec And dis_ini <= distot Then
                    'se e' compreso in un'asta
                    Dim dis_l As Double = dis_ini - dis_prec
                    Dim lung As Double = inc / (numpro - 1)
                    ppro_pil3d = Int(dis_l / lung)
                    coef1_pil3d = 1 - (dis_l - ppro_pil3d * lung) / lung
                    coef2_pil3d = 1 - coef1_pil3d
                    past_pil3d = ia
                    Exit For
                Else
                    dis_prec = distot
                End If
            End If
        Next
        ' The For loop leaves ia equal to nroate only when no Exit For was reached, which means
        ' the station was not found.
        If ia = pil_imp3d.nroate Then
            ritorno = 0
            MsgBox("Errore nel caricare le sollecitazioni.", MsgBoxStyle.Exclamation, TITOLOLOC)
            Exit Sub
        End If
        'se sono orientate nel verso contrario ribalto l'estremo ed inverto i coefficienti
        If pil_imp3d.ataInv(past_pil3d) = 1 Then
            ppro_pil3d = numpro - 2 - ppro_pil3d
            scambio(coef1_pil3d, coef2_pil3d)
        End If
    End Sub
    ''' <summary>
    ''' Sums the lengths from the stretch's base element up to, but not including, the next base
    ''' element. ritorno stays 0 when the stretch index does not exist, and the result is then 0.
    ''' </summary>
    Function lunghezzaAsta_pil3d_(ByVal punast As Integer, ByRef ritorno As Integer) As Double
        Dim da, iaa, iaa2 As Integer
        Dim lung As Double
        ritorno = 0
        'trovo il tratto e la lunghezza del tratto
        da = -1
        For iaa = 0 To pil_imp3d.nroate - 1
            If pil_imp3d.ataBas(iaa) = 1 Then
                da = da + 1
            End If

            If da = punast Then
                ritorno = 1
                lung = str_imp3d.astaLunghezza_(str_imp3d.punAstaDaNome_(pil_imp3d.nomata(iaa)))
                For iaa2 = iaa + 1 To pil_imp3d.nroate - 1
                    If pil_imp3d.ataBas(iaa2) = 1 Then Exit For
                    lung += str_imp3d.astaLunghezza_(str_imp3d.punAstaDaNome_(pil_imp3d.nomata(iaa2)))
                Next
                Exit For
            End If
        Next
        If ritorno = 0 Then
            MsgBox("Asta non trovata.", MsgBoxStyle.Exclamation, "LUNGHEZZA ASTA - MODELLO 3D")
        End If

        Return lung

    End Function
    ''' <summary>
    ''' Keeps only cases whose TIPOVER is slu, slu_ger, rara, freq or qperm, in any letter case, up
    ''' to the 50-case limit of incrIndice_. The count is reset only after the file read succeeds,
    ''' so a failed read leaves the previous cases in place.
    ''' </summary>
    Sub riempiCasi(Optional ByRef ritorno As Integer = 1)
        Dim laste3d As New p_leggi3D.LegCas
        laste3d.legcas(p_gest.gest.Gestionale.ge2_dir.dirlav, "", ritorno)
        If ritorno = 0 Then Exit Sub
        pcs_nrocas = 0
        For ii As Integer = 0 To laste3d.nrocas_cas - 1
            Dim tipoverS As String = VarieBanali.estraistringadiretto_(laste3d.infagg_cas(ii), "TIPOVER", "", 0, 0)
            If LCase(tipoverS) = "slu" Or LCase(tipoverS) = "slu_ger" Or LCase(tipoverS) = "rara" Or LCase(tipoverS) = "freq" Or LCase(tipoverS) = "qperm" Then
                ritorno = incrIndice_(pcs_nrocas, 50, "casi utili - 3D", 1, 0)
                If ritorno = 0 Then Exit Sub
                pcs_nom3d(pcs_nrocas - 1) = laste3d.nomcas_cas(ii)
                pcs_nroses(pcs_nrocas - 1) = laste3d.nroses_cas(ii)
                pcs_descr(pcs_nrocas - 1) = laste3d.descas_cas(ii)
                pcs_infagg(pcs_nrocas - 1) = laste3d.infagg_cas(ii)
            End If
        Next
        ' Runs once all kept cases are in the pcs_ arrays.
        pc2_splitta_infagg()
    End Sub

    ''' <summary>
    ''' The number of base flags is the column's stretch count. Forces can only be mapped when it
    ''' equals pi2_nroast.
    ''' </summary>
    Sub compatibilitaAste(ByVal c3d1 As pilastro3D, Optional ByRef ritorno As Integer = 1)
        ritorno = 1
        Dim ia, cta As Integer

        cta = 0
        For ia = 0 To pil_imp3d.nroate - 1
            If pil_imp3d.ataBas(ia) = 1 Then cta = cta + 1
        Next
        If cta <> pi2_nroast Then
            ritorno = 0
            MsgBox("Numero aste non congruente.", MsgBoxStyle.Information, TITOLOLOC)
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' Walks the column's elements from bottom to top. Each base element opens a stretch with its
    ''' length, section and buckling sheet, and collects the beams and shells meeting its lower
    ''' node, which gets the same index as the stretch. Non-base elements only add their length to
    ''' the open stretch. The top end is handled after the loop as node pi2_nroast.
    ''' </summary>
    Sub importaCarpenteria3D(Optional ByRef ritorno As Integer = 1)
        ritorno = 1
        Dim ia, puncor, pcoinc, pcoi, pcof As Integer
        Dim lasta As Double
        pi2_nroast = 0
        pi3_nrosez = 0
        lasta = 0
        If pil_imp3d.nroate = 0 Then
            MsgBox("Numero aste da cercare = 0", MsgBoxStyle.Exclamation, "IMPORTAZIONE DATI DA 3D")
            ritorno = 0
            Exit Sub
        End If
        For ia = 0 To pil_imp3d.nroate - 1
            puncor = str_imp3d.punAstaDaNome_(pil_imp3d.nomata(ia))
            If puncor = -1 Then
                ritorno = 0
                MsgBox("Asta non trovata!", MsgBoxStyle.Critical, "ERRORE IN LETTURA 3D")
                Exit Sub
            End If
            ' Lengths are rounded to whole units before being stored and summed.
            lasta = Math.Round(str_imp3d.astaLunghezza_(puncor))
            pcoi = str_imp3d.m3d_punco1(puncor)
            pcof = str_imp3d.m3d_punco2(puncor)
            ' Swaps the ends of downward elements, so pcoi is always the lower point and pcof the
            ' upper one.
            If pil_imp3d.ataInv(ia) = 1 Then
                scambio(pcoi, pcof)
            End If
            ' Lower point of the first element, which is the column's base node, used later for
            ' its constraint.
            If ia = 0 Then pcoinc = pcoi
            'Se la campata è un appoggio
            If pil_imp3d.ataBas(ia) = 1 Then
                pi2_nroast = pi2_nroast + 1
                ' -1 means no beam section has been found at this node yet.
                pi2_psetra(pi2_nroast - 1) = -1
                pi2_lunast(pi2_nroast - 1) = lasta
                pi2_lp_ger(pi2_nroast - 1) = lasta
                pi2_punsez(pi2_nroast - 1) = puntatoreSezioneDa3D_(str_imp3d.m3d_punsez(puncor), ritorno, , pil_imp3d.rotasta_(ia))
                If ritorno = 0 Then Exit Sub
                pi2_punins(pi2_nroast - 1) = puntatoreInstabilDa3D_(str_imp3d.m3d_punins(puncor), ritorno, , pil_imp3d.rotasta_(ia))
                If ritorno = 0 Then Exit Sub
                'TRAVI INCIDENTI 
                cercaTraviIncidenti(ia, pcoi, pi2_nroast - 1, ritorno)
                If ritorno = 0 Then Exit Sub
                cercaGusciIncidenti(ia, pcoi, pi2_nroast - 1, ritorno)
                If ritorno = 0 Then Exit Sub
            Else
                ' Relies on element 0 being a base element, which leggipil3D always sets.
                ' Otherwise the index here would be -1.
                pi2_lunast(pi2_nroast - 1) += lasta
            End If
        Next
        'segnalo che dopo l'ultimo appoggio non ci sono travi
        pi2_psetra(pi2_nroast) = -1
        'cerco traviIncidenti
        cercaTraviIncidenti(pil_imp3d.nroate - 1, pcof, pi2_nroast, ritorno)
        If ritorno = 0 Then Exit Sub
        'cerco gusci incidenti
        cercaGusciIncidenti(pil_imp3d.nroate - 1, pcof, pi2_nroast, ritorno)
        If ritorno = 0 Then Exit Sub
        'cerco le dati del nodo iniziale
        leggiPilnto(pcoinc, ritorno)
        If ritorno = 0 Then Exit Sub
        ' A base node with no incident beam or shell is treated as having a base block, even when
        ' the constraint read gave 0.
        If pi2_psetra(0) = -1 Then
            pi2_prepli = 1
        End If


    End Sub
    ''' <summary>
    ''' Reads the constraint at the column's base node. Type "P" sets the block flag and its data:
    ''' field 4 is spepli, fields 2 and 3 are the two widths, fields 5 and 6 the two offsets, and
    ''' field 7 is dxpli.
    ''' </summary>
    Sub leggiPilnto(ByVal pcobas As Integer, ByRef ritorno As Integer)
        Dim puno0 As Integer = str_imp3d.m3d_vinnod(str_imp3d.PunNodoDaPunCor_(pcobas, 1))
        If (str_vin3d.tipvin(puno0) = "P") Then
            pi2_prepli = 1
            pi2_spepli = str_vin3d.datvin(puno0, 4)
            ' If the constraint's angle is within π/4 of the first element's orientation, the
            ' widths and offsets map directly. Otherwise the Y and Z values are swapped.
            If rette_quasi_parallele_(angoloDaGradiARad_(str_vin3d.datvin(puno0, 1)), angoloDaGradiARad_(pil_imp3d.angOri(0)), 0.7853981633974483) Then
                pi2_laYpli = str_vin3d.datvin(puno0, 2)
                pi2_laZpli = str_vin3d.datvin(puno0, 3)
                pi2_dypli = str_vin3d.datvin(puno0, 5)
                pi2_dzpli = str_vin3d.datvin(puno0, 6)
            Else
                pi2_laYpli = str_vin3d.datvin(puno0, 3)
                pi2_laZpli = str_vin3d.datvin(puno0, 2)
                pi2_dypli = str_vin3d.datvin(puno0, 6)
                pi2_dzpli = str_vin3d.datvin(puno0, 5)
            End If
            pi2_dxpli = str_vin3d.datvin(puno0, 7)
        Else
            pi2_prepli = 0
        End If
    End Sub
    ''' <summary>
    ''' Scans every model element for beams meeting node pcor. A candidate must have a positive
    ''' name, differ from the column element at past_pil3d, have an end at pcor, and have an
    ''' inclination no larger than pr1.VuteD(33) degrees. Among the candidates, the section with the
    ''' larger ying_ is kept for the node.
    ''' </summary>
    Sub cercaTraviIncidenti(ByVal past_pil3d As Integer, ByVal pcor As Integer, ByVal punnod As Integer, ByRef ritorno As Integer)
        Dim pt, psez, creataNuova As Integer
        For pt = 0 To str_imp3d.m3d_nroast - 1
            'oltre a controllare che sia diversa dalla pilastrata
            'che abbia un punto in uno dei due punti cardianii
            'che abbia angolo massimo di x e z entrambe minori o
            '(entrambe maggiori o entrambe uguali)
            If str_imp3d.m3d_nomast(pt) > 0 AndAlso (str_imp3d.m3d_nomast(pt) <> pil_imp3d.nomata(past_pil3d)) _
            AndAlso (pcor = str_imp3d.m3d_punco1(pt) Or pcor = str_imp3d.m3d_punco2(pt)) AndAlso _
             Math.Abs(str_imp3d.astaInclinazione_(pt)) <= angoloDaGradiARad_(pr1.VuteD(33)) Then
                ' Reads the candidate's section into the free slot at pi3_nrosez. creataNuova
                ' comes back as 1 when that section was appended rather than matched to an
                ' existing one.
                psez = puntatoreSezioneDa3D_(str_imp3d.m3d_punsez(pt), ritorno, creataNuova, 0)
                If ritorno = 0 Then Exit Sub

                If pi2_psetra(punnod) = -1 Then
                    pi2_psetra(punnod) = psez
                ElseIf pi3(pi2_psetra(punnod)).ying_ < pi3(psez).ying_ Then
                    pi2_psetra(punnod) = psez
                ElseIf creataNuova = 1 Then
                    pi3_nrosez = pi3_nrosez - 1
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Same competition as for beams, but for shells. A shell qualifies when its thickness is above
    ''' 1e-7, it has a vertex at pcor, and its inclination to Z is within pr1.VuteD(33) degrees of
    ''' π/2. Its section is a 100 wide rectangle as thick as the shell. The thickness file is read
    ''' again on every call.
    ''' </summary>
    Sub cercaGusciIncidenti(ByVal past_pil3d As Integer, ByVal pcor As Integer, ByVal punnod As Integer, ByRef ritorno As Integer)
        Dim ig, psez, creataNuova As Integer
        Dim sp As New p_leggi3D.legSpe
        sp.legspe(p_gest.gest.Gestionale.ge2_dir.dirlav, ritorno)
        If ritorno = 0 Then Exit Sub

        For ig = 0 To str_imp3d.m3d_nrogus - 1
            If sp.spepia(str_imp3d.m3d_punspe(ig)) > 1.0E-7 AndAlso str_imp3d.punveGuscioDaPuncor_(ig, pcor) <> -1 AndAlso _
                       Math.Abs((Math.PI / 2) - str_imp3d.inclinazioguscioZ_(ig)) <= angoloDaGradiARad_(pr1.VuteD(33)) Then

                ' The rectangle is built in the free slot first, and the search-or-add step below
                ' then decides whether it becomes a new section.
                se3_inserisciSezioneStandard(pi3(pi3_nrosez), "RETTANGOLARE", ritorno, 100, sp.spepia(str_imp3d.m3d_punspe(ig)), 0, 0, "non_definito")
                If ritorno = 0 Then Exit Sub
                psez = se3_punsezCercaAggiungi_(pi3, pi3_nrosez, ritorno, creataNuova, 1)
                If ritorno = 0 Then Exit Sub
                If pi2_psetra(punnod) = -1 Then
                    pi2_psetra(punnod) = psez
                ElseIf pi3(pi2_psetra(punnod)).ying_ < pi3(psez).ying_ Then
                    pi2_psetra(punnod) = psez
                ElseIf creataNuova = 1 Then
                    pi3_nrosez = pi3_nrosez - 1
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Reads 3D section psez3D into the free slot pi3(pi3_nrosez), rotates it by rotazione degrees,
    ''' positions it and rounds its coordinates to 3 decimals. It then returns the index of an equal
    ''' existing section or of the newly appended one.
    ''' </summary>
    Function puntatoreSezioneDa3D_(ByVal psez3D As Integer, ByRef ritorno As Integer, Optional ByRef creataNuova As Integer = 0, _
Optional ByVal rotazione As Double = 0) As Integer
        creataNuova = 0
        imporSezio_cond.iz4_SezioniSezio3DLeggi(p_gest.gest.Gestionale.ge2_dir.dirlav, p_gest.gest.Gestionale.ge2_dir.dirCus, pi3(pi3_nrosez), psez3D, ritorno)
        If ritorno = 0 Then Return 0
        se3_ruotasezione(pi3(pi3_nrosez), angoloDaGradiARad_(rotazione), 1)
        se3_poszionaSezione(pi3(pi3_nrosez), 0)
        se3_arrotondaCoordinate(pi3(pi3_nrosez), 3)
        Return se3_punsezCercaAggiungi_(pi3, pi3_nrosez, ritorno, creataNuova, 1)
    End Function
    ''' <summary>
    ''' Builds a buckling sheet from the 3D data. For 90 or 270 degree rotations, the Y and Z values
    ''' are swapped. Length codes -2 and -1 become types 1 and 0 with length 300, and any other
    ''' length is kept as type 2. An existing sheet with the same six values is reused; otherwise a
    ''' new one is appended and its index insh1_nrosch - 1 is returned.
    ''' </summary>
    Function puntatoreInstabilDa3D_(ByVal pins3D As Integer, ByRef ritorno As Integer, Optional ByRef creataNuova As Integer = 0, _
    Optional ByVal rotazione As Double = 0) As Integer
        Dim Lins3D(1), Bins3D(1) As Double
        Dim T(1) As Integer
        Dim pins As Integer
        leggiSchedaInstabDa3D(pins3D, Bins3D, Lins3D, ritorno)
        If ritorno = 0 Then Return 0
        ' Fix drops the fraction, so a rotation of 90.7 is handled as 90.
        If Fix(rotazione) = 90 Or Fix(rotazione) = 270 Then
            scambio(Bins3D(0), Bins3D(1))
            scambio(Lins3D(0), Lins3D(1))
        End If
        For ii As Integer = 0 To 1
            ' Rounding makes values such as -1.9 count as the code -2.
            If Math.Round(Lins3D(ii)) = -2 Then
                T(ii) = 1
                Lins3D(ii) = 300
            ElseIf Math.Round(Lins3D(ii)) = -1 Then
                T(ii) = 0
                Lins3D(ii) = 300
            Else
                T(ii) = 2
            End If
        Next
        pins = insh2_scheda_esistente_(Bins3D(0), T(0), Lins3D(0), _
    Bins3D(1), T(1), Lins3D(1))
        If pins = -1 Then
            If insh2_aggiungi_nuova_scheda_(Bins3D(0), T(0), Lins3D(0), _
        Bins3D(1), T(1), Lins3D(1)) = 0 Then Return 0
            pins = insh1_nrosch - 1
        End If
        Return pins
    End Function
    ''' <summary>
    ''' Arrays are reference types, so writes here reach the caller's arrays even though they are
    ''' passed ByVal. Index 0 is Y and index 1 is Z. The whole buckling file is read on every call.
    ''' </summary>
    Sub leggiSchedaInstabDa3D(ByVal pins3D As Integer, ByVal bins3D As Double(), ByVal Lins3D As Double(), ByRef ritorno As Integer)
        Dim leggiIns3d As New p_leggi3D.LegIns
        leggiIns3d.legIns(p_gest.gest.Gestionale.ge2_dir.dirlav, ritorno)
        If ritorno = 0 Then Exit Sub
        bins3D(0) = leggiIns3d.betaY(pins3D)
        bins3D(1) = leggiIns3d.betaZ(pins3D)
        Lins3D(0) = leggiIns3d.lunasY(pins3D)
        Lins3D(1) = leggiIns3d.lunasZ(pins3D)
    End Sub

    Sub leggipil3D(ByRef ritorno As Integer)
        Dim ia, pc, punast0, pcStart, pcEnd As Integer
        Dim tma_punast0 As Integer = -1
        Dim VersS As Double() = {0, 0, 0} 'verso parametro d'imperfezione asta
        ritorno = 1
        ' Skips the two-character "ID" prefix that ServizioRiempioCerca adds. Val then stops at
        ' the first non-numeric character, so the description that follows is ignored. With the
        ' "cerca" placeholder selected, the result is 0.
        pc = Val(Strings.Right(c_cerca.Text, Len(c_cerca.Text) - 2))
        For ia = 0 To str_imp3d.m3d_pilnro - 1
            If pc = str_imp3d.m3d_pilid(ia) Then
                tma_punast0 = ia
                Exit For
            End If
        Next
        If tma_punast0 = -1 Then
            ritorno = 0
            MsgBox("Pilastro non trovato." & vbCr & "ID: " & pc, MsgBoxStyle.Exclamation, "ERRORE")
            Exit Sub
        End If

        '''''''''carica asta zero e semipilastro nella pilastrata
        pil_imp3d.ID_ele = pc
        pil_imp3d.nroate = str_imp3d.m3d_pilnra(tma_punast0)
        pil_imp3d.despil = str_imp3d.m3d_pildes(tma_punast0)
        pil_imp3d.pilpri = str_imp3d.m3d_pilpri(tma_punast0)
        ' Both seismic factors are raised to at least 1.0.
        pil_imp3d.qsism = Math.Max(1.0, str_imp3d.m3d_s8_qOri)
        pil_imp3d.muphi = Math.Max(1.0, str_imp3d.m3d_s8_muphi)
        For ia = 0 To pil_imp3d.nroate - 1
            ' The column's element names are stored in consecutive slots of the connection list,
            ' starting at m3d_pilppa.
            pil_imp3d.nomata(ia) = str_imp3d.m3d_conast(str_imp3d.m3d_pilppa(tma_punast0) + ia)
            punast0 = str_imp3d.punAstaDaNome_(pil_imp3d.nomata(ia))
            pil_imp3d.angOri(ia) = str_ori3d.angolo_ori(str_imp3d.m3d_punori(punast0))
            ' An element joins the previous stretch (ataBas = 0) only when it is not the first, is
            ' no longer than pr1.VuteD(79), and has a shell along it. Element 0 is therefore
            ' always a base element.
            If ia > 0 AndAlso str_imp3d.astaLunghezza_(punast0) <= pr1.VuteD(79) _
             AndAlso str_imp3d.pungusDaLatoSuAsta_(punast0) <> -1 Then
                pil_imp3d.ataBas(ia) = 0
            Else
                pil_imp3d.ataBas(ia) = 1
            End If

            punast0 = str_imp3d.punAstaDaNome_(pil_imp3d.nomata(ia))
            str_imp3d.VersoriSistemaLocaleAsta(punast0, 0, VersS, Nothing, Nothing)
            ' A negative Z component of the local axis means the element runs downward. It is then
            ' marked inverted and its ends swapped, so nomndo(0, ia) is always the lower node and
            ' nomndo(1, ia) the upper one.
            If VersS(2) < 0 Then
                pil_imp3d.ataInv(ia) = 1
            Else
                pil_imp3d.ataInv(ia) = 0
            End If

            pcStart = str_imp3d.m3d_punco1(punast0)
            pcEnd = str_imp3d.m3d_punco2(punast0)
            If pil_imp3d.ataInv(ia) = 1 Then
                scambio(pcStart, pcEnd)
            End If
            pil_imp3d.nomndo(0, ia) = str_imp3d.nomeNodoDaPunCor_(pcStart, 1)
            pil_imp3d.nomndo(1, ia) = str_imp3d.nomeNodoDaPunCor_(pcEnd, 1)
        Next
    End Sub


    ''' <summary>
    ''' Projects each element that is not a construction line onto the preview plane using the two
    ''' angles, and draws it in its model colour. Elements of the loaded column get t1 = -2.5
    ''' instead of 0. Drawing stops if a line cannot be added (indice = 0); otherwise the view is
    ''' scaled to the control and plotted.
    ''' </summary>
    Sub disegnoAnteprima()
        Dim ia, ja As Integer
        Dim alfa, beta As Double
        alfa = Val(c_alfa.Text)
        beta = Val(c_beta.Text)
        Dim t1 As Double
        Dim t3 As Double
        Dim indice As Integer
        Dim x1, y1, x2, y2 As Double
        t3 = 100
        dg_imp3d.svuotaDataBase(t3, pr1.VuteI(1))

        For ia = 0 To str_imp3d.m3d_nroast - 1
            If (str_imp3d.lineaDiCostruzione_(ia) <> 1) Then
                x1 = xcoor_asso_(str_imp3d.m3d_x(str_imp3d.m3d_punco1(ia)), str_imp3d.m3d_y(str_imp3d.m3d_punco1(ia)), _
                str_imp3d.m3d_z(str_imp3d.m3d_punco1(ia)), alfa, beta)
                y1 = zcoor_asso_(str_imp3d.m3d_x(str_imp3d.m3d_punco1(ia)), str_imp3d.m3d_y(str_imp3d.m3d_punco1(ia)), _
                str_imp3d.m3d_z(str_imp3d.m3d_punco1(ia)), alfa, beta)
                x2 = xcoor_asso_(str_imp3d.m3d_x(str_imp3d.m3d_punco2(ia)), str_imp3d.m3d_y(str_imp3d.m3d_punco2(ia)), _
                str_imp3d.m3d_z(str_imp3d.m3d_punco2(ia)), alfa, beta)
                y2 = zcoor_asso_(str_imp3d.m3d_x(str_imp3d.m3d_punco2(ia)), str_imp3d.m3d_y(str_imp3d.m3d_punco2(ia)), _
                str_imp3d.m3d_z(str_imp3d.m3d_punco2(ia)), alfa, beta)

                t1 = 0
                ' ID_ele > 0 means a column is loaded, so its elements are marked.
                If pil_imp3d.ID_ele > 0 Then
                    For ja = 0 To pil_imp3d.nroate - 1
                        If pil_imp3d.nomata(ja) = str_imp3d.m3d_nomast(ia) Then
                            t1 = -2.5
                            Exit For
                        End If
                    Next
                End If

                dg_imp3d.aggiungiLinea(x1, y1, x2, y2, VarieBanDrawing.ColInteroDaDolmen_(str_imp3d.m3d_colast(ia)), t1, "non_presente", 0, 0, indice, System.Drawing.Drawing2D.DashStyle.Solid, "IMPORTA DATI - DISEGNO ANTEPRIMA 3D")
                If indice = 0 Then Exit Sub
            End If
        Next
        dg_imp3d.scalaOttimizzata(c_anteprima)
        dg_imp3d.plottoDatabase(c_anteprima)

    End Sub

    Function xcoor_asso_(ByVal xc As Double, ByVal yc As Double, ByVal zc As Double, ByVal alfa As Double, _
    ByVal beta As Double) As Double
        ' Rotation about the vertical axis by beta degrees. The result does not depend on alfa or
        ' zc. For example, beta = 0 gives xc and beta = 90 gives yc.
        Return (xc * Math.Cos(beta * Math.PI / 180) + yc * Math.Sin(beta * Math.PI / 180))
    End Function

    Function zcoor_asso_(ByVal xc As Double, ByVal yc As Double, ByVal zc As Double, ByVal alfa As Double, _
    ByVal beta As Double) As Double
        ' Tilts the view by alfa degrees. For example, alfa = 0 returns zc, a pure elevation,
        ' while alfa = 90 returns the rotated plan coordinate.
        Return (-xc * Math.Sin(alfa * Math.PI / 180) * Math.Sin(beta * Math.PI / 180) + _
        yc * Math.Sin(alfa * Math.PI / 180) * Math.Cos(beta * Math.PI / 180) + _
        zc * Math.Cos(alfa * Math.PI / 180))
    End Function

    Sub AggiornaPannelloImporta()
        ' Setting controls from code raises their change events. The flag makes those handlers
        ' exit, so the refresh does not write back into pil_imp3d.
        disattivaclick = 1
        c_id.Text = pil_imp3d.ID_ele
        c_descri.Text = pil_imp3d.despil
        c_tipo.Items.Clear()
        c_tipo.Items.Add("secondario")
        c_tipo.Items.Add("principale")
        ' Index 0 is "secondario" and 1 is "principale", matching pilpri.
        c_tipo.SelectedIndex = pil_imp3d.pilpri
        riempiNomiAste()
        disattivaclick = 0
    End Sub
    ''' <summary>
    ''' Fills the ten rows starting at element punas0. By default that is the element now shown in
    ''' the first row. The start is clamped so the last page stays full. For example, with 14
    ''' elements a start of 8 becomes min(8, 4) = 4, showing elements 5 to 14. With fewer than 10
    ''' elements the start is 0.
    ''' </summary>
    Sub riempiNomiAste(Optional ByVal punas0 As Integer = -1)
        Dim ia, puncas, statodisattivaclick As Integer
        ' Saves the caller's flag, because this routine runs both inside AggiornaPannelloImporta
        ' (flag already 1) and from the scrollbar.
        statodisattivaclick = disattivaclick
        disattivaclick = 1
        If punas0 = -1 Then
            punas0 = CInt(Val(cindice_(0).Text) - 1)
        End If
        punas0 = Math.Min(punas0, pil_imp3d.nroate - NRORIG_IMP3D)
        punas0 = Math.Max(punas0, 0)
        c_numaste.Text = pil_imp3d.nroate


        For ia = 0 To 9
            puncas = punas0 + ia
            If puncas < pil_imp3d.nroate Then
                cindice_(ia).Text = puncas + 1
                cna_(ia).Text = pil_imp3d.nomata(puncas)
                cab_(ia).Checked = VarieBanali.BooleanoDaIntero_(pil_imp3d.ataBas(puncas))
                cindice_(ia).Visible = True
                cna_(ia).Visible = True
                cab_(ia).Visible = True
            Else
                cindice_(ia).Visible = False
                cna_(ia).Visible = False
                cab_(ia).Visible = False
            End If
        Next
        If pil_imp3d.nroate > NRORIG_IMP3D Then
            c_Vscroll1.Visible = True
            c_Vscroll1.Minimum = 0
            c_Vscroll1.Maximum = pil_imp3d.nroate - 1
            c_Vscroll1.Value = punas0
        Else
            c_Vscroll1.Visible = False
        End If
        disattivaclick = 0

        ' Restores the caller's state, overriding the 0 set just above.
        disattivaclick = statodisattivaclick
    End Sub
    ''' <summary>
    ''' Row 0 is "cerca", so column ia sits at row ia + 1. The row matching the loaded column's ID
    ''' is preselected, or the placeholder if none matches. The flag stops the selection change from
    ''' reloading the column.
    ''' </summary>
    Sub ServizioRiempioCerca()
        Dim ia, indice As Integer
        disattivaclick = 1
        indice = 0
        c_cerca.Items.Clear()
        c_cerca.Items.Add("cerca")
        For ia = 0 To str_imp3d.m3d_pilnro - 1
            If str_imp3d.m3d_pilid(ia) = pil_imp3d.ID_ele Then
                indice = ia + 1
            End If
            Dim narid As String = "ID" & frm.formatta.testoformattato_(str_imp3d.m3d_pilid(ia), 3, 2, 1, "0")

            If str_imp3d.m3d_pilpri(ia) = 1 Then
                narid = narid + " pri. "
            Else
                narid = narid + " sec. "
            End If
            narid = narid + str_imp3d.m3d_pildes(ia)
            c_cerca.Items.Add(narid)
        Next
        c_cerca.SelectedIndex = indice
        disattivaclick = 0

    End Sub
    ''' <summary>
    ''' Maps rows 0 to 9 to their controls. Any other index falls through to row 9, as in cna_ and
    ''' cab_.
    ''' </summary>
    Function cindice_(ByVal punInd As Integer) As Label
        If punInd = 0 Then Return c_indice00
        If punInd = 1 Then Return c_indice01
        If punInd = 2 Then Return c_indice02
        If punInd = 3 Then Return c_indice03
        If punInd = 4 Then Return c_indice04
        If punInd = 5 Then Return c_indice05
        If punInd = 6 Then Return c_indice06
        If punInd = 7 Then Return c_indice07
        If punInd = 8 Then Return c_indice08
        Return c_indice09
    End Function
    Function cna_(ByVal punInd As Integer) As TextBox
        If punInd = 0 Then Return c_na00
        If punInd = 1 Then Return c_na01
        If punInd = 2 Then Return c_na02
        If punInd = 3 Then Return c_na03
        If punInd = 4 Then Return c_na04
        If punInd = 5 Then Return c_na05
        If punInd = 6 Then Return c_na06
        If punInd = 7 Then Return c_na07
        If punInd = 8 Then Return c_na08
        Return c_na09
    End Function
    Function cab_(ByVal punInd As Integer) As CheckBox
        If punInd = 0 Then Return c_ab00
        If punInd = 1 Then Return c_ab01
        If punInd = 2 Then Return c_ab02
        If punInd = 3 Then Return c_ab03
        If punInd = 4 Then Return c_ab04
        If punInd = 5 Then Return c_ab05
        If punInd = 6 Then Return c_ab06
        If punInd = 7 Then Return c_ab07
        If punInd = 8 Then Return c_ab08
        Return c_ab09
    End Function
    '''''''''''procedure tipiche delle form
    Private Sub imp3d_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ritorno As Integer
        ''''''''''''''''''''''''imposta colori di sfondo
        c_salva_dopo_inp3d.Checked = False
        c_messaggio.Visible = False
        impostacolsfondo(dg_imp3d, c_anteprima)
        ' The working column starts as a copy of the current one, so its ID can preselect the
        ' search list and decide the mode below.
        gestioneClassiPilastro3D.pil3d_copiadatabase(p3d, pil_imp3d)
        str_imp3d.legstr(p_gest.gest.Gestionale.ge2_dir.dirlav, "struttur.str", ritorno, 1, 0)
        If ritorno = 0 Then Me.Close() : Exit Sub
        str_ori3d.legori(p_gest.gest.Gestionale.ge2_dir.dirlav, ritorno)
        If ritorno = 0 Then Me.Close() : Exit Sub
        str_vin3d.LegVin(p_gest.gest.Gestionale.ge2_dir.dirlav, ritorno)
        If ritorno = 0 Then Me.Close() : Exit Sub
        ServizioRiempioCerca()

        ' Modes 0 and 3 import everything, and modes 1 and 4 import forces only. Any other mode,
        ' with a known ID, just loads the column for the user. If loading fails, the form stays
        ' open without a refreshed panel.
        If pilda3d_come = 0 Or pilda3d_come = 3 Then 'per principale
            c_impCarp.Checked = True
            c_resetArmatura.Checked = True
            c_impSoll.Checked = True
            c_impID.Checked = True
            leggipil3D(ritorno)
            If ritorno = 0 Then Exit Sub
        ElseIf pilda3d_come = 1 Or pilda3d_come = 4 Then 'per secondario
            c_impCarp.Checked = False
            c_resetArmatura.Checked = False
            c_impSoll.Checked = True
            c_impID.Checked = False
            leggipil3D(ritorno)
            If ritorno = 0 Then Exit Sub
        Else
            If pil_imp3d.ID_ele <> -1 Then
                leggipil3D(ritorno)
                If ritorno = 0 Then Exit Sub
            End If
        End If
        AggiornaPannelloImporta()
        disegnoAnteprima()
        ' Any mode other than -1 runs the import at once, without waiting for the user.
        If pilda3d_come <> -1 Then tastoOk()
    End Sub
    Private Sub c_Vscroll1_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles c_Vscroll1.Scroll
        riempiNomiAste(e.NewValue)
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    Private Sub c_descri_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_descri.TextChanged
    End Sub
    ''' <summary>
    ''' A user choice rebuilds pil_imp3d from the 3D data, which discards base flags changed by
    ''' hand.
    ''' </summary>
    Private Sub c_cerca_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cerca.SelectedIndexChanged
        Dim ritorno As Integer
        If disattivaclick = 1 Or c_cerca.SelectedIndex <= 0 Then Exit Sub
        leggipil3D(ritorno)
        If ritorno = 0 Then Exit Sub
        AggiornaPannelloImporta()
        disegnoAnteprima()
    End Sub
    Private Sub c_alfa_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_alfa.KeyDown
        Dim tb As TextBox
        tb = sender
        TbKeyDown(tb, e)
    End Sub
    Private Sub c_alfa_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_alfa.LostFocus
        Dim tb As TextBox
        tb = sender
        TbValuta(tb)
    End Sub
    Private Sub c_alfa_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_alfa.TextChanged

    End Sub
    Private Sub c_beta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_beta.KeyDown
        Dim tb As TextBox
        tb = sender
        TbKeyDown(tb, e)
    End Sub
    Private Sub c_beta_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_beta.LostFocus
        Dim tb As TextBox
        tb = sender
        TbValuta(tb)
    End Sub
    Private Sub c_beta_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_beta.TextChanged

    End Sub
    Private Sub c_impCarp_CheckedChanged(sender As Object, e As EventArgs) Handles c_impCarp.CheckedChanged

    End Sub
    ''' <summary>
    ''' Each list checkbox forwards to cbChanged, which finds its row and element.
    ''' </summary>
    Private Sub c_ab01_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_ab01.CheckedChanged
        Dim cb As CheckBox
        cb = sender
        cbChanged(cb)
    End Sub
    Private Sub c_ab05_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_ab05.CheckedChanged
        Dim cb As CheckBox
        cb = sender
        cbChanged(cb)
    End Sub
    Private Sub c_ab00_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_ab00.CheckedChanged
        Dim cb As CheckBox
        cb = sender
        cbChanged(cb)
    End Sub
    Private Sub c_ab02_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_ab02.CheckedChanged
        Dim cb As CheckBox
        cb = sender
        cbChanged(cb)
    End Sub
    Private Sub c_ab03_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_ab03.CheckedChanged
        Dim cb As CheckBox
        cb = sender
        cbChanged(cb)
    End Sub
    Private Sub c_ab04_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_ab04.CheckedChanged
        Dim cb As CheckBox
        cb = sender
        cbChanged(cb)
    End Sub
    Private Sub c_ab06_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_ab06.CheckedChanged
        Dim cb As CheckBox
        cb = sender
        cbChanged(cb)
    End Sub
    Private Sub c_ab07_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_ab07.CheckedChanged
        Dim cb As CheckBox
        cb = sender
        cbChanged(cb)
    End Sub
    Private Sub c_ab08_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_ab08.CheckedChanged
        Dim cb As CheckBox
        cb = sender
        cbChanged(cb)
    End Sub
    Private Sub c_ab09_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_ab09.CheckedChanged
        Dim cb As CheckBox
        cb = sender
        cbChanged(cb)
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.tastoOk()
    End Sub

    Private Sub c_anteprima_SizeChanged(sender As Object, e As EventArgs) Handles c_anteprima.SizeChanged
        ' Redraws only when a column is chosen and updates are not suppressed.
        If disattivaclick = 1 Or c_cerca.SelectedIndex <= 0 Then Exit Sub

        disegnoAnteprima()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' One-shot hide of the save message started in tastoOk.
        c_messaggio.Visible = False
        Timer1.Stop()
    End Sub
End Class
