' Writes a drawing held in grbC_file to a GRB text file as a header followed by a body.
' gr5_salvagrb writes a header in which every style section is empty. gr5_salvGrbAutoport builds
' the header by copying the style sections from the model file named in grbC_modello and appending
' the model's newly added text and dimension styles. Both then write the same body through
' gr6_salvagrb_Corpo. Each section is a count line followed by that many records, and records
' refer to coordinates and styles by index, so the section order is fixed. Failures set ritorno to
' 0 and show a message box.
Option Explicit On

Imports VarBan.VarieBanali

Partial Module grbM_module
    Private GR4_TITOLOLOC As String = "GESTIONE FILE GRB"

    ''' <summary>
    ''' Writes a GRB file with empty style sections; the file is overwritten, not appended, and uses
    ''' the system default encoding.
    ''' </summary>
    Public Sub gr5_salvagrb(gbf As grbC_file, ByVal nomfil As String, ByRef ritorno As Integer, Optional ByVal scalagrb As Double = 50, Optional ByVal unitamisura As Integer = 1)

        'Istruzioni che utilizzero quando voglio dare un nome alle variabili di ritorno:
        ritorno = 1


        Try

            ' Using disposes the writer when an exception leaves the block, so the file handle is
            ' released before the message box is shown.
            Using pf1 As New System.IO.StreamWriter(nomfil, False, System.Text.Encoding.Default)
                ' The header comes first and the body second, so the body's count lines follow
                ' directly after the header's five empty sections.
                gr6_salvGrb_IntestazioneNoAutoport(pf1:=pf1, scalagrb:=scalagrb, unitamisura:=unitamisura)
                gr6_salvagrb_Corpo(gbf:=gbf, pf1:=pf1)

                pf1.Close()
            End Using

        Catch ex As Exception
            ritorno = 0
            MsgBox("Errore in scrittura del file " + nomfil + vbCr + "Try: " & ex.Message, MsgBoxStyle.Information, GR4_TITOLOLOC)

        End Try
    End Sub
    Public Sub gr5_salvGrbAutoport(gbf As grbC_file, ByVal nomfil As String, gbm As grbC_modello, ByRef ritorno As Integer, Optional scalagrb As Double = 50, Optional ByVal unitamisura As Integer = 1)

        'Istruzioni che utilizzero quando voglio dare un nome alle variabili di ritorno:
        ritorno = 1

        ' L0 handles runtime errors, while L1 handles the case where the header routine reported a
        ' failure itself.
        On Error GoTo L0
        Dim pf1 As New System.IO.StreamWriter(nomfil, False, System.Text.Encoding.Default)
        gr6_salvGrb_IntestazioneSiAutoport(gbm:=gbm, pf1:=pf1, ritorno:=ritorno, scalagrb:=scalagrb, unitamisura:=unitamisura)
        ' The header routine traps its own errors and only clears ritorno, so the failure must be
        ' checked here; in that case the body is skipped and the partly written file is closed.
        If ritorno = 0 Then GoTo L1

        gr6_salvagrb_Corpo(gbf:=gbf, pf1:=pf1)

        pf1.Close()
        On Error GoTo 0
        Exit Sub

L0:
        On Error GoTo 0
        ritorno = 0
        ' pf1 is still Nothing if the StreamWriter could not be created, for example for an
        ' invalid path, hence the check.
        If pf1 IsNot Nothing Then pf1.Close()
        MsgBox("Errore in scrittura del file " & nomfil, MsgBoxStyle.Exclamation, GR4_TITOLOLOC)
        Exit Sub
