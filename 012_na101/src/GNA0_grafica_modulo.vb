' Lets the user inspect drawing entities, writes the drawing database out as a graphic file, and
' maintains the tables of text styles and quote styles. The shared model object GNA0_01_mdp and
' the flag GNA0_31_cad2dconnesso decide, in every routine here, whether styles and saves also go
' through the connected model. Styles must exist in dqf before GNA0_10_scriviGrb runs, since text
' and quote entities are written only when a style pointer can be resolved.
' GNA0_10_imposta_stili_testi_quote fills the default styles and then syncs them with the model.
' The two table editors show the same style arrays in a grid dialog and copy the edited values
' back.
Imports System.Drawing.Drawing2D
Imports na101.VarBan
Imports na101.v2d
Imports na101.frm

Module GNA0_grafica_modulo
    '---------------------------------------------------------------------
    '   variabili locali
    '---------------------------------------------------------------------
    Public GNA0_01_mdp As grbC_modello
    ''' <summary>
    ''' Connection flag: only the value 1 enables the model reads, the model style syncs, the locked
    ''' table mode and the model-aware save; any other value keeps all work local.
    ''' </summary>
    Public GNA0_31_cad2dconnesso As Integer
    '---------------------------------------------------------------------
    '   visualizza le informazioni associate ad una linea, arco o testo
    '---------------------------------------------------------------------
    Public Sub GNA0_10_infoDisegno(ByVal dg1 As dbGrafico_cond, ByVal nomogg As PictureBox, ByVal xf As Integer, ByVal yf As Integer, Optional ByRef ritorno As Integer = XUOK)
        Dim gr1 As Graphics
        gr1 = nomogg.CreateGraphics()
        Dim penna1 As New Pen(dg1.rb1_colrab(dg1.dbg_colsfondo))

        Dim tGI0_indoggdaselez, xapp1, pucar1 As Integer
        Dim messaggio As String = ""

        '
        ' mette in sp1 l'oggetto selezionato
        '
        dg1.selezioneDiretta(xf, yf, tGI0_indoggdaselez, xapp1, pucar1, ritorno, 1, 1, 1)
        ' A failed pick returns before anything is cleared, so both GDI objects are released on
        ' this path and on the no-hit path below.
        If (ritorno = XUKO) Then
            penna1.Dispose()
            gr1.Dispose()
            Exit Sub
        End If
        If (tGI0_indoggdaselez = -1) Then
            penna1.Dispose()
            gr1.Dispose()
            Exit Sub
        End If
        '
        ' annulla tutte le selezioni
        '
        dg1.sp2_annulla()
        '
        If (tGI0_indoggdaselez = 0) Then
            '
            ' riga
            '
            dg1.sp1_nrolin = 1
            ' The line becomes the single selected entity; sp2_plotto further down draws it
            ' highlighted.
            dg1.sp1_punlin(0) = xapp1
            messaggio = "Tipo oggetto  : linea" & vbCr & _
                "Puntatore ogg.: " & xapp1 & vbCr & _
                "Descrizione   : " & vbCr & dg1.deslin(xapp1)
            ' The origin code tells what produced the entity: 0 plain, 1 part of a quote, 2
            ' exploded bar, 3 exploded stirrup. For example, grulin = 1 with grplin = 7 gives
            ' "linea quota 7" and prints desquo(7). Any other code is reported as an origin error
            ' instead of raising an exception.
            Select Case dg1.grulin(xapp1)
                Case 0
                    messaggio = messaggio & vbCr & vbCr & _
                        "Origine       : (0) linea semplice" & vbCr & _
                        "Descriz.orig. :     ------"
                Case 1
                    messaggio = messaggio & vbCr & vbCr & _
                        "Origine       : (1) linea quota " & dg1.grplin(xapp1) & vbCr & _
                        "Descriz.orig. : " & dg1.desquo(dg1.grplin(xapp1))
                Case 2
                    messaggio = messaggio & vbCr & vbCr & _
                        "Origine       : (2) linea ferro esploso" & vbCr & _
                        "Descriz.orig. :     ------"
                Case 3
                    messaggio = messaggio & vbCr & vbCr & _
                        "Origine       : (3) linea staffa esplosa" & vbCr & _
                        "Descriz.orig. :     ------"
                Case Else
                    messaggio = messaggio & vbCr & vbCr & _
                        "Origine       : (" & dg1.grulin(xapp1) & ") ERRORE ORIGINE" & vbCr & _
                        "Descriz.orig. :     ------"
            End Select
        ElseIf (tGI0_indoggdaselez = 1) Then
            '
            ' arco o cerchio
            '
            dg1.sp1_nroarc = 1
            dg1.sp1_punarc(0) = xapp1
            messaggio = "Tipo oggetto  : arco o cerchio" & vbCr & _
                "Puntatore ogg.: " & xapp1 & vbCr & _
                "Descrizione   : " & vbCr & dg1.desarc(xapp1)
            ' Uses the same origin codes as lines; for code 1, grparc holds the index of the
            ' owning quote.
            Select Case dg1.gruarc(xapp1)
                Case 0
                    messaggio = messaggio & vbCr & vbCr & _
                        "Origine       : (0) arco/cerchio semplice" & vbCr & _
                        "Descriz.orig. :     ------"
                Case 1
                    messaggio = messaggio & vbCr & vbCr & _
                        "Origine       : (1) arco/cerchio quota " & dg1.grparc(xapp1) & vbCr & _
                        "Descriz.orig. : " & dg1.desquo(dg1.grparc(xapp1))
                Case 2
                    messaggio = messaggio & vbCr & vbCr & _
                        "Origine       : (2) arco/cerchio ferro esploso" & vbCr & _
                        "Descriz.orig. :     ------"
                Case 3
                    messaggio = messaggio & vbCr & vbCr & _
                        "Origine       : (3) arco/cerchio staffa esplosa" & vbCr & _
                        "Descriz.orig. :     ------"
                Case Else
                    messaggio = messaggio & vbCr & vbCr & _
                        "Origine       : (" & dg1.gruarc(xapp1) & ") ERRORE ORIGINE" & vbCr & _
                        "Descriz.orig. :     ------"
            End Select
        ElseIf (tGI0_indoggdaselez = 2) Then
            '
            ' testo
            '
            dg1.sp1_nrotes = 1
            dg1.sp1_puntes(0) = xapp1
            ' Only texts report pucar1, the character position returned by the pick, and the font
            ' description of the entity.
            messaggio = "Tipo oggetto  : testo" & vbCr & _
                "Puntatore ogg.: " & xapp1 & vbCr & _
                "Stringa       : " & dg1.strtes(xapp1) & vbCr & _
                "Puncar        : " & pucar1 & vbCr & _
                "Font          : " & dg1.te1_descrizioneFont_(xapp1) & vbCr & _
                "Descrizione   : " & dg1.destes(xapp1)
            ' Same origin scheme; grptes is read only for code 1, where it indexes desquo.
            Select Case dg1.grutes(xapp1)
                Case 0
                    messaggio = messaggio & vbCr & vbCr & _
                        "Origine       : (0) testo semplice" & vbCr & _
                        "Descriz.orig. :     ------"
                Case 1
                    messaggio = messaggio & vbCr & vbCr & _
                        "Origine       : (1) testo quota " & dg1.grptes(xapp1) & vbCr & _
                        "Descriz.orig. : " & dg1.desquo(dg1.grptes(xapp1))
                Case 2
                    messaggio = messaggio & vbCr & vbCr & _
                        "Origine       : (2) testo ferro esploso" & vbCr & _
                        "Descriz.orig. :     ------"
                Case 3
                    messaggio = messaggio & vbCr & vbCr & _
                        "Origine       : (3) testo staffa esplosa" & vbCr & _
                        "Descriz.orig. :     ------"
                Case Else
                    messaggio = messaggio & vbCr & vbCr & _
                        "Origine       : (" & dg1.grutes(xapp1) & ") ERRORE ORIGINE" & vbCr & _
                        "Descriz.orig. :     ------"
            End Select
        End If
        ' The redraw comes before the modal message, so the highlighted entity stays visible while
        ' the box is open.
        dg1.sp2_plotto(nomogg)
        ' Modal message owned by the main form, with a single OK button.
        mg3_messaggio(messaggio, "INFORMAZIONE ENTITA' DISEGNO", 0, NA1_00_principale, "OK", "", -1, -1, -1, "CheckBox", vbCr)
        penna1.Dispose()
        gr1.Dispose()
    End Sub

    '---------------------------------------------------------------------
    '   scrittura dei file grafici
    '   il dolmengr creato è anche conforme per il dolmenplan
    '   input:
    '       nomout  = nome del file comprensivo di estensione
    '---------------------------------------------------------------------
    Public Sub GNA0_10_scriviGrb(ByVal dg1 As dbGrafico_cond, ByVal nomout As String, ByRef ritorno As Integer)
        Dim grb1 As grbC_file, r1 As Double
        Dim tguida, coldol, tipolinea, puncar As Integer, pslo As Integer, pdpslo As Integer
        Dim numgr As Integer, nome1 As String, ragazz As Double
        Dim vettxy(1) As Double
        Dim xappo1, yappo1, xappo, yappo, xtescen, ytescen As Double
        '
        nome1 = ""
        grb1 = New grbC_file
        '
        ' aggiunta dei livelli
        '
        For tguida = 0 To dg1.numliv - 1

            ' Levels are added first, in database order, so the level numbers read from the entity
            ' descriptions below refer to these entries.
            grb1.dp2_aggiungilivello(dg1.desliv(tguida), ritorno)
            If (ritorno = XUKO) Then
                Exit Sub
            End If
        Next tguida
        '
        ' aggiunta delle righe
        '
        For tguida = 0 To dg1.nrolin - 1
            ' Only plain lines (origin 0) are exported; lines belonging to quotes or exploded bars
            ' are left out.
            If (dg1.grulin(tguida) = 0) Then
                '
                ' tipo linea
                '
                If (dg1.tralin(tguida) = DashStyle.DashDot) Then
                    ' Maps the pen dash style to the file line type: DashDot 1, Dash 2, DashDotDot
                    ' 3, Dot 4. Solid and any other style fall to 0.
                    tipolinea = 1
                ElseIf (dg1.tralin(tguida) = DashStyle.Dash) Then
                    tipolinea = 2
                ElseIf (dg1.tralin(tguida) = DashStyle.DashDotDot) Then
                    tipolinea = 3
                ElseIf (dg1.tralin(tguida) = DashStyle.Dot) Then
                    tipolinea = 4
                Else
                    tipolinea = 0
                End If
                ' Converts the colour with argument 8. A result of 0 is replaced by 2, so no
                ' segment is written with colour code 0.
                coldol = VarieBanDrawing.ColDolmenDaWin_(dg1.collin(tguida), 8)
                If (coldol = 0) Then
                    coldol = 2
                End If

                ' The level number is read from the "punliv" key of the description; for example,
                ' a description containing "punliv=3|" puts the segment on level 3. Val turns a
                ' non-numeric value into 0.
                estraistringadatesto_(dg1.deslin(tguida), "punliv", nome1, "=", "|", 0)
                numgr = Val(nome1)

                ' The endpoints are indexes into the shared coordinate arrays, so xCoor and yCoor
                ' resolve them to actual coordinates.
                grb1.dp2_aggiungisegmento(dg1.xCoor(dg1.p1lin(tguida)), dg1.yCoor(dg1.p1lin(tguida)), _
                                            dg1.xCoor(dg1.p2lin(tguida)), dg1.yCoor(dg1.p2lin(tguida)), _
                                            coldol, tipolinea, numgr, ritorno)
                If (ritorno = XUKO) Then
                    Exit Sub
                End If

            End If
        Next tguida
        '
        ' aggiunta dei testi
        '
        For tguida = 0 To dg1.nrotes - 1
            ' -1 marks "no style resolved". A text whose pointer stays -1 is not written at all.
            pdpslo = -1
            If (dg1.grutes(tguida) = 0) Then
                ' A text style already linked to a model style (ddpslt = 1) reuses the stored
                ' pointer. Otherwise a model style is looked up or created from the local style
                ' values.
                If (dqf.ddpslt(dg1.psltes(tguida)) = 1) Then
                    pdpslo = dqf.pdpslt(dg1.psltes(tguida))
                Else
                    '
                    ' assegnazione stile con criteri tradizionali
                    '
                    pslo = dg1.psltes(tguida)
                    ' Bold is passed in the line-type position of the style call as 2, and
                    ' non-bold as 0.
                    If (dqf.grsslt(pslo)) Then
                        tipolinea = 2
                    Else
                        tipolinea = 0
                    End If
                    coldol = VarieBanDrawing.ColDolmenDaWin_(dqf.colslt(pslo), 8)
                    ' When etcslt is positive the stored height goes through mmForm_cmReali_
                    ' first; otherwise it is passed as stored.
                    If (dqf.etcslt(pslo) > 0) Then
                        r1 = dg1.mmForm_cmReali_(dqf.altslt(pslo))
                    Else
                        r1 = dqf.altslt(pslo)
                    End If

                    ' Returns the model style pointer for this description, height, bold code and
                    ' colour. 9999 and the font name are fixed arguments.
                    pdpslo = GNA0_01_mdp.gr3_puntaStileTesto_(dqf.desslt(pslo), ritorno, _
                                                       9999, _
                                                       r1, tipolinea, coldol, _
                                                       "Courier New")
                    If (ritorno = XUKO) Then
                        Exit Sub
                    End If
                End If
            ElseIf (dg1.grutes(tguida) = 1) Then
                ' Texts that belong to a quote (origin 1) are written only when the quote's style
                ' has link code 1. Exploded-bar texts (origins 2 and 3) keep -1 and are skipped.
                If (dqf.ddpslq(dg1.pslquo(dg1.grptes(tguida))) = 1) Then
                    '
                    ' testo quota in stile speciale
                    '
                    pdpslo = dqf.pdpslq(dg1.pslquo(dg1.grptes(tguida)))
                End If
            End If
            If (pdpslo <> -1) Then
                estraistringadatesto_(dg1.destes(tguida), "punliv", nome1, "=", "|", 0)
                numgr = Val(nome1)
                ' The text angle is stored in the database in one unit and passed through
                ' angoloDaRadAGradi_ before writing; 0 is a fixed argument.
                grb1.dp2_aggiungitesto(dg1.xCoor(dg1.p1tes(tguida)), _
                                       dg1.yCoor(dg1.p1tes(tguida)), _
                                       pdpslo, _
                                       angoloDaRadAGradi_(dg1.angtes(tguida)), _
                                       numgr, 0, _
                                       dg1.strtes(tguida), ritorno)
                If (ritorno = XUKO) Then
                    Exit Sub
                End If
            End If
        Next tguida
        '
        ' aggiunta degli archi e cerchi
        '
        For tguida = 0 To dg1.nroarc - 1
            If (dg1.gruarc(tguida) = 0) Then
                ' A negative stored radius is a flag: its absolute value goes through
                ' mmForm_cmReali_. For example, ragarc = -5 gives r1 = mmForm_cmReali_(5), while
                ' ragarc = 5 is used directly.
                If (dg1.ragarc(tguida) < 0) Then
                    r1 = dg1.mmForm_cmReali_(Math.Abs(dg1.ragarc(tguida)))
                Else
                    r1 = dg1.ragarc(tguida)
                End If
                ' Computes, from the radius, the centre and the two stored angles, the two
                ' boundary points that the file format needs in place of angles; they come back in
                ' xappo1/yappo1 and xappo/yappo.
                op_vett_piani_cond.arco_per_dolmenplan(r1, _
                                                            dg1.xCoor(dg1.p1arc(tguida)), dg1.yCoor(dg1.p1arc(tguida)), _
                                                            dg1.anParc(tguida), dg1.anAarc(tguida), _
                                                            xappo1, yappo1, _
                                                            xappo, yappo)

                ' Written as centre plus the two computed points; colour is converted with
                ' argument 8, and the two 0 values are fixed arguments.
                grb1.dp2_aggiungiCerchioArco(dg1.xCoor(dg1.p1arc(tguida)), dg1.yCoor(dg1.p1arc(tguida)), _
                                                xappo1, yappo1, xappo, yappo, _
                                                VarieBanDrawing.ColDolmenDaWin_(dg1.colarc(tguida), 8), _
                                                0, _
                                                0, _
                                                ritorno)
                If (ritorno = XUKO) Then
                    Exit Sub
                End If
            End If
        Next tguida
        '
        ' scrittura delle quote
        '
        For tguida = 0 To dg1.nroquo - 1
            ' Quote style link code 2 reuses the stored model pointer and code 0 builds one from
            ' local values. Any other code leaves -1, so that quote is not written.
            pdpslo = -1
            If (dqf.ddpslq(dg1.pslquo(tguida)) = 2) Then
                pdpslo = dqf.pdpslq(dg1.pslquo(tguida))
            ElseIf (dqf.ddpslq(dg1.pslquo(tguida)) = 0) Then
                '
                ' stile con caratteristiche tradizionali
                '
                pslo = dg1.pslquo(tguida)
                ' Looks up or creates a quote style in the model using the local height, decimals,
                ' text distance, dot diameter and the two converted colours. "P", 9999, the font
                ' name, 1, 0 and the -1 values are passed unchanged.
                pdpslo = GNA0_01_mdp.gr3_puntaStileQuota_(dqf.desslq(pslo), ritorno, _
                                                           "P", _
                                                           9999, _
                                                           dqf.altslq(pslo), _
                                                           0, _
                                                           "Courier New", _
                                                           dqf.decslq(pslo), _
                                                           dqf.ditslq(pslo), _
                                                           1, _
                                                           -1, _
                                                           dqf.dipslq(pslo), _
                                                           -1, _
                                                           VarieBanDrawing.ColDolmenDaWin_(dqf.cotslq(pslo), 8), _
                                                           VarieBanDrawing.ColDolmenDaWin_(dqf.copslq(pslo), 8), _
                                                           -1)

                If (ritorno = XUKO) Then
                    Exit Sub
                End If
            End If
            If (pdpslo <> -1) Then
                ' The "spoquo" key gives a perpendicular offset for the quote line. CInt rounds it
                ' to a whole number, so for example "spoquo=2.6" gives 3 and a missing or
                ' non-numeric value gives 0.
                estraistringadatesto_(dg1.desquo(tguida), "spoquo", nome1, "=", "|", 0)
                ragazz = CInt(Val(nome1))

                xappo1 = dg1.xCoor(dg1.p1quo(tguida))
                yappo1 = dg1.yCoor(dg1.p1quo(tguida))
                xappo = dg1.xCoor(dg1.p2quo(tguida))
                yappo = dg1.yCoor(dg1.p2quo(tguida))
                '
                ' sposto eventualmente la quota
                '
                If (Math.Abs(ragazz) > 0.0000001) Then
                    ' Builds a vector perpendicular to the segment with length ragazz. Adding it
                    ' to both endpoints moves the quote parallel to itself without changing its
                    ' length.
                    op_vett_piani_cond.vettore_ortogonale_da_segmento_e_fissa_lunghezza(xappo1, yappo1, _
                                                                                            xappo, yappo, _
                                                                                            vettxy, ragazz)
                    op_vett_piani_cond.puntopiuvettore(xappo1, yappo1, xappo1, yappo1, vettxy)
                    op_vett_piani_cond.puntopiuvettore(xappo, yappo, xappo, yappo, vettxy)
                End If

                ' Text position code and text centre coordinates are optional keys in the
                ' description; Val gives 0 for any that are not numeric.
                estraistringadatesto_(dg1.desquo(tguida), "grbposiztesto", nome1, "=", "|", 0)
                puncar = Val(nome1)

                estraistringadatesto_(dg1.desquo(tguida), "xtescen", nome1, "=", "|", 0)
                xtescen = Val(nome1)
                estraistringadatesto_(dg1.desquo(tguida), "ytescen", nome1, "=", "|", 0)
                ytescen = Val(nome1)

                ' nome1 is read last so that it holds the "testosost" value when the quote is
                ' added.
                estraistringadatesto_(dg1.desquo(tguida), "testosost", nome1, "=", "|", 0)
                grb1.dp2_aggiungiquota(xappo1, yappo1, _
                            xappo, yappo, _
                            pdpslo, "P", _
                            0, _
                            0, _
                            ritorno, _
                            puncar, _
                            xtescen, _
                            ytescen, _
                            nome1)

                If (ritorno = XUKO) Then
                    Exit Sub
                End If
            End If
        Next tguida
        '
        If (GNA0_31_cad2dconnesso = 1) Then
            grbM_module.gr5_salvGrbAutoport(grb1, nomout, GNA0_01_mdp, ritorno, 5, 2)
        Else
            grbM_module.gr5_salvagrb(grb1, nomout, ritorno, 5, 2)
            If (ritorno = XUKO) Then
                Exit Sub
            End If
        End If
    End Sub

    '---------------------------------------------------------------------
    '   riempimento tabella degli stili testi e stili quote
    '   dovrebbe essere eseguita solo la prima volta che si crea una
    '   tabella
    '---------------------------------------------------------------------
    Public Sub GNA0_10_imposta_stili_testi_quote(ByRef ritorno As Integer)
        GNA0_10_riempiStiliTesto(ritorno)
        If (ritorno = XUKO) Then
            Exit Sub
        End If
        ' Quote defaults are filled only when the text defaults succeeded; any XUKO stops the
        ' whole sequence.
        GNA0_10_riempiStiliQuota(ritorno)
        If (ritorno = XUKO) Then
            Exit Sub
        End If
        If (GNA0_31_cad2dconnesso = 1) Then
            '
            ' importazione dei testi contenuti nel modello sul quale si sta operando
            '
            GNA0_01_mdp.gr3_legModello(ritorno)
            If (ritorno = XUKO) Then
                Exit Sub
            End If
            grbM_module.gr7_aggiungi_stili_testo_assenti_in_modello(GNA0_01_mdp, ritorno)
            If (ritorno = XUKO) Then
                Exit Sub
            End If
            grbM_module.gr7_aggiungi_stili_quota_assenti_in_modello(GNA0_01_mdp, "P", ritorno)
            If (ritorno = XUKO) Then
                Exit Sub
            End If
            ' numero against numNew shows whether the previous calls added styles; only then is
            ' the model file rewritten and read again, so the pointers used afterwards match the
            ' file.
            If (GNA0_01_mdp.gr2_stt_numero <> GNA0_01_mdp.gr2_stt_numNew) _
                    Or (GNA0_01_mdp.gr2_stq_numero <> GNA0_01_mdp.gr2_stq_numNew) Then
                GNA0_01_mdp.gr3_aggiorna_file_modello(ritorno)
                If (ritorno = XUKO) Then
                    Exit Sub
                End If
                GNA0_01_mdp.gr3_legModello(ritorno)
                If (ritorno = XUKO) Then
                    Exit Sub
                End If
            End If
        End If
        '
        ' aggiorno in memoria (sia tabella che file)
        '
        dbGrafico_module.fg1_leggiStiliTesto(1)
        dbGrafico_module.fg1_leggiStiliQuota(1)
        If (GNA0_31_cad2dconnesso = 1) Then
            '
            ' trasferimento delle informazioni da DolmenPlan a NAT101
            '
            grbM_module.gr7_aggiornaStiliTestoDaDolmenplan(GNA0_01_mdp, ritorno)
            If (ritorno = XUKO) Then
                Exit Sub
            End If

            grbM_module.gr7_aggiornaStiliQuotaDaDolmenplan(GNA0_01_mdp, ritorno)
            If (ritorno = XUKO) Then
                Exit Sub
            End If
        End If
    End Sub
    '
    Public Sub GNA0_10_riempiStiliTesto(ByRef ritorno As Integer)

        dqf.nroslt = 0
        dqf.aggiungiStileTesto("courier new", 5, VarieBanDrawing.ColInteroDaDolmen_(2), _
                                              "NAT-titolo", False, 1, 7, 0, ritorno)
        If (ritorno = XUKO) Then
            Exit Sub
        End If
        dqf.aggiungiStileTesto("courier new", 4, VarieBanDrawing.ColInteroDaDolmen_(4), _
                                              "NAT-etichetta", False, 1, 8, 0, ritorno)
        If (ritorno = XUKO) Then
            Exit Sub
        End If
        dqf.aggiungiStileTesto("courier new", 3.5, VarieBanDrawing.ColInteroDaWin_(Color.White), _
                                              "NAT-normale", False, 1, 9, 0, ritorno)
        If (ritorno = XUKO) Then
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Resets the quote style count to 0 and adds a single default quote style, which becomes index
    ''' 0; its status is left in ritorno for the caller.
    ''' </summary>
    Public Sub GNA0_10_riempiStiliQuota(ByRef ritorno As Integer)

        dqf.nroslq = 0
        dqf.aggiungiTipoQuota("courier new", 2, VarieBanDrawing.ColInteroDaDolmen_(2), -1, 1, 1, 1, _
                            "NAQ-normale", 2, 11, ritorno)

    End Sub

    '---------------------------------------------------------------------
    '   gestione fonts per DolmenPlan
    '   input:
    '       impostatabella = 
    '           0 = va letta dal file
    '           1 = va impostata la variabile nroslq assumendo che il file sia vuoto
    '       bloccafunzioniform_se_connesso_a_dolmenplan:
    '           0 = modalità normale
    '           1 = nel caso la connessione a DolmenPlan sia attiva, la tabella
    '               sarà non editabile e non potranno essere attivati comandi
    '---------------------------------------------------------------------
    Public Sub GNA0_10_gestioneFontQuote(ByVal impostatabella As Integer _
                                       , Optional ByVal bloccafunzioniform_se_connesso_a_dolmenplan As Integer = XUOK)
        Dim itagl, itaal, ritorno As Integer
        Dim bloccafunzioniform As Integer
        Dim dessle As String
        Dim vv As Integer
        '
        bloccafunzioniform = 1
        If (bloccafunzioniform_se_connesso_a_dolmenplan = 1) And (GNA0_31_cad2dconnesso = 1) Then
            bloccafunzioniform = 0
        End If
        '
        If (impostatabella = 1) Then
            If (bloccafunzioniform = 1) Then

                tll.rd1_impostazioniBase(ritorno, "Gestione stili quote", 0, dqf.nroslq, 9, 4, 1, "OK", "Annulla", "Applica", "Reset", _
                                      "Salva in custom per i nuovi lavori e per i nuovi oggeti del lavoro corrente.", 200, 500)

                If (ritorno = XUKO) Then
                    Exit Sub
                End If
            Else
                tll.rd1_impostazioniBase(ritorno, "Gestione stili quote", 0, dqf.nroslq, 9, 4, 0, "", "", "", "", _
                                      "Salva in custom per i nuovi lavori e per i nuovi oggeti del lavoro corrente.", 200, 500)

                If (ritorno = XUKO) Then
                    Exit Sub
                End If
            End If

            ' Column 0 shows whether the row is linked to a model style; columns 1 to 7 mirror the
            ' quote style arrays and column 8 holds the descriptive text built below. The
            ' definitions must match the nine columns declared in rd1_impostazioniBase.
            tll.rd2_definisciColonna(0, ritorno, "DP", "", "gestito da DolmenPlan", 3, 31, "", 1, 0, 0, 10, 0, 10)
            If (ritorno = XUKO) Then
                Exit Sub
            End If
            tll.rd2_definisciColonna(1, ritorno, "PDP", "", "puntatore a stile di DolmenPlan", 0, 31, "", 1, 1, 1, 30, 0, 10)
            If (ritorno = XUKO) Then
                Exit Sub
            End If
            tll.rd2_definisciColonna(2, ritorno, "alt.", "", "altezza carattere", 11, 29, "", 100, 0, 0, 10, 0, 10)
            If (ritorno = XUKO) Then
                Exit Sub
            End If
            tll.rd2_definisciColonna(3, ritorno, "col.testo", "", "colore testo", 1, 65, "", 100, 0, 0, 10, 0, 10)
            If (ritorno = XUKO) Then
                Exit Sub
            End If
            tll.rd2_definisciColonna(4, ritorno, "col.linee", "", "colore linee", 1, 65, "", 100, 0, 0, 10, 0, 10)
            If (ritorno = XUKO) Then
                Exit Sub
            End If
            tll.rd2_definisciColonna(5, ritorno, "dia.p.", "", "diametro pallino", 11, 29, "", 100, 0, 0, 10, 0, 10)
            If (ritorno = XUKO) Then
                Exit Sub
            End If
            tll.rd2_definisciColonna(6, ritorno, "dist.", "", "distanza testo-quota", 11, 29, "", 100, 0, 0, 10, 0, 10)
            If (ritorno = XUKO) Then
                Exit Sub
            End If
            tll.rd2_definisciColonna(7, ritorno, "dec.", "", "numero di decimali", 0, 29, "", 100, 0, 0, 10, 0, 10)
            If (ritorno = XUKO) Then
                Exit Sub
            End If
            tll.rd2_definisciColonna(8, ritorno, "Informazioni", "", "informazioni aggiuntive", 21, 300, "", 1, 0, 0, 10, 0, 10)
            If (ritorno = XUKO) Then
                Exit Sub
            End If
            ' Pointer assignment must follow the last column definition, so that the values
            ' written below land in the defined columns.
            tll.rd3_assegnazionePuntatori(ritorno)
            If (ritorno = XUKO) Then
                Exit Sub
            End If
        End If
        '
        For itagl = 0 To dqf.nroslq - 1
            ' Shows 1 only when connected and the style has a nonzero link code; while not
            ' connected every row shows 0, even if a link code is stored.
            If (GNA0_31_cad2dconnesso = 1) And Not (dqf.ddpslq(itagl) = 0) Then
                vv = 1
            Else
                vv = 0
            End If
            tll.rd4_assegnaVariabile(itagl, 0, vv)
            ' Pointers are shown one-based: a stored -1 (no model style) appears as 0, and index 0
            ' appears as 1. The read-back below subtracts 1 again.
            tll.rd4_assegnaVariabile(itagl, 1, dqf.pdpslq(itagl) + 1)
            tll.rd4_assegnaVariabile(itagl, 2, dqf.altslq(itagl))
            tll.rd4_assegnaVariabile(itagl, 3, dqf.cotslq(itagl))
            tll.rd4_assegnaVariabile(itagl, 4, dqf.copslq(itagl))
            tll.rd4_assegnaVariabile(itagl, 5, dqf.dipslq(itagl))
            tll.rd4_assegnaVariabile(itagl, 6, dqf.ditslq(itagl))
            tll.rd4_assegnaVariabile(itagl, 7, dqf.decslq(itagl))
            '
            ' aggiungo informazioni  in decodifica
            '
            dessle = GNA0_41_decsrizioneStileTestoQuote(dqf.pctslq(itagl), _
                                                        dqf.desslq(itagl), _
                                                        dqf.ddpslq(itagl), dqf.pdpslq(itagl), 0)
            tll.rd4_assegnaVariabile(itagl, 8, dessle)
        Next itagl
        '
        ' riduzione ed ordinamento del campo descrizione
        '
        GNA0_41_decsriStileTestoQuoteRiduciCampi(tll.datTaS, dqf.nroslq)
        ' Modal: the close code and the custom-save choice can be read only after the dialog
        ' returns.
        GestTabelle_cond.ShowDialog()
        '
        If (tll.flagChiusura = 2) Then
            '
            ' reset dei valori di default
            '
            itaal = MsgBox("Tutti i parametri verranno impostati al loro valore di default." & vbCr & _
                           "Si desidera procedere ?", MsgBoxStyle.YesNo _
                         , "Attenzione!")
            If (itaal = vbYes) Then
                ' Defaults replace the whole quote table. When connected, the model is re-read and
                ' its values are copied over the defaults with argument 1.
                GNA0_10_riempiStiliQuota(ritorno)
                If (ritorno = XUKO) Then
                    Exit Sub
                End If
                If (GNA0_31_cad2dconnesso = 1) Then
                    GNA0_01_mdp.gr3_legModello(ritorno)
                    If (ritorno = XUKO) Then
                        Exit Sub
                    End If
                    grbM_module.gr7_aggiornaStiliQuotaDaDolmenplan(GNA0_01_mdp, 1)
                End If
            End If
        ElseIf (tll.flagChiusura = 1) Or (tll.flagChiusura = 3) Then
            '
            ' acquisizione delle variabili presenti nella nuova tabella
            '
            For itagl = 0 To dqf.nroslq - 1

                tll.rd5_leggiVariabile(itagl, 1, dqf.pdpslq(itagl))
                ' Undoes the one-based display, so an entered 0 is stored as -1.
                dqf.pdpslq(itagl) -= 1

                tll.rd5_leggiVariabile(itagl, 2, dqf.altslq(itagl))

                tll.rd5_leggiVariabile(itagl, 3, dqf.cotslq(itagl))
                tll.rd5_leggiVariabile(itagl, 4, dqf.copslq(itagl))
                tll.rd5_leggiVariabile(itagl, 5, dqf.dipslq(itagl))
                tll.rd5_leggiVariabile(itagl, 6, dqf.ditslq(itagl))
                tll.rd5_leggiVariabile(itagl, 7, dqf.decslq(itagl))

            Next itagl
            ' When connected, the model values are copied again after the edit with argument 1, so
            ' they overwrite the matching rows.
            If (GNA0_31_cad2dconnesso = 1) Then
                GNA0_01_mdp.gr3_legModello(ritorno)
                If (ritorno = XUKO) Then
                    Exit Sub
                End If
                grbM_module.gr7_aggiornaStiliQuotaDaDolmenplan(GNA0_01_mdp, 1)
            End If
            ' The edited table is saved as the custom default only when the dialog's custom-save
            ' option was set; the save status stays in the local ritorno.
            If (tll.salvaCustom = 1) Then
                dbGrafico_module.fg1_salvaStiliQuota(ritorno)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same flow as the quote style editor, applied to the text style table, with six columns: link
    ''' flag, one-based model pointer, height, text colour, a bold check box and the descriptive
    ''' text. Close codes and the custom save behave the same way.
    ''' </summary>
    Public Sub GNA0_10_gestioneFontTesti(ByVal impostatabella As Integer _
                                       , Optional ByVal bloccafunzioniform_se_connesso_a_dolmenplan As Integer = XUOK)
        Dim itagl, itaal, ritorno As Integer
        Dim bloccafunzioniform As Integer
        Dim dessle As String
        Dim vv As Integer
        '
        bloccafunzioniform = 1
        ' Same locked mode as for quotes: the caller passes 1 and the connection flag is 1.
        If (bloccafunzioniform_se_connesso_a_dolmenplan = 1) And (GNA0_31_cad2dconnesso = 1) Then
            bloccafunzioniform = 0
        End If
        '
        If (impostatabella = 1) Then
            If (bloccafunzioniform = 1) Then

                tll.rd1_impostazioniBase(ritorno, "Gestione stili testi", 0, dqf.nroslt, 6, 4, 1, "OK", "Annulla", "Applica", "Reset", _
                                      "Salva in custom per i nuovi lavori e per i nuovi oggeti del lavoro corrente.", 200, 500)

                If (ritorno = XUKO) Then
                    Exit Sub
                End If
            Else
                tll.rd1_impostazioniBase(ritorno, "Gestione stili testi", 0, dqf.nroslt, 6, 4, 0, "", "", "", "", _
                                      "Salva in custom per i nuovi lavori e per i nuovi oggeti del lavoro corrente.", 200, 500)

                If (ritorno = XUKO) Then
                    Exit Sub
                End If
            End If

            tll.rd2_definisciColonna(0, ritorno, "DP", "", "gestito da DolmenPlan", 3, 31, "", 1, 0, 0, 10, 0, 10)
            If (ritorno = XUKO) Then
                Exit Sub
            End If
            tll.rd2_definisciColonna(1, ritorno, "PDP", "", "puntatore a stile di DolmenPlan", 0, 31, "", 1, 1, 1, 30, 0, 10)
            If (ritorno = XUKO) Then
                Exit Sub
            End If
            tll.rd2_definisciColonna(2, ritorno, "alt.", "", "altezza carattere", 11, 29, "", 100, 0, 0, 10, 0, 10)
            If (ritorno = XUKO) Then
                Exit Sub
            End If
            tll.rd2_definisciColonna(3, ritorno, "col.testo", "", "colore testo", 1, 61, "", 100, 0, 0, 10, 0, 10)
            If (ritorno = XUKO) Then
                Exit Sub
            End If
            tll.rd2_definisciColonna(4, ritorno, "grassetto", "", "testo in grassetto", 3, 61, "grass.", 100, 0, 0, 10, 0, 10)
            If (ritorno = XUKO) Then
                Exit Sub
            End If
            tll.rd2_definisciColonna(5, ritorno, "Informazioni", "", "informazioni aggiuntive", 21, 300, "", 1, 0, 0, 10, 0, 10)
            If (ritorno = XUKO) Then
                Exit Sub
            End If
            tll.rd3_assegnazionePuntatori(ritorno)
            If (ritorno = XUKO) Then
                Exit Sub
            End If
        End If
        '
        For itagl = 0 To dqf.nroslt - 1
            If (GNA0_31_cad2dconnesso = 1) And Not (dqf.ddpslt(itagl) = 0) Then
                vv = 1
            Else
                vv = 0
            End If
            tll.rd4_assegnaVariabile(itagl, 0, vv)
            tll.rd4_assegnaVariabile(itagl, 1, dqf.pdpslt(itagl) + 1)
            tll.rd4_assegnaVariabile(itagl, 2, dqf.altslt(itagl))
            tll.rd4_assegnaVariabile(itagl, 3, dqf.colslt(itagl))
            ' The bold Boolean is shown as an integer for the check box column and turned back
            ' into a Boolean when read.
            tll.rd4_assegnaVariabile(itagl, 4, InteroDaBooleano_(dqf.grsslt(itagl)))
            '
            ' aggiungo informazioni su etichetta con pctslt e quanto in decodifica
            '
            dessle = GNA0_41_decsrizioneStileTestoQuote(dqf.pctslt(itagl), dqf.desslt(itagl), dqf.ddpslt(itagl), dqf.pdpslt(itagl), 0)
            ' Appends the etcslt value as an extra "etichetta" piece after the three description
            ' fields.
            dessle = dessle & "etichetta" & Str(dqf.etcslt(itagl)) & "|"
            tll.rd4_assegnaVariabile(itagl, 5, dessle)
        Next itagl
        '
        ' riduzione ed ordinamento del campo descrizione
        '
        GNA0_41_decsriStileTestoQuoteRiduciCampi(tll.datTaS, dqf.nroslt)
        GestTabelle_cond.ShowDialog()
        '
        If (tll.flagChiusura = 2) Then
            '
            ' reset dei valori di default
            '
            itaal = MsgBox("Tutti i parametri verranno impostati al loro valore di default." & vbCr & _
                           "Si desidera procedere ?", MsgBoxStyle.YesNo _
                         , "Attenzione!")
            If (itaal = vbYes) Then
                GNA0_10_riempiStiliTesto(ritorno)
                If (ritorno = XUKO) Then
                    Exit Sub
                End If
                If (GNA0_31_cad2dconnesso = 1) Then
                    GNA0_01_mdp.gr3_legModello(ritorno)
                    If (ritorno = XUKO) Then
                        Exit Sub
                    End If
                    grbM_module.gr7_aggiornaStiliTestoDaDolmenplan(GNA0_01_mdp, 1)
                End If
            End If
        ElseIf (tll.flagChiusura = 1) Or (tll.flagChiusura = 3) Then
            '
            ' acquisizione delle variabili presenti nella nuova tabella
            '
            For itagl = 0 To dqf.nroslt - 1

                tll.rd5_leggiVariabile(itagl, 1, dqf.pdpslt(itagl))
                ' Converts the one-based display back, so 0 typed in the grid becomes -1.
                dqf.pdpslt(itagl) -= 1

                tll.rd5_leggiVariabile(itagl, 2, dqf.altslt(itagl))
                tll.rd5_leggiVariabile(itagl, 3, dqf.colslt(itagl))
                ' The bold column is read into vv, which the display loop used for the link flag,
                ' and then converted back to a Boolean.
                tll.rd5_leggiVariabile(itagl, 4, vv)
                dqf.grsslt(itagl) = BooleanoDaIntero_(vv)

            Next itagl
            If (GNA0_31_cad2dconnesso = 1) Then
                GNA0_01_mdp.gr3_legModello(ritorno)
                If (ritorno = XUKO) Then
                    Exit Sub
                End If
                grbM_module.gr7_aggiornaStiliTestoDaDolmenplan(GNA0_01_mdp, 1)
            End If
            If (tll.salvaCustom = 1) Then
                ' Saves the text styles as custom defaults only when the dialog's custom-save
                ' option was set.
                dbGrafico_module.fg1_salvaStiliTesto(ritorno)
            End If
        End If
    End Sub
    '-------------------------------------------------------
    '   riduzione delle larghezze dei campi delle colonne
    '   usate nel corso della definizione di uno stile di
    '   testo o quote
    '-------------------------------------------------------
    Private Sub GNA0_41_decsriStileTestoQuoteRiduciCampi(ByVal vetstr() As String, ByVal nrorig As Integer)
        Dim itagl, larsed, larcal, larpal, xindic As Integer
        Dim campo As String
        '
        larsed = 0
        larcal = 0
        larpal = 0
        ' All three maxima must be known before any row is rebuilt, so the widths cannot be
        ' computed and applied in one pass.
        For itagl = 0 To nrorig - 1
            campo = stringaDaElenco_(vetstr(itagl), 1, xindic, "|")
            larsed = Math.Max(larsed, campo.Length)
            campo = stringaDaElenco_(vetstr(itagl), 2, xindic, "|")
            larcal = Math.Max(larcal, campo.Length)
            campo = stringaDaElenco_(vetstr(itagl), 3, xindic, "|")
            larpal = Math.Max(larpal, campo.Length)
        Next itagl
        For itagl = 0 To nrorig - 1
            campo = testoformattato_(stringaDaElenco_(vetstr(itagl), 1, xindic, "|"), larsed, 0, 1, "") & "|"
            campo = campo & testoformattato_(stringaDaElenco_(vetstr(itagl), 2, xindic, "|"), larcal, 0, 1, "") & "|"
            campo = campo & testoformattato_(stringaDaElenco_(vetstr(itagl), 3, xindic, "|"), larpal, 0, 1, "") & "|"
            ' Anything after the third field is not carried into the rebuilt row.
            vetstr(itagl) = campo
        Next itagl
    End Sub

    '-------------------------------------------------------
    '   produce stringa rappresentante lo stile di un testo
    '   di quota da visualizzare in tabelle
    '-------------------------------------------------------
    Private Function GNA0_41_decsrizioneStileTestoQuote(ByVal pctsle As Integer, ByVal dessle As String _
                                                      , ByVal ddpsle As Integer, ByVal pdpsle As Integer _
                                                      , Optional ByVal etichetta As Integer = 0) As String
        Dim decsle1 As String
        Dim vvs As String
        '
        decsle1 = recordperfile_(dessle, "", "", "", "", 0, 20) & "|"
        ' Link code 1 reads the model text-style names, 2 the quote-style names, and 3 and 4 the
        ' same name list with different labels. Any other code, including 0, gives "(locale)" and
        ' reads no model name list.
        If (ddpsle = 1) Then
            vvs = GNA0_01_mdp.gr2_stt_nome(pdpsle) & " (testi)"
        ElseIf (ddpsle = 2) Then
            vvs = GNA0_01_mdp.gr2_stq_nome(pdpsle) & " (quote)"
        ElseIf (ddpsle = 3) Then
            vvs = GNA0_01_mdp.gr2_sta_nome(pdpsle) & " (testi ferri)"
        ElseIf (ddpsle = 4) Then
            vvs = GNA0_01_mdp.gr2_sta_nome(pdpsle) & " (parziali ferri)"
        Else
            vvs = "(locale)"
        End If
        vvs = vvs & "(etc=" & etichetta & ")"
        vvs = recordperfile_(vvs, "", "", "", "", 0, 35)
        ' The category index is shown one-based, so category 0 appears as "1-" followed by its
        ' name.
        decsle1 = decsle1 & vvs & "|" & recordperfile_(CStr(pctsle + 1), "", "", "", "", 0, 1) & "-"
        decsle1 = decsle1 & recordperfile_(dqf.nomcat(pctsle), "", "", "", "", 0, 11) & "|"
        GNA0_41_decsrizioneStileTestoQuote = decsle1
    End Function
End Module
