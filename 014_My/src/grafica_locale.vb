' Two routines work on a drawing passed in as `dbGrafico_cond`. `grLoc_infoDisegno` picks the
' entity under a point and highlights it. It then shows a message describing the entity's type,
' its description and the construct it came from. `grLoc_scriviGrb` walks the drawing's arrays
' section by section (levels, plain lines, exploded bars, exploded stirrups, texts, arcs,
' dimensions) and adds each item to a `grbC_file`. It finally saves that file to `nomout`. Both
' routines use `ritorno` as a status flag: any step that leaves it at 0 ends the routine at once,
' so a failure part way through leaves the file unsaved.
Imports System.Math
Imports VarBan
Imports v2d

Module grafica_locale

    ''' <summary>
    ''' Shows which drawing entity lies under (xf, yf) and where it comes from, highlighting only
    ''' that entity; a `ritorno` of 0 from the pick aborts silently.
    ''' </summary>
    Public Sub grLoc_infoDisegno(ByVal dg1 As dbGrafico_cond, ByVal nomogg As PictureBox, ByVal xf As Integer, ByVal yf As Integer, Optional ByRef ritorno As Integer = 1)
        Dim obj As Integer
        Dim punes As Integer
        Dim puncar As Integer
        Dim info As String = ""
        ' The pick fills obj with the entity kind (-1 nothing, 0 line, 1 arc, 2 text), punes with
        ' its index in the matching arrays and puncar with a character position used only for
        ' texts.
        dg1.selezioneDiretta(xf, yf, obj, punes, puncar, ritorno, 1, 1, 1)
        If ritorno = 0 Then Exit Sub
        If obj = -1 Then Exit Sub
        ' The old selection is cleared before the one-element selection below is loaded, so the
        ' redraw highlights only the picked entity; an obj outside 0 to 2 leaves info empty but
        ' still redraws and shows the message.
        dg1.sp2_annulla()
        If obj = 0 Then  'cerca linee
            dg1.sp1_nrolin = 1
            dg1.sp1_punlin(0) = punes
            info = "Tipo oggetto  : linea" & Chr(13) & _
                   "Puntatore ogg.: " & punes & Chr(13) & _
                   "Descrizione   : " & Chr(13) & dg1.deslin(punes)
            ' The grulin origin code picks the text: 0 plain, 1 part of a dimension whose index is
            ' grplin (its description is then shown), 2 exploded bar, 3 exploded stirrup; anything
            ' else is reported with its raw value.
            If dg1.grulin(punes) = 0 Then
                info = info & Chr(13) & Chr(13) & "Origine       : (0) linea semplice" & Chr(13) & "Descriz.orig. :     ------"
            ElseIf dg1.grulin(punes) = 1 Then
                info = info & Chr(13) & Chr(13) & "Origine       : (1) linea quota " & dg1.grplin(punes) & Chr(13) & _
                              "Descriz.orig. : " & dg1.desquo(dg1.grplin(punes))
            ElseIf dg1.grulin(punes) = 2 Then
                info = info & Chr(13) & Chr(13) & "Origine       : (2) linea ferro esploso" & Chr(13) & "Descriz.orig. :     ------"
            ElseIf dg1.grulin(punes) = 3 Then
                info = info & Chr(13) & Chr(13) & "Origine       : (3) linea staffa esplosa" & Chr(13) & "Descriz.orig. :     ------"
            Else
                info = info & Chr(13) & Chr(13) & "Origine       : (" & dg1.grulin(punes) & ") ERRORE ORIGINE" & Chr(13) & "Descriz.orig. :     ------"
            End If
        ElseIf obj = 1 Then
            dg1.sp1_nroarc = 1
            dg1.sp1_punarc(0) = punes
            info = "Tipo oggetto  : arco o cerchio" & Chr(13) & _
                   "Puntatore ogg.: " & punes & Chr(13) & _
                   "Descrizione   : " & Chr(13) & dg1.desarc(punes)
            ' Arcs use the same origin codes as lines, read from gruarc and grparc.
            If dg1.gruarc(punes) = 0 Then
                info = info & Chr(13) & Chr(13) & "Origine       : (0) arco/cerchio semplice" & Chr(13) & "Descriz.orig. :     ------"
            ElseIf dg1.gruarc(punes) = 1 Then
                info = info & Chr(13) & Chr(13) & "Origine       : (1) arco/cerchio quota " & dg1.grparc(punes) & Chr(13) & _
                              "Descriz.orig. : " & dg1.desquo(dg1.grparc(punes))
            ElseIf dg1.gruarc(punes) = 2 Then
                info = info & Chr(13) & Chr(13) & "Origine       : (2) arco/cerchio ferro esploso" & Chr(13) & "Descriz.orig. :     ------"
            ElseIf dg1.gruarc(punes) = 3 Then
                info = info & Chr(13) & Chr(13) & "Origine       : (3) arco/cerchio staffa esplosa" & Chr(13) & "Descriz.orig. :     ------"
            Else
                info = info & Chr(13) & Chr(13) & "Origine       : (" & dg1.gruarc(punes) & ") ERRORE ORIGINE" & Chr(13) & "Descriz.orig. :     ------"
            End If
        ElseIf obj = 2 Then
            dg1.sp1_nrotes = 1
            dg1.sp1_puntes(0) = punes
            info = "Tipo oggetto  : testo" & Chr(13) & _
                   "Puntatore ogg.: " & punes & Chr(13) & _
                   "Stringa       : " & dg1.strtes(punes) & Chr(13) & _
                   "Puncar        : " & puncar & Chr(13) & _
                   "Font          : " & dg1.te1_descrizioneFont_(punes) & Chr(13) & _
                   "Descrizione   : " & dg1.destes(punes)
            ' Texts use the same origin codes, read from grutes and grptes.
            If dg1.grutes(punes) = 0 Then
                info = info & Chr(13) & Chr(13) & "Origine       : (0) testo semplice" & Chr(13) & "Descriz.orig. :     ------"
            ElseIf dg1.grutes(punes) = 1 Then
                info = info & Chr(13) & Chr(13) & "Origine       : (1) testo quota " & dg1.grptes(punes) & Chr(13) & _
                              "Descriz.orig. : " & dg1.desquo(dg1.grptes(punes))
            ElseIf dg1.grutes(punes) = 2 Then
                info = info & Chr(13) & Chr(13) & "Origine       : (2) testo ferro esploso" & Chr(13) & "Descriz.orig. :     ------"
            ElseIf dg1.grutes(punes) = 3 Then
                info = info & Chr(13) & Chr(13) & "Origine       : (3) testo staffa esplosa" & Chr(13) & "Descriz.orig. :     ------"
            Else
                info = info & Chr(13) & Chr(13) & "Origine       : (" & dg1.grutes(punes) & ") ERRORE ORIGINE" & Chr(13) & "Descriz.orig. :     ------"
            End If
        End If
        dg1.sp2_plotto(nomogg)
        ' Lines of info are joined with Chr(13), matching the vbCr separator passed here.
        mg3_messaggio(info, "INFORMAZIONE ENTITA' DISEGNO", 0, My.Forms.Principale, "OK", "", -1, -1, -1, "CheckBox", vbCr)
    End Sub

    ''' <summary>
    ''' Builds the output drawing in a fresh `grbC_file`, then saves it; the order of the sections
    ''' below is the order items are added to the file.
    ''' </summary>
    Public Sub grLoc_scriviGrb(ByVal dg1 As dbGrafico_cond, ByVal nomout As String, ByRef ritorno As Integer)
        Dim gcf As grbC_file
        Dim i, u, numpzr, numpzz, numsez, pesliv, nrofercer, nrostaffe, puntoCarattere, colorferro, colortesto, stilet, grbtraquo, spoquo, pesoCarattere, grbposiztesto As Integer
        Dim grbxamtesto, grbyamtesto, diametro, r, altezzaCarattere As Double
        Dim vf1, vf2, vf3, vf4, xtescen, ytescen As Double
        Dim cadCopre As String
        Dim testoFerro As String
        ' Two components (index 0 and 1) for the perpendicular offset vector used by dimensions.
        Dim vet(1) As Double
        ' cadCopre is reused as the output of every key lookup in the item descriptions, which are
        ' "key=value" pairs separated by "|".
        cadCopre = "" : gcf = New grbC_file

        '//*** LIVELLI
        For i = 0 To dg1.numliv - 1
            ' Levels are added first, in array order, so they exist before any item refers to a
            ' level by number.
            gcf.dp2_aggiungilivello(dg1.desliv(i), ritorno)
            If ritorno = 0 Then Exit Sub
        Next i

        '//*** LINEE
        For i = 0 To dg1.nrolin - 1
            ' Only lines of origin 0 go out as plain segments; bar and stirrup lines are handled
            ' in their own passes, and dimension lines are rebuilt from the dimension data.
            If dg1.grulin(i) = 0 Then
                ' Dash styles map to codes 1 to 4; solid and any other style become 0.
                If dg1.tralin(i) = Drawing2D.DashStyle.DashDot Then
                    stilet = 1
                ElseIf dg1.tralin(i) = Drawing2D.DashStyle.Dash Then
                    stilet = 2
                ElseIf dg1.tralin(i) = Drawing2D.DashStyle.DashDotDot Then
                    stilet = 3
                ElseIf dg1.tralin(i) = Drawing2D.DashStyle.Dot Then
                    stilet = 4
                Else
                    stilet = 0
                End If
                colortesto = ColDolmenDaWin_(dg1.collin(i), 8)
                ' A colour code of 0 is replaced by 2.
                If colortesto = 0 Then colortesto = 2
                estraistringadatesto_(dg1.deslin(i), "punliv", cadCopre, "=", "|", 0)
                ' Val gives 0 for a missing or non-numeric "punliv", so such lines go on level 0.
                pesliv = CInt(Val(cadCopre))

                gcf.dp2_aggiungisegmento(dg1.xCoor(dg1.p1lin(i)), dg1.yCoor(dg1.p1lin(i)), dg1.xCoor(dg1.p2lin(i)), dg1.yCoor(dg1.p2lin(i)), colortesto, stilet, pesliv, ritorno)
                If ritorno = 0 Then Exit Sub
            End If
        Next i


        '//*** FERRO ESPLOSO
        For i = 0 To dg1.nrolin - 1
            ' Each exploded bar line is a span of a bar; a span whose "punver" is 0 opens a new
            ' bar at its start point. Every span, including the first, appends its end point, so
            ' spans of one bar must follow each other in array order.
            If dg1.grulin(i) = 2 Then
                nrofercer = dg1.grplin(i)

                estraistringadatesto_(dg1.deslin(i), "punver", cadCopre, "=", "|", 0)
                ' CInt, unlike Val, raises an error on empty or non-numeric text, so these lines
                ' need a numeric "punver".
                numsez = CInt(cadCopre)
                If numsez = 0 Then
                    ' The bar diameter is the value stored in Dfer multiplied by 10.
                    gcf.dp2_aggiungiferronuovo_(dg1.xCoor(dg1.p1lin(i)), dg1.yCoor(dg1.p1lin(i)), f3d.Dfer(nrofercer) * 10.0, f3d.nroBaT(f3d.punCat(nrofercer)), 0, ritorno, 1, 0, 0, 0.0, 0.0, 0.0, "Stringa_di_default")
                    If ritorno = 0 Then Exit Sub
                End If

                gcf.dp2_aggiungitrattoferro(dg1.xCoor(dg1.p2lin(i)), dg1.yCoor(dg1.p2lin(i)), ritorno, 1, -1)
                If ritorno = 0 Then Exit Sub
            End If
        Next i

        '//*** STAFFE ESPLOSE
        For i = 0 To dg1.nrolin - 1
            ' Exploded stirrups follow the same open-then-append pattern as bars, with more keys
            ' read from the description.
            If dg1.grulin(i) = 3 Then
                nrostaffe = dg1.grplin(i)

                estraistringadatesto_(dg1.deslin(i), "punver", cadCopre, "=", "|", 0)
                numsez = CInt(cadCopre)
                estraistringadatesto_(dg1.deslin(i), "punpzz", cadCopre, "=", "|", 0)
                numpzz = CInt(cadCopre)
                estraistringadatesto_(dg1.deslin(i), "punszT", cadCopre, "=", "|", 0)
                numpzr = CInt(cadCopre)
                estraistringadatesto_(dg1.deslin(i), "traquo", cadCopre, "=", "|", 0)
                grbtraquo = CInt(cadCopre)
                estraistringadatesto_(dg1.deslin(i), "nropzr", cadCopre, "=", "|", 0)
                nrofercer = CInt(cadCopre)
                ' When "nropzr" is 1 the default label is used; otherwise the "txtdes" value
                ' becomes the bar text.
                If nrofercer = 1 Then
                    testoFerro = "Stringa_di_default"
                Else
                    estraistringadatesto_(dg1.deslin(i), "txtdes", cadCopre, "=", "|", 0)
                    testoFerro = cadCopre
                End If
                ' The diameter comes from the stirrup piece indexed by "punszT" and "punpzz",
                ' multiplied by 10.
                diametro = staffe.stf_pezzo_diametro_(zt1_pas(numpzr), zt1_pca(numpzr), numpzz) * 10.0

                If numsez = 0 Then
                    estraistringadatesto_(dg1.deslin(i), "ztesto", cadCopre, "=", "|", 0)
                    grbxamtesto = CInt(cadCopre)
                    estraistringadatesto_(dg1.deslin(i), "xtesto", cadCopre, "=", "|", 0)
                    grbyamtesto = CInt(cadCopre)
                    gcf.dp2_aggiungiferronuovo_(dg1.xCoor(dg1.p1lin(i)), dg1.yCoor(dg1.p1lin(i)), diametro, staffe.stf_numeroStaffePerSezioneTipo_(numpzr), 0, ritorno, nrofercer, 1, 1, grbxamtesto, grbyamtesto, 0.0, testoFerro)
                    If ritorno = 0 Then Exit Sub
                End If

                ' The "traquo" value is passed on for each stirrup span, where bars always pass 1.
                gcf.dp2_aggiungitrattoferro(dg1.xCoor(dg1.p2lin(i)), dg1.yCoor(dg1.p2lin(i)), ritorno, grbtraquo, -1)
                If ritorno = 0 Then Exit Sub
            End If
        Next i

        '//*** TESTI
        For i = 0 To dg1.nrotes - 1
            ' -1 means no text style is available; the text is then skipped.
            puntoCarattere = -1
            If dg1.grutes(i) = 0 Then
                ' When ddpslt is 1 the stored pointer pdpslt is used; otherwise a style is created
                ' from the table entry, with weight 2 when grsslt is set, else 0.
                If dqf.ddpslt(dg1.psltes(i)) = 1 Then
                    puntoCarattere = dqf.pdpslt(dg1.psltes(i))
                Else
                    u = dg1.psltes(i)
                    If dqf.grsslt(u) Then
                        pesoCarattere = 2
                    Else
                        pesoCarattere = 0
                    End If
                    colorferro = ColDolmenDaWin_(dqf.colslt(u), 8)
                    ' When etcslt is positive, the stored height goes through mmForm_cmReali_;
                    ' otherwise it is used as is.
                    If dqf.etcslt(u) > 0 Then
                        altezzaCarattere = dg1.mmForm_cmReali_(dqf.altslt(u))
                    Else
                        altezzaCarattere = dqf.altslt(u)
                    End If
                    puntoCarattere = mdp.gr3_puntaStileTesto_(dqf.desslt(u), ritorno, 9999.0, altezzaCarattere, pesoCarattere, colorferro, "Courier New")
                    If ritorno = 0 Then Exit Sub
                End If
            ElseIf dg1.grutes(i) = 1 Then
                ' Dimension texts (origin 1) are written only when their dimension's style has
                ' ddpslq equal to 1; texts of other origins are skipped.
                If dqf.ddpslq(dg1.pslquo(dg1.grptes(i))) = 1 Then
                    puntoCarattere = dqf.pdpslq(dg1.pslquo(dg1.grptes(i)))
                End If
            End If

            If puntoCarattere <> -1 Then
                estraistringadatesto_(dg1.destes(i), "punliv", cadCopre, "=", "|", 0)
                pesliv = CInt(Val(cadCopre))
                ' Text angles are stored in radians and converted to degrees here.
                gcf.dp2_aggiungitesto(dg1.xCoor(dg1.p1tes(i)), dg1.yCoor(dg1.p1tes(i)), puntoCarattere, angoloDaRadAGradi_(dg1.angtes(i)), pesliv, 0, dg1.strtes(i), ritorno)
                If ritorno = 0 Then Exit Sub
            End If

        Next i

        '//***ARCHI
        For i = 0 To dg1.nroarc - 1
            If dg1.gruarc(i) = 0 Then
                ' A negative radius goes through mmForm_cmReali_ using its absolute value; a
                ' positive one is used unchanged.
                If dg1.ragarc(i) < 0 Then
                    r = dg1.mmForm_cmReali_(Abs(dg1.ragarc(i)))
                Else
                    r = dg1.ragarc(i)
                End If

                ' The radius, centre and start and end angles are turned into the four values vf1
                ' to vf4 passed to the arc writer.
                op_vett_piani_cond.arco_per_dolmenplan(r, dg1.xCoor(dg1.p1arc(i)), dg1.yCoor(dg1.p1arc(i)), dg1.anParc(i), dg1.anAarc(i), _
                                                       vf1, vf2, vf3, vf4)
                gcf.dp2_aggiungiCerchioArco(dg1.xCoor(dg1.p1arc(i)), dg1.yCoor(dg1.p1arc(i)), vf1, vf2, vf3, vf4, ColDolmenDaWin_(dg1.colarc(i), 8), 0, 0, ritorno)
                If ritorno = 0 Then Exit Sub

            End If
        Next i

        '//*** QUOTE
        For i = 0 To dg1.nroquo - 1
            puntoCarattere = -1
            ' A dimension style with ddpslq 2 reuses pointer pdpslq, 0 creates a new style, and
            ' any other value leaves -1 so the dimension is skipped.
            If dqf.ddpslq(dg1.pslquo(i)) = 2 Then
                puntoCarattere = dqf.pdpslq(dg1.pslquo(i))
            Else
                If dqf.ddpslq(dg1.pslquo(i)) = 0 Then
                    u = dg1.pslquo(i)
                    colortesto = ColDolmenDaWin_(dqf.cotslq(u), 8)
                    colorferro = ColDolmenDaWin_(dqf.copslq(u), 8)

                    puntoCarattere = mdp.gr3_puntaStileQuota_(dqf.desslq(u), ritorno, "C", 9999.0, _
                                                              dqf.altslq(u), 0, "Courier New", dqf.decslq(u), dqf.ditslq(u), 1.0, -1.0, _
                                                              dqf.dipslq(u), -1.0, colortesto, colorferro, -1)
                    If ritorno = 0 Then Exit Sub
                End If
            End If

            If puntoCarattere <> -1 Then
                estraistringadatesto_(dg1.desquo(i), "spoquo", cadCopre, "=", "|", 0)
                ' The "spoquo" offset is an integer, so the check below simply means "not zero".
                spoquo = CInt(Val(cadCopre))

                vf1 = dg1.xCoor(dg1.p1quo(i)) : vf2 = dg1.yCoor(dg1.p1quo(i))  'p1 quota
                vf3 = dg1.xCoor(dg1.p2quo(i)) : vf4 = dg1.yCoor(dg1.p2quo(i))  'p2 quota
                ' Both end points are moved by the same vector perpendicular to p1-p2 with length
                ' spoquo. For example, p1 (0,0), p2 (10,0) and spoquo 5 give two points 5 units
                ' off the original line, still 10 apart.
                If Abs(spoquo) > 0.0000001 Then
                    op_vett_piani_cond.vettore_ortogonale_da_segmento_e_fissa_lunghezza(vf1, vf2, vf3, vf4, vet, spoquo)
                    op_vett_piani_cond.puntopiuvettore(vf1, vf2, vf1, vf2, vet)
                    op_vett_piani_cond.puntopiuvettore(vf3, vf4, vf3, vf4, vet)
                End If

                estraistringadatesto_(dg1.desquo(i), "grbposiztesto", cadCopre, "=", "|", 0)
                grbposiztesto = CInt(Val(cadCopre))

                estraistringadatesto_(dg1.desquo(i), "xtescen", cadCopre, "=", "|", 0)
                xtescen = Val(cadCopre)
                estraistringadatesto_(dg1.desquo(i), "ytescen", cadCopre, "=", "|", 0)
                ytescen = Val(cadCopre)
                ' The "testosost" value left in cadCopre becomes the last argument of the
                ' dimension.
                estraistringadatesto_(dg1.desquo(i), "testosost", cadCopre, "=", "|", 0)
                gcf.dp2_aggiungiquota(vf1, vf2, vf3, vf4, puntoCarattere, "P", 0, 0.0, ritorno, grbposiztesto, xtescen, ytescen, cadCopre)
                If ritorno = 0 Then Exit Sub
            End If

        Next i


        '//*** FINE SCRITTURA FILE

        If gn1_cad2dconnesso = 1 Then
            ' The save routine depends on gn1_cad2dconnesso; only the other branch checks
            ' `ritorno` here, and the routine ends right after either one.
            gr5_salvGrbAutoport(gcf, nomout, mdp, ritorno, 50, 1)
        Else
            gr5_salvagrb(gcf, nomout, ritorno, 50, 1)
            If ritorno = 0 Then Exit Sub
        End If

    End Sub


End Module