L1:
        On Error GoTo 0
        ritorno = 0
        pf1.Close()
    End Sub


    ''' <summary>
    ''' Rebuilds the header from the model file. The file's first two lines are replaced by a fresh
    ''' "11" line and a scale/unit record. Each style section is then copied line by line, and
    ''' styles are appended where the model holds more than the file.
    ''' </summary>
    Private Sub gr6_salvGrb_IntestazioneSiAutoport(gbm As grbC_modello, ByVal pf1 As System.IO.StreamWriter, ByRef ritorno As Integer, Optional scalagrb As Double = 50, Optional ByVal unitamisura As Integer = 1)
        ' modificato per sostituire stili testo ... quota con quelli del Dolmen
        'Istruzioni che utilizzero quando voglio dare un nome alle variabili di ritorno:
        ritorno = 1
        On Error GoTo L0
        Dim n As Integer, a1 As Integer, nstt As Integer
        ' The model file is read strictly in sequence, so each section below must consume exactly
        ' as many lines as the file holds for it, or the later sections are misread.
        Dim f1 As New System.IO.StreamReader(gbm.gr2_nomfilModello)
        Dim stringa As String


        stringa = f1.ReadLine
        stringa = f1.ReadLine
        pf1.WriteLine("11")
        ' The third field of the scale record is 1 here, while the empty header writes 0.
        stringa = recordperfile_(scalagrb, unitamisura, 1)
        pf1.WriteLine(stringa)  'symsca_me de dbedad1

        '-----------------------------------------------------
        '-----se ci sono le armature  -      copia stili
        '-----------------------------------------------------

        stringa = f1.ReadLine
        ' The count read from the file must equal gr2_stt_numero; on a mismatch the header is
        ' abandoned, and L0 then shows the read error message as well.
        nstt = CInt(Valore_(stringa, " "))
        If nstt <> gbm.gr2_stt_numero Then
            MsgBox("Lettura del file :" & vbCr & gbm.gr2_nomfilModello & vbCr & "Numero di stili testo non corretto.", MsgBoxStyle.Exclamation, GR4_TITOLOLOC)
            GoTo L0
        End If
        ' The written count is gr2_stt_numNew, which includes styles added to the model. With 5 in
        ' the file and 2 added, it writes 7: three copied lines for each of the first 5 and three
        ' generated lines for each of the last 2.
        pf1.WriteLine(gbm.gr2_stt_numNew & "  [Stili testi]")
        For n = 0 To gbm.gr2_stt_numNew - 1

            If n <= gbm.gr2_stt_numero - 1 Then
                stringa = f1.ReadLine
                pf1.WriteLine(stringa)
                stringa = f1.ReadLine  '(percor_testi)
                pf1.WriteLine(stringa)
                stringa = f1.ReadLine
                pf1.WriteLine(stringa)
            Else
                pf1.WriteLine(gbm.gr2_stt_nome(n))
                pf1.WriteLine(recordperfile_(gbm.gr2_stt_base(n), gbm.gr2_stt_altez(n), gbm.gr2_stt_slant(n), gbm.gr2_stt_colore(n), ""))
                pf1.WriteLine(gbm.gr2_stt_font(n))

            End If
        Next n

        '------------- aggiunto x stili testo  
        stringa = f1.ReadLine
        ' This section is copied unchanged together with its count line, in the position the empty
        ' header gives to hatch styles; each record is exactly four lines.
        pf1.WriteLine(stringa)  'art_per_ine

        nstt = CInt(Valore_(stringa, " "))
        For n = 0 To nstt - 1
            stringa = f1.ReadLine
            pf1.WriteLine(stringa)  'funzion
            stringa = f1.ReadLine
            pf1.WriteLine(stringa)  'funzion
            stringa = f1.ReadLine
            pf1.WriteLine(stringa)  'funzion
            stringa = f1.ReadLine
            pf1.WriteLine(stringa)  'funzion
        Next n

        '-----------------------------------------------------
        '---- stili della quota
        '-----------------------------------------------------

        stringa = f1.ReadLine
        nstt = CInt(Valore_(stringa, " "))
        If nstt <> gbm.gr2_stq_numero Then
            MsgBox("Lettura del file :" & vbCr & gbm.gr2_nomfilModello & vbCr & "Numero di stili quote non corretto.", MsgBoxStyle.Exclamation, GR4_TITOLOLOC)
            GoTo L0
        End If
        pf1.WriteLine(gbm.gr2_stq_numNew & "  [Stili quote]")
        For n = 0 To gbm.gr2_stq_numNew - 1

            ' Each existing dimension style is copied as six lines, or seven when the first value
            ' of its third line is not 1, because that value decides whether an extra line
            ' follows.
            If n <= gbm.gr2_stq_numero - 1 Then
                stringa = f1.ReadLine
                pf1.WriteLine(stringa)  'funzion
                stringa = f1.ReadLine
                pf1.WriteLine(stringa)  'funzion
                stringa = f1.ReadLine
                pf1.WriteLine(stringa)  'funzion
                a1 = CInt(Valore_(stringa, " "))
                If a1 <> 1 Then
                    stringa = f1.ReadLine
                    pf1.WriteLine(stringa)  'funzion
                End If
                stringa = f1.ReadLine
                pf1.WriteLine(stringa)  'funzion
                stringa = f1.ReadLine
                pf1.WriteLine(stringa)  'funzion
                stringa = f1.ReadLine
                pf1.WriteLine(stringa)  'funzion
            Else
                '1            3.00000         0.00000      0.00000            1
                '1   Stringa-di-default        #1030001
                '0                   1
                '    3.00000         2.50000         1.00000   Stringa-di-default                    1



                pf1.WriteLine(gbm.gr2_stq_nome(n))
                pf1.WriteLine(gbm.gr2_stq_stile(n))
                ' New styles write "0" as the leading value of the third line, so the rule above
                ' expects the font line that follows and the style takes seven lines.
                pf1.WriteLine(recordperfile_("0", gbm.gr2_stq_base(n), gbm.gr2_stq_altez(n), gbm.gr2_stq_slant(n), ""))
                pf1.WriteLine(gbm.gr2_stq_font(n))
                pf1.WriteLine(recordperfile_(gbm.gr2_stq_decima(n), gbm.gr2_stq_disTes(n), gbm.gr2_stq_fatSca(n)))
                pf1.WriteLine(recordperfile_(gbm.gr2_stq_altBar(n), gbm.gr2_stq_L1m(n), gbm.gr2_stq_L2m(n)))
                pf1.WriteLine(recordperfile_(gbm.gr2_stq_colTes(n), gbm.gr2_stq_colLin(n), gbm.gr2_stq_colMar(n)))
            End If
        Next n

        '------------- aggiunto x stili quote 
        stringa = f1.ReadLine
        ' This section sits where the empty header places armature styles. Each record has four
        ' lines, then an extra line when the fourth line's first value is not 1, then two lines,
        ' then an extra line when the last of those starts with a value other than 1, then one
        ' final line: seven to nine lines in all.
        pf1.WriteLine(stringa)  'art_per_ine

        nstt = CInt(Valore_(stringa, " "))
        For n = 0 To nstt - 1
            '0                   2
            '    3.00000         0.00000      0.00000             -1
            '1   jghjgug        #1151281

            stringa = f1.ReadLine
            pf1.WriteLine(stringa)  'funzion
            stringa = f1.ReadLine
            pf1.WriteLine(stringa)  'funzion
            stringa = f1.ReadLine
            pf1.WriteLine(stringa)  'funzion
            stringa = f1.ReadLine
            pf1.WriteLine(stringa)  'funzion
            a1 = CInt(Valore_(stringa, " "))
            If a1 <> 1 Then
                stringa = f1.ReadLine
                pf1.WriteLine(stringa)  'funzion
            End If
            stringa = f1.ReadLine
            pf1.WriteLine(stringa)  'funzion 
            stringa = f1.ReadLine
            pf1.WriteLine(stringa)  'funzion
            a1 = CInt(Valore_(stringa, " "))
            If a1 <> 1 Then
                stringa = f1.ReadLine
                pf1.WriteLine(stringa)  'funzion
            End If
            stringa = f1.ReadLine
            pf1.WriteLine(stringa)  'funzion 
        Next n

        '------------- aggiunto x schede distinte  
        pf1.WriteLine("0   [Schede DISTINTE]")

        f1.Close()
        On Error GoTo 0
        Exit Sub
' On any error the model file is closed, ritorno becomes 0 and a read error is reported; the
' output writer stays open for the caller to close.
L0:
        On Error GoTo 0
        ritorno = 0
        If f1 IsNot Nothing Then f1.Close()
        MsgBox("Errore in lettura del file " & gbm.gr2_nomfilModello, MsgBoxStyle.Exclamation, GR4_TITOLOLOC)
    End Sub


    ''' <summary>
    ''' Writes the header used without a model: the same "11" line and scale/unit record as the
    ''' copying header, then five sections, each with a count of 0.
    ''' </summary>
    Private Sub gr6_salvGrb_IntestazioneNoAutoport(pf1 As System.IO.StreamWriter, Optional scalagrb As Double = 50, Optional ByVal unitamisura As Integer = 1)

        pf1.WriteLine("11")
        Dim stringa As String = recordperfile_(scalagrb, unitamisura, 0)
        pf1.WriteLine(stringa)  'symsca_me de dbedad1

        '-----------------------------------------------------
        '-----se ci sono le armature  -      copia stili
        '-----------------------------------------------------
        pf1.WriteLine("                   0  [stili testo]")
        pf1.WriteLine("                   0  [stili tratteggio]")
        pf1.WriteLine("                   0  [stili quote]")
        pf1.WriteLine("                   0  [stili armature]")
        pf1.WriteLine("                   0  [distinte]")
    End Sub


    ''' <summary>
    ''' Writes the body from grbC_file in a fixed section order: levels, bounding box, coordinates,
    ''' points, lines, circles/arcs, texts, an empty hatch section, dimensions and armatures.
    ''' </summary>
    Private Sub gr6_salvagrb_Corpo(gbf As grbC_file, ByVal pf1 As System.IO.StreamWriter)


        Dim i, j, k As Integer
        Dim stringa As String
        Dim ymin, ymax, xmin, xmax As Double

        ' Str puts a leading space before a non-negative number, so a count of 3 is written as " 3
        ' [livelli]".
        pf1.WriteLine(Str(gbf.num_liv) & "  [livelli]")    'prima utilizzavo .pfile_numli qui ora sostituito da num_liv
        For i = 0 To gbf.num_liv - 1
            pf1.WriteLine(gbf.des_liv(i))  'praticamente vuote
        Next

        '.....calcolo e scrittura del contenitore
        xmin = gbf.x_coor(0)
        xmax = gbf.x_coor(0)
        ymin = gbf.y_coor(0)
        ymax = gbf.y_coor(0)
        For i = 1 To gbf.n_coor - 1
            xmin = Math.Min(xmin, gbf.x_coor(i))
            xmax = Math.Max(xmax, gbf.x_coor(i))
            ymin = Math.Min(ymin, gbf.y_coor(i))
            ymax = Math.Max(ymax, gbf.y_coor(i))
        Next
        stringa = recordperfile_(xmin, xmax)
        pf1.WriteLine(stringa)
        stringa = recordperfile_(ymin, ymax)
        pf1.WriteLine(stringa)

        pf1.WriteLine(Str(gbf.n_coor) & "  [coordinate]")
        For i = 0 To gbf.n_coor - 1
            stringa = recordperfile_(gbf.x_coor(i), gbf.y_coor(i))
            pf1.WriteLine(stringa)
        Next


        pf1.WriteLine(Str(gbf.num_pun) & "  [punti]")
        For i = 0 To gbf.num_pun - 1
            ' Points, lines, arcs, texts and dimensions store indices into the coordinate list
            ' written above, not coordinate values.
            stringa = recordperfile_(gbf.coor_pun(i), gbf.colo_pun(i), gbf.tipo_pun(i), gbf.pLiv_pun(i))
            pf1.WriteLine(stringa)
        Next


        pf1.WriteLine(Str(gbf.num_lin) & "  [linee]")
        For i = 0 To gbf.num_lin - 1
            ' Each line takes two records: its two coordinate indices, then its colour, type and
            ' level.
            stringa = recordperfile_(gbf.p_c1_lin(i), gbf.p_c2_lin(i))
            pf1.WriteLine(stringa)

            stringa = recordperfile_(gbf.colo_lin(i), gbf.tipo_lin(i), gbf.pLiv_lin(i))
            pf1.WriteLine(stringa)
        Next


        pf1.WriteLine(Str(gbf.num_CerAr) & "  [cerchi/archi]")
        For i = 0 To gbf.num_CerAr - 1
            ' Each circle or arc refers to three coordinates, and a second record holds its
            ' colour, type and level.
            stringa = recordperfile_(gbf.p_c1_CerAr(i), gbf.p_c2_CerAr(i), gbf.p_c3_CerAr(i))
            pf1.WriteLine(stringa)
            stringa = recordperfile_(gbf.colo_CerAr(i), gbf.tipo_CerAr(i), gbf.pLiv_CerAr(i))
            pf1.WriteLine(stringa)
        Next

        pf1.WriteLine(Str(gbf.num_txt) & "  [testi]")
        For i = 0 To gbf.num_txt - 1
            ' A text record holds coordinate index, style index, inclination, level and alignment;
            ' the text itself goes on the next line.
            stringa = recordperfile_(gbf.p_coo_txt(i), gbf.p_stl_txt(i), gbf.incli_txt(i), gbf.p_Liv_txt(i), gbf.allin_txt(i))
            pf1.WriteLine(stringa)
            pf1.WriteLine(gbf.testo_txt(i))
        Next

        ' The hatch section is always empty: a count of 0 followed by one more line holding 0.
        pf1.WriteLine("                   0  [tratteggi]") 'qua non ci siamo mais non è previsto dal nostro programma
        pf1.WriteLine("                   0")

        pf1.WriteLine(Str(gbf.num_quo) & "  [quote]")
        For i = 0 To gbf.num_quo - 1
            stringa = recordperfile_(gbf.p_c1_quo(i), gbf.p_c2_quo(i), gbf.p_c3_quo(i), gbf.direz_quo(i))
            pf1.WriteLine(stringa)
            stringa = recordperfile_(gbf.p_stl_quo(i), gbf.dista_quo(i), gbf.p_Liv_quo(i))
            pf1.WriteLine(stringa)
            pf1.WriteLine(gbf.testo_quo(i))
        Next

        pf1.WriteLine(Str(gbf.num_fer) & "  [armature]")
        For i = 0 To gbf.num_fer - 1
            stringa = recordperfile_(gbf.p_stile___fer(i))
            pf1.WriteLine(stringa)
            stringa = recordperfile_(gbf.p_formato_fer(i))
            pf1.WriteLine(stringa)
            stringa = recordperfile_(gbf.num_ferr1_fer(i), gbf.num_ferr2_fer(i), gbf.diametro__fer(i), gbf.passo_____fer(i))
            pf1.WriteLine(stringa)
            stringa = recordperfile_(gbf.lung_Fer__fer(i), gbf.num_ripet_fer(i), gbf.p_livello_fer(i), gbf.p_cooIniz_fer(i))
            pf1.WriteLine(stringa)
            ' The armature's segment count comes next, followed by a pair of lines for each
            ' segment.
            pf1.WriteLine(Str(gbf.num_tratt_fer(i)))

            For j = 0 To gbf.num_tratt_fer(i) - 1
                ' Segment data is held in flat arrays; dp3_pcf_Fer_ maps armature i and its
                ' segment j to the index k used in those arrays.
                k = gbf.dp3_pcf_Fer_(i, j)
                stringa = recordperfile_(gbf.p_coorFin_fer(k), gbf.dis_quTra_fer(k), gbf.pos_quTra_fer(k))
                pf1.WriteLine(stringa)
                ' Each segment record is followed by a fixed default label line.
                stringa = recordperfile_("Stringa_di_default")
                pf1.WriteLine(stringa)
            Next
            ' After the segments come fixed lines: a 1, the text position with its inclination and
            ' a fixed 1, the description, and a closing line of -1, 0, 0.
            pf1.WriteLine("                   1")
            stringa = recordperfile_(gbf.p_coorTes_fer(i), gbf.p_inclTes_fer(i), 1)
            pf1.WriteLine(stringa)
            stringa = recordperfile_(gbf.txt_descr_fer(i))
            pf1.WriteLine(stringa)
            pf1.WriteLine("                  -1                   0                   0")
        Next

    End Sub
End Module
