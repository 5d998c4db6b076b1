' Builds the foundation section of a structural report as RTF and runs the form that previews,
' saves and configures it. Three detector functions scan shared model arrays for constrained
' nodes, Winkler beams and Winkler shells. The checkbox handlers use them to refuse sections with
' nothing to report, and RD1_10_Scrivi_rel_fondazioni applies the same tests to group elements
' under each schedule, with helpers turning schedule codes into names, pictures, tables and
' section descriptions. Generated output is a temporary file that is loaded into Rt_fondazioni
' and, on save, copied into the Relazione folder of the working directory. Checkbox choices
' persist in RD_pannelli.imp, and RD1_34_disattivaclick must be 1 whenever code changes a checkbox
' so that its handler stays silent.
Imports p_leggi3D.leggi3D
Imports VB = Microsoft.VisualBasic
Imports Ln = p_gest.gest.Gestionale
Imports System.IO

''' <summary>
''' Used as a form: its handlers respond to MyBase.Load and Me.FormClosing, and it reads and writes
''' checkbox, button and rich-text controls directly.
''' </summary>
Public Class RD1_00_fondazioni

    ''' <summary>
    ''' Returns 1 as soon as one of the 500 constraint schedules has a letter code other than "L"
    ''' and at least one node (the first m3d_nronod entries of RD1_34_punVincoli) refers to it by
    ''' index; otherwise returns -1. RD1_34_v4 must hold at least 500 entries. Digits, blanks and
    ''' "L" never count, which is the same filter the node section of the report uses, so a 1 here
    ''' means that section will list at least one node.
    ''' </summary>
    Public Function RD1_10_vincolo_nod_() As Integer
        Dim c1 As Integer
        For c0 As Integer = 0 To 499
            If Char.IsLetter(RD1_34_v4(c0)) And RD1_34_v4(c0) <> "L" Then
                ' When m3d_nronod is 0 this loop never runs, so the function falls through to -1.
                For c1 = 0 To RD1_32_str3d.m3d_nronod - 1
                    If RD1_34_punVincoli(c1) = c0 Then
                        Return 1
                    End If
                Next
            End If
        Next
        Return -1
    End Function
    ''' <summary>
    ''' Same test for beams: a section schedule qualifies when its Winkler coefficient is non-zero
    ''' (negative values count too) and some beam's RD1_34_punSezAst entry points to it. Example:
    ''' winklerAst = {0, 5} with punSezAst = {0, 0} gives -1, because the only referenced schedule
    ''' has coefficient 0.
    ''' </summary>
    Public Function RD1_10_vincolo_ast_() As Integer
        Dim c1 As Integer
        ' Bounded by Length - 1, so an empty coefficient array returns -1 at once.
        For c0 As Integer = 0 To RD1_34_winklerAst.Length - 1
            If RD1_34_winklerAst(c0) <> 0 Then
                For c1 = 0 To RD1_32_str3d.m3d_nroast - 1
                    If RD1_34_punSezAst(c1) = c0 Then
                        Return 1
                    End If
                Next
            End If
        Next
        Return -1
    End Function
    ''' <summary>
    ''' Shell version of the test: schedules are entries of RD1_34_winklerGus, matched against
    ''' RD1_34_punSpeGus for the first m3d_nrogus shells, returning 1 or -1 in the same way as the
    ''' two detectors above.
    ''' </summary>
    Public Function RD1_10_vincolo_gus_() As Integer
        Dim c1 As Integer
        ' An empty RD1_34_winklerGus skips the loop and gives -1.
        For c0 As Integer = 0 To RD1_34_winklerGus.Length - 1
            If RD1_34_winklerGus(c0) <> 0 Then
                For c1 = 0 To RD1_32_str3d.m3d_nrogus - 1
                    If RD1_34_punSpeGus(c1) = c0 Then
                        Return 1
                    End If
                Next
            End If
        Next
        Return -1
    End Function
    ''' <summary>
    ''' Writes the whole report and reports the outcome through ritorno, which RL5_apertura_file
    ''' sets. When it comes back 0 the sub returns before writing anything, and every caller treats
    ''' 0 as failure. The steps run in a fixed order: settings, opening, cover text box,
    ''' frontispiece, title, index, sections, then RL5_chiusura_file. Each caller then loads
    ''' RL1.RL5_nomefile_tmp_(1) into the preview.
    ''' </summary>
    Public Sub RD1_10_Scrivi_rel_fondazioni(ByRef ritorno As Integer)

        ' Heading flag shared by all three section loops: 1 means the current schedule's heading
        ' has not been written yet. It drops to 0 after the first matching element and returns to
        ' 1 once that schedule has been scanned, so each schedule's header is written once, before
        ' its element names.
        Dim a1 As Integer = 1
        '------------
        Dim intestazione As String = "RELAZIONE FONDAZIONI                                                                        "
        Dim c1 As Integer, c2 As Integer

        RL1.RL5_impostazioni_iniziali(7, RD1_31_intest_testo, RD1_31_font, _
                                        -1, -1, -1, -1, _
                                        RD1_31_font, -1, -1, -1, -1, _
                                        RD1_31_font, -1, -1, -1, -1, _
                                        RD1_31_font, -1, -1, "default", _
                                        16, -1, RD1_31_piede_testo, "default", -1, -1, 1)

        ' The two branches differ only in the mode argument and in whether intestazione or an
        ' empty string is passed.
        If RD1_31_piede_punt = 1 Then
            RL1.RL5_apertura_file(ritorno, 2, RD1_31_intest_logo, RD1_34_PathSup & "Logo.bmp", intestazione, RD1_00_immagini.pb03_c)
            ' Returning here with ritorno = 0 also skips RL5_chiusura_file.
            If ritorno = 0 Then Exit Sub
        Else
            RL1.RL5_apertura_file(ritorno, 1, RD1_31_intest_logo, RD1_34_PathSup & "Logo.bmp", "", RD1_00_immagini.pb03_c)
            If ritorno = 0 Then Exit Sub
        End If
        RL1.RL5_ins_casella_di_testo("FONDAZIONI", "In conformit\'E0 al paragrafo 10.1 del D.M. 14.01.2008 e relativa CIRCOLARE N. 617/09", 175, 30, 70, 1)

        'scrittura del frontespizio
        RD1_10_rel_frontespizio(2)

        RL1.RL5_ins_titolo1("FONDAZIONI", 3, 0, 1)
        If RL1.RL2_titoliNum = 1 Then RL1.RL2_avviaContatori = 1

        'indice

        RD1_10_scriviIndiceFondazioni()

        RL1.RL5_ins_testo("La presente relazione contiene i dettagli sulla modellazione delle fondazioni. In particolare vengono evidenziate le tipologie strutturali adottate.", 2, 2)

        ' Each section depends only on its own checkbox; the picture is added only when views
        ' exist in slot 31 and the image option is ticked, otherwise it is simply omitted.
        If Ck_nodi.Checked Then
            RL1.RL5_ins_titolo2("Nodi vincolati", 1, -1, -1, 1)
            If RD1_34_Imm3DI_quante(31) > 0 And Ck_ImmNod_fond.Checked Then
                RD1_50_Imm3D_inserisciInRel(31, "", "Vista dei nodi vincolati.", 0)
            End If
            RL1.RL5_ins_cambiolinea(1)
            RL1.RL5_ins_testo("La fondazione della struttura \'E8 stata realizzata grazie ai seguenti vincoli puntuali", 1, 2)

            ' Walks the same 500 schedules as RD1_10_vincolo_nod_, in schedule order, with an
            ' inner pass over all nodes. Example: v4(2) = "C", three nodes with punVincoli {2, 0,
            ' 2} named 10, 11, 12. Schedule 2 writes CERNIERA SFERICA, picture pb14_c, a table
            ' with Sch 3, then "N10 N12". The node named 11 is listed under schedule 0 only if
            ' v4(0) is a letter other than L.
            For c1 = 0 To 499
                If Char.IsLetter(RD1_34_v4(c1)) And RD1_34_v4(c1) <> "L" Then
                    For c2 = 0 To RD1_32_str3d.m3d_nronod - 1
                        If RD1_34_punVincoli(c2) = c1 Then
                            If a1 = 1 Then
                                RL1.RL5_ins_cambiolinea(2)
                                RL1.RL5_ins_testo("{|txt=" & RD1_10_interpretaVincolo_(RD1_34_v4, c1).ToUpper & "|bold=1|}", 2, 2)
                                RL1.RL5_ins_immagine_da_pictureBox(RD1_10_vincoloPicturebox_(RD1_34_v4, c1), -1, -1, -1, 2)
                                ' sostInfinito is 1 here, so generic schedules get the 1E+20
                                ' substitution inside RD1_10_tabVincolo. All ten schedule arrays
                                ' are passed, although each code reads only some of them.
                                RD1_10_tabVincolo(1, RD1_34_v1, RD1_34_v2, RD1_34_v3, RD1_34_v4, RD1_34_v5, RD1_34_v6, RD1_34_v7, _
                                                  RD1_34_v8, RD1_34_v9, RD1_34_v10, c1)
                                RL1.RL5_ins_testo("Questo vincolo \'E8 stato applicato ai nodi:", 1, 2)
                                a1 = 0
                            End If
                            ' Each matching node appends its name with a trailing space, so the
                            ' names of one schedule follow each other in one text.
                            RL1.RL5_ins_testo("N" & RD1_32_str3d.m3d_nomnod(c2).ToString & " ", 0, 2)
                        End If
                    Next
                    ' Reset after every qualifying schedule, whether or not a node matched, so the
                    ' next schedule starts with its own header.
                    a1 = 1
                End If
            Next
            RL1.RL5_ins_cambioparagrafo(2)
        End If

        ' Mirrors the node section, using image slot 32 and the Ck_ImmTravi_fond option.
        If Ck_travi.Checked Then
            RL1.RL5_ins_titolo2("Aste alla Winkler", 1, -1, -1, 1)
            If RD1_34_Imm3DI_quante(32) > 0 And Ck_ImmTravi_fond.Checked Then
                RD1_50_Imm3D_inserisciInRel(32, "", "Vista delle aste alla Winkler.", 0)
            End If
            RL1.RL5_ins_cambiolinea(1)
            RL1.RL5_ins_testo("La fondazione della struttura \'E8 stata realizzata grazie alle seguenti travi alla Winkler.", 1, 2)

            ' Beam schedules with a zero coefficient are skipped entirely, even if beams use them.
            ' Example: winklerAst(1) = 5, tipoSezAst(1) = "R", punSezAst = {1, 1, 0} with beams
            ' named 7, 8, 9. The block states a rectangular section and coefficient 5, then lists
            ' "A7 A8". The beam named 9 appears only if schedule 0 has a non-zero coefficient.
            For c1 = 0 To RD1_34_winklerAst.Length - 1
                If RD1_34_winklerAst(c1) <> 0 Then
                    For c2 = 0 To RD1_32_str3d.m3d_nroast - 1

                        If RD1_34_punSezAst(c2) = c1 Then
                            If a1 = 1 Then
                                RL1.RL5_ins_cambiolinea(2)
                                ' RD1_10_interpretaSezioneFondazione_ returns the type and the
                                ' dimensions in one string, with an RTF \par between them.
                                RL1.RL5_ins_testo("Aste caratterizzate da una sezione " & _
                                                  RD1_10_interpretaSezioneFondazione_(RD1_34_dimSez1Ast, _
                                                                                      RD1_34_dimSez2Ast, _
                                                                                      RD1_34_dimSez3Ast, _
                                                                                      RD1_34_dimSez4Ast, _
                                                                                      RD1_34_tipoSezAst, c1), 1, 2)
                                ' The coefficient is joined with &, so it is formatted with the
                                ' current culture's decimal separator.
                                RL1.RL5_ins_testo("Il coefficiente di Winkler assegnato a questi elementi vale " & RD1_34_winklerAst(c1) & " daN/cm{|txt=3|apice=1|}", 2, 2)
                                RL1.RL5_ins_testo("Queste caratteristiche sono state applicate alle aste:", 1, 2)
                                a1 = 0
                            End If
                            RL1.RL5_ins_testo("A" & RD1_32_str3d.m3d_nomast(c2).ToString & " ", 0, 2)
                        End If
                    Next
                    ' Reset as in the node loop.
                    a1 = 1
                End If
            Next
            RL1.RL5_ins_cambioparagrafo(2)
        End If

        ' Same pattern with image slot 33. Unlike the other two sections, it ends without
        ' RL5_ins_cambioparagrafo before the file is closed.
        If Ck_gusci.Checked Then
            RL1.RL5_ins_titolo2("Gusci alla Winkler", 1, -1, -1, 1)
            If RD1_34_Imm3DI_quante(33) > 0 And Ck_ImmGusci_fond.Checked Then
                RD1_50_Imm3D_inserisciInRel(33, "", "Vista dei gusci alla Winkler.", 0)
            End If
            RL1.RL5_ins_cambiolinea(1)
            RL1.RL5_ins_testo("La fondazione della struttura \'E8 stata realizzata grazie ai seguenti gusci alla Winkler.", 1, 2)

            ' Shell schedules are matched through RD1_34_punSpeGus. The thickness is read from
            ' RD1_34_spessorePiaGus at the schedule index, so that array must be at least as long
            ' as RD1_34_winklerGus.
            For c1 = 0 To RD1_34_winklerGus.Length - 1
                If RD1_34_winklerGus(c1) <> 0 Then
                    For c2 = 0 To RD1_32_str3d.m3d_nrogus - 1

                        If RD1_34_punSpeGus(c2) = c1 Then
                            If a1 = 1 Then
                                RL1.RL5_ins_cambiolinea(2)
                                ' As with the coefficients, ToString follows the current culture.
                                RL1.RL5_ins_testo("Gusci caratterizzati da uno spessore di " & RD1_34_spessorePiaGus(c1).ToString & " cm", 1, 2)
                                RL1.RL5_ins_testo("Il coefficiente di Winkler assegnato a questi elementi vale " & RD1_34_winklerGus(c1) & " daN/cm{|txt=3|apice=1|}", 2, 2)
                                RL1.RL5_ins_testo("Queste caratteristiche sono state applicate ai gusci:", 1, 2)
                                a1 = 0
                            End If
                            RL1.RL5_ins_testo("G" & RD1_32_str3d.m3d_nomgus(c2).ToString & " ", 0, 2)
                        End If
                    Next
                    a1 = 1
                End If
            Next

        End If



        'chiusura file
        RL1.RL5_chiusura_file()

    End Sub

    ''' <summary>
    ''' Writes an index page with one level-2 title for each ticked section, in the same order the
    ''' report writes the sections, and ends with RL5_ins_cambiopagina.
    ''' </summary>
    Public Sub RD1_10_scriviIndiceFondazioni()

        RL1.RL2_contatoreTitolo2 = 0
        RL1.RL2_contatoreTitolo3 = 0
        RL1.RL5_ins_titolo1("INDICE", 2, 0, 1)

        If Ck_nodi.Checked Then
            RL1.RL5_ins_titolo2("NODI VINCOLATI", 1, 0, 0, 1)
            RL1.RL5_ins_cambiolinea(1)
        End If
        If Ck_travi.Checked Then
            RL1.RL5_ins_titolo2("ASTE ALLA WINKLER", 1, 0, 0, 1)
            RL1.RL5_ins_cambiolinea(1)
        End If
        If Ck_gusci.Checked Then
            RL1.RL5_ins_titolo2("GUSCI ALLA WINKLER", 1, 0, 0, 1)
            RL1.RL5_ins_cambiolinea(1)
        End If

        ' Zeroing both counters again after the index titles leaves them at 0 for the real section
        ' titles that follow; the reset at the top does the same for anything counted before the
        ' index.
        RL1.RL2_contatoreTitolo2 = 0
        RL1.RL2_contatoreTitolo3 = 0
        RL1.RL5_ins_cambiopagina(1)

    End Sub

    ''' <summary>
    ''' Maps a one-letter schedule code to its Italian description. Any other character, including
    ''' digits or blanks, gives "non rilevato". The report upper-cases the result for the bold
    ''' heading. Example: "P" returns "plinto".
    ''' </summary>
    Public Function RD1_10_interpretaVincolo_(ByVal v1() As Char, ByVal index As Integer) As String
        Dim s1 As String = ""

        If v1(index) = "L" Then
            s1 = "nodo libero"
        ElseIf v1(index) = "I" Then
            s1 = "incastro"
        ElseIf v1(index) = "C" Then
            s1 = "cerniera sferica"
        ElseIf v1(index) = "Z" Then
            s1 = "carrello verticale"
        ElseIf v1(index) = "O" Then
            s1 = "blocco orizzontale"
        ElseIf v1(index) = "P" Then
            s1 = "plinto"
        ElseIf v1(index) = "G" Then
            s1 = "generico"
        ElseIf v1(index) = "A" Then
            s1 = "palo"
        ElseIf v1(index) = "B" Then
            s1 = "palificata"
        ElseIf v1(index) = "J" Then
            s1 = "pilastro"
        ElseIf v1(index) = "W" Then
            s1 = "muro"
        Else
            s1 = "non rilevato"
        End If
        Return s1
    End Function

    ''' <summary>
    ''' Picks the illustration for a schedule code from the RD1_00_immagini picture boxes. Codes A
    ''' and B both return pb18_c. "L" and unlisted codes return Nothing, and the node section passes
    ''' that result straight to RL5_ins_immagine_da_pictureBox.
    ''' </summary>
    Public Function RD1_10_vincoloPicturebox_(ByVal v1() As Char, ByVal index As Integer) As PictureBox
        Dim p1 As PictureBox
        If v1(index) = "I" Then
            p1 = RD1_00_immagini.pb13_c
        ElseIf v1(index) = "C" Then
            p1 = RD1_00_immagini.pb14_c
        ElseIf v1(index) = "Z" Then
            p1 = RD1_00_immagini.pb15_c
        ElseIf v1(index) = "O" Then
            p1 = RD1_00_immagini.pb16_c
        ElseIf v1(index) = "P" Then
            p1 = RD1_00_immagini.pb17_c
        ElseIf v1(index) = "A" Then
            p1 = RD1_00_immagini.pb18_c
        ElseIf v1(index) = "G" Then
            p1 = RD1_00_immagini.pb19_c
        ElseIf v1(index) = "B" Then
            p1 = RD1_00_immagini.pb18_c
        ElseIf v1(index) = "J" Then
            p1 = RD1_00_immagini.pb20_c
        ElseIf v1(index) = "W" Then
            p1 = RD1_00_immagini.pb21_c
        Else
            p1 = Nothing
        End If

        Return p1
    End Function

    ''' <summary>
    ''' Writes the table for one schedule, labelling it index + 1, so schedule 0 prints as 1. Codes
    ''' I, C, Z and O reuse prewritten rows. G and B fill six stiffness columns. P, J, W and A each
    ''' have their own header and column set. Every cell is sized to the width of its dash segment
    ''' so the pipes line up with the header. A code not handled here writes nothing.
    ''' </summary>
    Public Sub RD1_10_tabVincolo(ByVal sostInfinito As Integer, _
                                 ByVal v1() As Double, _
                                 ByVal v2() As Double, _
                                 ByVal v3() As Double, _
                                 ByVal v4() As Char, _
                                 ByVal v5() As String, _
                                 ByVal v6() As Double, _
                                 ByVal v7() As Double, _
                                 ByVal v8() As Double, _
                                 ByVal v9() As Double, _
                                 ByVal v10() As Double, _
                                 ByVal index As Integer)

        ' Widths in sch and trat are 3, 20, then six columns of 12; rows built below must keep the
        ' same widths.
        Dim sch As String = "Sch|Descrizione         | Sx[daN/cm] | Sy[daN/cm] | Sz[daN/cm] | Rx[daNcm]  | Ry[daNcm]  | Rz[daNcm]  |"
        Dim inc As String
        Dim trat As String = "---|--------------------|------------|------------|------------|------------|------------|------------|"
        inc = "Incastro            |  infinito  |  infinito  |  infinito  |  infinito  |  infinito  |  infinito  |"
        Dim bo As String
        bo = "Blocco orizzontale  |  infinito  |  infinito  |      -     |     -      |     -      |     -      |"
        Dim chs As String
        chs = "Cerniera sferica    |  infinito  |  infinito  |  infinito  |     -      |     -      |     -      |"
        Dim cv As String
        cv = "Carrello verticale  |      -     |      -     |  infinito  |     -      |     -      |     -      |"

        ' This legend follows the I, C, Z, O, G and B tables. P, J and W print their own lists,
        ' and A prints none.
        Dim lg As String
        lg = "Dove S sono le rigidezze traslazionali nelle direzioni x, y, z e R sono le rigidezze rotazionali attorno agli assi x, y, z. " _
        & "Sch \'E8 il numero di scheda vincolo del modello tridimensionale."

        ' stringa_cc accumulates one table row; stringa_tutti holds each cell's text before it is
        ' sized.
        Dim stringa_tutti As String = ""
        Dim stringa_cc As String = ""

        If v4(index) = "I" Then
            RL1.RL5_ins_cambiolinea(1)
            RL1.RL5_ins_tabella(sch, 1, 0, -1)
            RL1.RL5_ins_tabella(trat, 1, 0, -1)
            ' Example: index 0 gives "1" sized to the 3-character Sch column, followed by the
            ' fixed incastro row.
            RL1.RL5_ins_tabella(RD1_10_centraStringhe_((index + 1).ToString, 3) & "|" & inc, 1, 0, -1)
            RL1.RL5_ins_cambiolinea(1)
            RL1.RL5_ins_testo(lg, 2, 2)
        ElseIf v4(index) = "C" Then
            RL1.RL5_ins_cambiolinea(1)
            RL1.RL5_ins_tabella(sch, 1, 0, -1)
            RL1.RL5_ins_tabella(trat, 1, 0, -1)
            RL1.RL5_ins_tabella(RD1_10_centraStringhe_((index + 1).ToString, 3) & "|" & chs, 1, 0, -1)
            RL1.RL5_ins_cambiolinea(1)
            RL1.RL5_ins_testo(lg, 2, 2)
        ElseIf v4(index) = "Z" Then
            RL1.RL5_ins_cambiolinea(1)
            RL1.RL5_ins_tabella(sch, 1, 0, -1)
            RL1.RL5_ins_tabella(trat, 1, 0, -1)
            RL1.RL5_ins_tabella(RD1_10_centraStringhe_((index + 1).ToString, 3) & "|" & cv, 1, 0, -1)
            RL1.RL5_ins_cambiolinea(1)
            RL1.RL5_ins_testo(lg, 2, 2)
        ElseIf v4(index) = "O" Then
            RL1.RL5_ins_cambiolinea(1)
            RL1.RL5_ins_tabella(sch, 1, 0, -1)
            RL1.RL5_ins_tabella(trat, 1, 0, -1)
            RL1.RL5_ins_tabella(RD1_10_centraStringhe_((index + 1).ToString, 3) & "|" & bo, 1, 0, -1)
            RL1.RL5_ins_cambiolinea(1)
            RL1.RL5_ins_testo(lg, 2, 2)
        ElseIf v4(index) = "G" Then
            RL1.RL5_ins_cambiolinea(1)
            RL1.RL5_ins_tabella(sch, 1, 0, -1)
            RL1.RL5_ins_tabella(trat, 1, 0, -1)
            ' G column order: the description from v5 padded to 20, then Sx, Sy, Sz from v1, v2,
            ' v3 and Rx, Ry, Rz from v6, v7, v8, each passed to RD1_10_centraStringhe_ with width
            ' 12.
            stringa_cc = RD1_10_centraStringhe_((index + 1).ToString, 3)
            stringa_cc += "|"
            ' Trim runs before PadRight so that stored leading spaces do not push the row past 20
            ' characters. PadRight never shortens text, so a name longer than 20 characters widens
            ' the column.
            stringa_tutti = Trim(v5(index))
            stringa_cc += stringa_tutti.PadRight(20)
            stringa_cc += "|"
            stringa_tutti = Trim(v1(index).ToString)
            stringa_cc += RD1_10_centraStringhe_(stringa_tutti, 12)
            stringa_cc += "|"
            stringa_tutti = Trim(v2(index).ToString)
            stringa_cc += RD1_10_centraStringhe_(stringa_tutti, 12)
            stringa_cc += "|"
            stringa_tutti = Trim(v3(index).ToString)
            stringa_cc += RD1_10_centraStringhe_(stringa_tutti, 12)
            stringa_cc += "|"
            stringa_tutti = Trim(v6(index).ToString)
            stringa_cc += RD1_10_centraStringhe_(stringa_tutti, 12)
            stringa_cc += "|"
            stringa_tutti = Trim(v7(index).ToString)
            stringa_cc += RD1_10_centraStringhe_(stringa_tutti, 12)
            stringa_cc += "|"
            stringa_tutti = Trim(v8(index).ToString)
            stringa_cc += RD1_10_centraStringhe_(stringa_tutti, 12)
            stringa_cc += "|"
            ' Only generic schedules get this, and only when the caller passes 1. " 1E+20  " and
            ' "infinito" are both 8 characters, so swapping one for the other keeps every column
            ' width. Double.ToString formats 1E20 as "1E+20".
            If sostInfinito = 1 Then
                Dim stringa As String = " 1E+20  "
                Dim stringa2 As String = "infinito"
                Dim valore As Integer = 0, valore2 As Integer = 0
                VarBan.VarieBanali.sostituisci_stringa(stringa_cc, stringa, stringa2, valore, valore2, 0, 0)
            End If
            RL1.RL5_ins_tabella(stringa_cc, 1, 0, -1)
            RL1.RL5_ins_cambiolinea(1)
            RL1.RL5_ins_testo(lg, 2, 2)
        ElseIf v4(index) = "B" Then
            RL1.RL5_ins_cambiolinea(1)
            RL1.RL5_ins_tabella(sch, 1, 0, -1)
            RL1.RL5_ins_tabella(trat, 1, 0, -1)
            ' Same six stiffness columns as G, without the 1E+20 substitution.
            Dim ib As Integer = index + 1
            stringa_cc = RD1_10_centraStringhe_(ib.ToString, 3)
            stringa_cc += "|"
            stringa_tutti = Trim(v5(index))
            stringa_cc += stringa_tutti.PadRight(20)
            stringa_cc += "|"
            stringa_tutti = Trim(v1(index).ToString)
            stringa_cc += RD1_10_centraStringhe_(stringa_tutti, 12)
            stringa_cc += "|"
            stringa_tutti = Trim(v2(index).ToString)
            stringa_cc += RD1_10_centraStringhe_(stringa_tutti, 12)
            stringa_cc += "|"
            stringa_tutti = Trim(v3(index).ToString)
            stringa_cc += RD1_10_centraStringhe_(stringa_tutti, 12)
            stringa_cc += "|"
            stringa_tutti = Trim(v6(index).ToString)
            stringa_cc += RD1_10_centraStringhe_(stringa_tutti, 12)
            stringa_cc += "|"
            stringa_tutti = Trim(v7(index).ToString)
            stringa_cc += RD1_10_centraStringhe_(stringa_tutti, 12)
            stringa_cc += "|"
            stringa_tutti = Trim(v8(index).ToString)
            stringa_cc += RD1_10_centraStringhe_(stringa_tutti, 12)
            stringa_cc += "|"
            RL1.RL5_ins_tabella(stringa_cc, 1, 0, -1)
            RL1.RL5_ins_cambiolinea(1)
            RL1.RL5_ins_testo(lg, 2, 2)
        ElseIf v4(index) = "P" Then
            ' Plinth columns Wk, ang Xl/Xg, Lx, Ly, H, Δx, Δy, Δz take v1, v2, v3, v6, v7, v8, v9,
            ' v10 at widths 12, 11, 8, 8, 7, 8, 8, 8, matching the dash row below.
            RL1.RL5_ins_tabella("Sch|Plinto              | Wk[daN/cm{|txt=3|apice=1|}]| ang Xl/Xg | Lx[cm] | Ly[cm] | H[cm] | {|txt=Delta|rtf=\D|}x[cm] | {|txt=Delta|rtf=\D|}y[cm] | {|txt=Delta|rtf=\D|}z[cm] |", 1, 0, -1)
            RL1.RL5_ins_tabella("---|--------------------|------------|-----------|--------|--------|-------|--------|--------|--------|", 1, 0, -1)
            Dim ib As Integer = index + 1
            stringa_cc = RD1_10_centraStringhe_(ib.ToString, 3)
            stringa_cc += "|"
            stringa_tutti = Trim(v5(index))
            stringa_cc += stringa_tutti.PadRight(20)
            stringa_cc += "|"
            stringa_tutti = Trim(v1(index).ToString)
            stringa_cc += RD1_10_centraStringhe_(stringa_tutti, 12)
            stringa_cc += "|"
            stringa_tutti = Trim(v2(index).ToString)
            stringa_cc += RD1_10_centraStringhe_(stringa_tutti, 11)
            stringa_cc += "|"
            stringa_tutti = Trim(v3(index).ToString)
            stringa_cc += RD1_10_centraStringhe_(stringa_tutti, 8)
            stringa_cc += "|"
            stringa_tutti = Trim(v6(index).ToString)
            stringa_cc += RD1_10_centraStringhe_(stringa_tutti, 8)
            stringa_cc += "|"
            stringa_tutti = Trim(v7(index).ToString)
            stringa_cc += RD1_10_centraStringhe_(stringa_tutti, 7)
            stringa_cc += "|"
            stringa_tutti = Trim(v8(index).ToString)
            stringa_cc += RD1_10_centraStringhe_(stringa_tutti, 8)
            stringa_cc += "|"
            stringa_tutti = Trim(v9(index).ToString)
            stringa_cc += RD1_10_centraStringhe_(stringa_tutti, 8)
            stringa_cc += "|"
            stringa_tutti = Trim(v10(index).ToString)
            stringa_cc += RD1_10_centraStringhe_(stringa_tutti, 8)
            stringa_cc += "|"
            RL1.RL5_ins_tabella(stringa_cc, 1, 0, -1)
            RL1.RL5_ins_cambiolinea(1)
            RL1.RL5_ins_testo("Dove:  ", 1, 2)
            RL1.RL5_ins_testo("{|txt=Sch \'E8 il numero di scheda vincolo del modello tridimensionale|elenco=1|}", 1, 2)
            RL1.RL5_ins_testo("{|txt=Wk \'E8 il modulo di Winkler del terreno|elenco=1|}", 1, 2)
            RL1.RL5_ins_testo("{|txt=ang Xl/Xg l'angolo tra l'asse x locale del plinto e l'asse x globale del modello|elenco=1|}", 1, 2)
            RL1.RL5_ins_testo("{|txt=Lx la lunghezza in direzione x del plinto|elenco=1|}", 1, 2)
            RL1.RL5_ins_testo("{|txt=Ly la lunghezza in direzione y del plinto|elenco=1|}", 1, 2)
            RL1.RL5_ins_testo("{|txt=H l'altezza|elenco=1|}", 1, 2)

            RL1.RL5_ins_testo("{|txt=|elenco=1|}{|txt=Delta|rtf=\D|}x, {|txt=Delta|rtf=\D|}y, {|txt=Delta|rtf=\D|}z lo scostamento del plinto rispetto alla base del pilastro.", 2, 2)
        ElseIf v4(index) = "J" Then
            ' Pillar columns: Li from v3; lower and upper restraints from v2 and v6, turned into
            ' words by RD1_10_vincoloInterno_; Ls from v7; Jx and Jy from v8 and v9. The widths 9,
            ' 13, 9, 13, 9, 9 match the dash row.
            RL1.RL5_ins_tabella("Sch|Pilastro            | Li [cm] | Vincolo inf | Ls [cm] | Vincolo sup | Jx[cm{|txt=4|apice=1|}] | Jy[cm{|txt=4|apice=1|}] |", 1, 0, -1)
            RL1.RL5_ins_tabella("---|--------------------|---------|-------------|---------|-------------|---------|---------|", 1, 0, -1)
            Dim ib As Integer = index + 1
            stringa_cc = RD1_10_centraStringhe_(ib.ToString, 3)
            stringa_cc += "|"
            stringa_tutti = Trim(v5(index))
            stringa_cc += stringa_tutti.PadRight(20)
            stringa_cc += "|"
            stringa_tutti = Trim(v3(index).ToString)
            stringa_cc += RD1_10_centraStringhe_(stringa_tutti, 9)
            stringa_cc += "|"
            ' CInt rounds the stored Double to the nearest integer, halves to even, before the
            ' lookup. So 3.0 reads as cerniera, while 2.5 becomes 2 and gives nessuno.
            stringa_tutti = Trim(RD1_10_vincoloInterno_(CInt(v2(index))))
            stringa_cc += RD1_10_centraStringhe_(stringa_tutti, 13)
            stringa_cc += "|"
            stringa_tutti = Trim(v7(index).ToString)
            stringa_cc += RD1_10_centraStringhe_(stringa_tutti, 9)
            stringa_cc += "|"
            stringa_tutti = Trim(RD1_10_vincoloInterno_(CInt(v6(index))))
            stringa_cc += RD1_10_centraStringhe_(stringa_tutti, 13)
            stringa_cc += "|"
            stringa_tutti = Trim(v8(index).ToString)
            stringa_cc += RD1_10_centraStringhe_(stringa_tutti, 9)
            stringa_cc += "|"
            stringa_tutti = Trim(v9(index).ToString)
            stringa_cc += RD1_10_centraStringhe_(stringa_tutti, 9)
            stringa_cc += "|"
            RL1.RL5_ins_tabella(stringa_cc, 1, 0, -1)
            RL1.RL5_ins_cambiolinea(1)
            RL1.RL5_ins_testo("Dove:  ", 1, 2)
            RL1.RL5_ins_testo("{|txt=Sch \'E8 il numero di scheda vincolo del modello tridimensionale|elenco=1|}", 1, 2)
            RL1.RL5_ins_testo("{|txt=Li l'altezza del piano inferiore|elenco=1|}", 1, 2)
            RL1.RL5_ins_testo("{|txt=Vincolo inf il tipo di vincolo applicato al piano inferiore|elenco=1|}", 1, 2)
            RL1.RL5_ins_testo("{|txt=Li l'altezza del piano superiore|elenco=1|}", 1, 2)
            RL1.RL5_ins_testo("{|txt=Vincolo sup il tipo di vincolo applicato al piano superiore|elenco=1|}", 1, 2)
            RL1.RL5_ins_testo("{|txt=Jx il momento d'inerzia intorno all'asse x|elenco=1|}", 1, 2)
            RL1.RL5_ins_testo("{|txt=Jy il momento d'inerzia intorno all'asse y|elenco=1|}", 2, 2)
        ElseIf RD1_34_v4(index) = "W" Then
            ' Wall rows have the same layout as pillar rows, plus the angle from v10 at width 11
            ' between the restraints and the inertias.
            RL1.RL5_ins_tabella("Sch|Muro                | Li [cm] | Vincolo inf | Ls [cm] | Vincolo sup | ang Xl/Xg | Jx[cm{|txt=4|apice=1|}] | Jy[cm{|txt=4|apice=1|}] |", 1, 0, -1)
            RL1.RL5_ins_tabella("---|--------------------|---------|-------------|---------|-------------|-----------|---------|---------|", 1, 0, -1)
            Dim ib As Integer = index + 1
            stringa_cc = RD1_10_centraStringhe_(ib.ToString, 3)
            stringa_cc += "|"
            stringa_tutti = Trim(v5(index))
            stringa_cc += stringa_tutti.PadRight(20)
            stringa_cc += "|"
            stringa_tutti = Trim(v3(index).ToString)
            stringa_cc += RD1_10_centraStringhe_(stringa_tutti, 9)
            stringa_cc += "|"
            stringa_tutti = Trim(RD1_10_vincoloInterno_(CInt(v2(index))))
            stringa_cc += RD1_10_centraStringhe_(stringa_tutti, 13)
            stringa_cc += "|"
            stringa_tutti = Trim(v7(index).ToString)
            stringa_cc += RD1_10_centraStringhe_(stringa_tutti, 9)
            stringa_cc += "|"
            stringa_tutti = Trim(RD1_10_vincoloInterno_(CInt(v6(index))))
            stringa_cc += RD1_10_centraStringhe_(stringa_tutti, 13)
            stringa_cc += "|"
            stringa_tutti = Trim(v10(index).ToString)
            stringa_cc += RD1_10_centraStringhe_(stringa_tutti, 11)
            stringa_cc += "|"
            stringa_tutti = Trim(v8(index).ToString)
            stringa_cc += RD1_10_centraStringhe_(stringa_tutti, 9)
            stringa_cc += "|"
            stringa_tutti = Trim(v9(index).ToString)
            stringa_cc += RD1_10_centraStringhe_(stringa_tutti, 9)
            stringa_cc += "|"
            RL1.RL5_ins_tabella(stringa_cc, 1, 0, -1)
            RL1.RL5_ins_cambiolinea(1)
            RL1.RL5_ins_testo("Dove:  ", 1, 2)
            RL1.RL5_ins_testo("{|txt=Sch \'E8 il numero di scheda vincolo del modello tridimensionale|elenco=1|}", 1, 2)
            RL1.RL5_ins_testo("{|txt=Li l'altezza del piano inferiore|elenco=1|}", 1, 2)
            RL1.RL5_ins_testo("{|txt=Vincolo inf il tipo di vincolo applicato al piano inferiore|elenco=1|}", 1, 2)
            RL1.RL5_ins_testo("{|txt=Li l'altezza del piano superiore|elenco=1|}", 1, 2)
            RL1.RL5_ins_testo("{|txt=Vincolo sup il tipo di vincolo applicato al piano superiore|elenco=1|}", 1, 2)
            RL1.RL5_ins_testo("{|txt=ang Xl/Xg l'angolo tra l'asse x locale del muro e l'asse x globale del modello|elenco=1|}", 1, 2)
            RL1.RL5_ins_testo("{|txt=Jx il momento d'inerzia intorno all'asse x|elenco=1|}", 1, 2)
            RL1.RL5_ins_testo("{|txt=Jy il momento d'inerzia intorno all'asse y|elenco=1|}", 2, 2)
        ElseIf RD1_34_v4(index) = "A" Then
            ' Pile columns D, L, Ep, Gt, Var Gt and the last one take v1, v2, v3, v6, v7, v8 at
            ' widths 7, 7, 13, 13, 17, 5. No legend follows this table.
            RL1.RL5_ins_tabella("Sch|Palo                | D[cm] | L[cm] | Ep[daN/cm{|txt=2|apice=1|}] | Gt[daN/cm{|txt=2|apice=1|}]  | Var Gt[daN/cm{|txt=3|apice=1|}] | {|txt=nu|rtf=\nu|}t  |", 1, 0, -1)
            RL1.RL5_ins_tabella("---|--------------------|-------|-------|-------------|-------------|-----------------|-----|", 1, 0, -1)
            Dim ib As Integer = index + 1
            stringa_cc = RD1_10_centraStringhe_(ib.ToString, 3)
            stringa_cc += "|"
            stringa_tutti = Trim(v5(index))
            stringa_cc += stringa_tutti.PadRight(20)
            stringa_cc += "|"
            stringa_tutti = Trim(v1(index).ToString)
            stringa_cc += RD1_10_centraStringhe_(stringa_tutti, 7)
            stringa_cc += "|"
            stringa_tutti = Trim(v2(index).ToString)
            stringa_cc += RD1_10_centraStringhe_(stringa_tutti, 7)
            stringa_cc += "|"
            stringa_tutti = Trim(v3(index).ToString)
            stringa_cc += RD1_10_centraStringhe_(stringa_tutti, 13)
            stringa_cc += "|"
            stringa_tutti = Trim(v6(index).ToString)
            stringa_cc += RD1_10_centraStringhe_(stringa_tutti, 13)
            stringa_cc += "|"
            stringa_tutti = Trim(v7(index).ToString)
            stringa_cc += RD1_10_centraStringhe_(stringa_tutti, 17)
            stringa_cc += "|"
            stringa_tutti = Trim(v8(index).ToString)
            stringa_cc += RD1_10_centraStringhe_(stringa_tutti, 5)
            stringa_cc += "|"
            RL1.RL5_ins_tabella(stringa_cc, 1, 0, -1)
            RL1.RL5_ins_cambiolinea(1)
        End If

    End Sub

    ''' <summary>
    ''' Turns an end-restraint code into text: 0 gives nodo libero, 3 gives cerniera, 4 gives
    ''' incastro, and any other value, such as 1, 2 or a negative number, gives nessuno.
    ''' </summary>
    Public Function RD1_10_vincoloInterno_(ByVal i1 As Integer) As String
        Dim s1 As String = "nessuno"
        If i1 = 0 Then
            s1 = "nodo libero"
        ElseIf i1 = 3 Then
            s1 = "cerniera"
        ElseIf i1 = 4 Then
            s1 = "incastro"
        End If
        Return s1
    End Function

    ''' <summary>
    ''' Names a section type from its one-letter code, using the same codes as
    ''' RD1_10_interpretaSezioneFondazione_ but without dimensions; an unrecognised code gives "non
    ''' rilevata".
    ''' </summary>
    Public Function RD1_10_interpretaTipoSezione_(ByVal sezione() As String, ByVal index As Integer) As String
        Dim s1 As String = ""
        If sezione(index) = "R" Then
            s1 = "rettangolare"
        ElseIf sezione(index) = "T" Then
            s1 = "T rovescia"
        ElseIf sezione(index) = "O" Then
            s1 = "circolare"
        ElseIf sezione(index) = "L" Then
            s1 = "a L"
        ElseIf sezione(index) = "H" Then
            s1 = "tubolare"
        Else
            s1 = "non rilevata"
        End If
        Return s1
    End Function

    ''' <summary>
    ''' Describes a beam section as its type, an RTF \par, then dimensions read at index from four
    ''' parallel arrays. Which array holds which value depends on the type. Rectangle: base dim2,
    ''' height dim1. T: adds flange height dim3 and web dim4. L: flange dim4, web dim3. Circle: dim2
    ''' only. Tube: inner dim1, outer dim2. Example: "R" with dim1 = 60 and dim2 = 40 gives
    ''' "rettangolare, con:\par Base = 40 cm Altezza = 60 cm".
    ''' </summary>
    Public Function RD1_10_interpretaSezioneFondazione_(ByVal dim1() As Double, _
                                                        ByVal dim2() As Double, _
                                                        ByVal dim3() As Double, _
                                                        ByVal dim4() As Double, _
                                                        ByVal sezione() As String, _
                                                        ByVal index As Integer) As String
        Dim s1 As String
        s1 = ""
        If sezione(index) = "R" Then
            s1 = "rettangolare, con:\par "
            s1 = s1 & "Base = " & dim2(index).ToString & " cm Altezza = " & dim1(index).ToString & " cm"
        ElseIf sezione(index) = "T" Then
            s1 = "T rovescia, con:\par "
            s1 = s1 & "Base = " & dim2(index).ToString & " cm Altezza totale= " & dim1(index).ToString & " cm Altezza piattabanda = " & dim3(index).ToString & " cm Spessore anima = " & dim4(index).ToString & " cm"
        ElseIf sezione(index) = "O" Then
            s1 = "circolare, con:\par "
            s1 = s1 & "Diametro = " & dim2(index).ToString & " cm"
        ElseIf sezione(index) = "L" Then
            s1 = "a L, con:\par "
            s1 = s1 & "Base = " & dim2(index).ToString & " cm Altezza = " & dim1(index).ToString & " cm Altezza piattabanda = " & dim4(index).ToString & " cm Spessore anima = " & dim3(index).ToString & " cm"
        ElseIf sezione(index) = "H" Then
            s1 = "tubolare, con:\par "
            s1 = s1 & "Diametro interno = " & dim1(index).ToString & " cm Diametro esterno = " & dim2(index).ToString & " cm"
        Else
            s1 = "non rilevata"
        End If
        Return s1
    End Function


    ''' <summary>
    ''' Stores the six checkbox states under their control names. These keys must match the ones
    ''' RD1_10_fileIni_caricaPanel_fond reads back.
    ''' </summary>
    Public Sub RD1_10_fileINI_salvaPanel_fond()

        RD1_50_fileINI_SalvaBooleano("Ck_nodi", Ck_nodi.Checked)
        RD1_50_fileINI_SalvaBooleano("Ck_ImmNod_fond", Ck_ImmNod_fond.Checked)
        RD1_50_fileINI_SalvaBooleano("Ck_travi", Ck_travi.Checked)
        RD1_50_fileINI_SalvaBooleano("Ck_ImmTravi_fond", Ck_ImmTravi_fond.Checked)
        RD1_50_fileINI_SalvaBooleano("Ck_gusci", Ck_gusci.Checked)
        RD1_50_fileINI_SalvaBooleano("Ck_ImmGusci_fond", Ck_ImmGusci_fond.Checked)


    End Sub

    ''' <summary>
    ''' Reads the same six keys from RD_pannelli.imp in the support folder. A checkbox changes only
    ''' when impostazionesufile_ returns 1; otherwise it keeps its current state. Val turns the
    ''' stored text into a number, giving 0 for non-numeric text, and CInt plus BooleanoDaIntero_
    ''' turn that into the Boolean.
    ''' </summary>
    Public Sub RD1_10_fileIni_caricaPanel_fond()

        Dim valore As Integer
        Dim arg As String = ""

        ' Restoring the boxes would otherwise fire their CheckedChanged handlers, which rerun
        ' validation and can show message boxes or force a box off during loading.
        RD1_34_disattivaclick = 1

        valore = VarBan.VarieBanali.impostazionesufile_(RD1_34_PathSup & "RD_pannelli.imp", "Ck_nodi", arg, "", 0, " ")
        If valore = 1 Then
            Ck_nodi.Checked = VarBan.VarieBanali.BooleanoDaIntero_(CInt(Val(arg)))
        End If
        valore = VarBan.VarieBanali.impostazionesufile_(RD1_34_PathSup & "RD_pannelli.imp", "Ck_ImmNod_fond", arg, "", 0, " ")
        If valore = 1 Then
            Ck_ImmNod_fond.Checked = VarBan.VarieBanali.BooleanoDaIntero_(CInt(Val(arg)))
        End If
        valore = VarBan.VarieBanali.impostazionesufile_(RD1_34_PathSup & "RD_pannelli.imp", "Ck_travi", arg, "", 0, " ")
        If valore = 1 Then
            Ck_travi.Checked = VarBan.VarieBanali.BooleanoDaIntero_(CInt(Val(arg)))
        End If
        valore = VarBan.VarieBanali.impostazionesufile_(RD1_34_PathSup & "RD_pannelli.imp", "Ck_ImmTravi_fond", arg, "", 0, " ")
        If valore = 1 Then
            Ck_ImmTravi_fond.Checked = VarBan.VarieBanali.BooleanoDaIntero_(CInt(Val(arg)))
        End If
        valore = VarBan.VarieBanali.impostazionesufile_(RD1_34_PathSup & "RD_pannelli.imp", "Ck_gusci", arg, "", 0, " ")
        If valore = 1 Then
            Ck_gusci.Checked = VarBan.VarieBanali.BooleanoDaIntero_(CInt(Val(arg)))
        End If
        valore = VarBan.VarieBanali.impostazionesufile_(RD1_34_PathSup & "RD_pannelli.imp", "Ck_ImmGusci_fond", arg, "", 0, " ")
        If valore = 1 Then
            Ck_ImmGusci_fond.Checked = VarBan.VarieBanali.BooleanoDaIntero_(CInt(Val(arg)))
        End If

        ' Must be cleared again, or every later user click on these boxes would be ignored.
        RD1_34_disattivaclick = 0

    End Sub

    ''' <summary>
    ''' Refreshes the panel. For image slots 31, 32 and 33 (nodes, beams and shells throughout this
    ''' file) it shows the "presente" or "assente" icon from IL_principale, then enables each image
    ''' option only when its section box is ticked.
    ''' </summary>
    Public Sub RD1_10_pnn_fondazioni()

        RD1_34_disattivaclick = 1

        If RD1_34_Imm3DI_quante(31) > 0 Then
            Pb_ImmNod_fond.Image = RD1_00_principale.IL_principale.Images("presente")
        Else
            Pb_ImmNod_fond.Image = RD1_00_principale.IL_principale.Images("assente")
        End If

        If RD1_34_Imm3DI_quante(32) > 0 Then
            Pb_ImmTravi_fond.Image = RD1_00_principale.IL_principale.Images("presente")
        Else
            Pb_ImmTravi_fond.Image = RD1_00_principale.IL_principale.Images("assente")
        End If

        If RD1_34_Imm3DI_quante(33) > 0 Then
            Pb_ImmGusci_fond.Image = RD1_00_principale.IL_principale.Images("presente")
        Else
            Pb_ImmGusci_fond.Image = RD1_00_principale.IL_principale.Images("assente")
        End If

        ' Runs after the saved states are loaded, so a section restored as unticked also greys out
        ' its image option.
        Ck_ImmNod_fond.Enabled = Ck_nodi.Checked
        Ck_ImmTravi_fond.Enabled = Ck_travi.Checked
        Ck_ImmGusci_fond.Enabled = Ck_gusci.Checked

        RD1_34_disattivaclick = 0

    End Sub

    ''' <summary>
    ''' Shows the saved report if one exists, then restores the choices, refreshes the panel and
    ''' sets tooltips. RD1_10_pnn_fondazioni must come after the restore so the enabled states match
    ''' the restored boxes.
    ''' </summary>
    Private Sub RD1_00_fondazioni_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Dim nomefile As String = Ln.ge2_dir.dirlav & "\Relazione\RD_fondazioni.rtf"

        If File.Exists(nomefile) Then
            Dim fs As System.IO.FileStream = Nothing
            Try
                'in sola lettura
                fs = File.Open(nomefile, FileMode.Open, FileAccess.Read, FileShare.None)
                Rt_fondazioni.LoadFile(fs, RichTextBoxStreamType.RichText)
                ' Closing right after LoadFile releases the exclusive lock, so later saves can
                ' copy over the file.
                fs.Close()
                fs.Dispose()
                fs = Nothing
            Catch ex As Exception
                ' fs is still Nothing when File.Open itself threw, hence the check.
                If fs IsNot Nothing Then fs.Close()
                MsgBox("Chiudere il file della relazione!", MsgBoxStyle.Critical, "Modifica Relazione Materiali")
                ' After this close the panel setup below never runs, but FormClosing still fires.
                Me.Close()
                Exit Sub
            End Try
        Else
            Rt_fondazioni.Text = "        GENERARE LA RELAZIONE"
        End If

        Me.Text = Ln.ge3_intestazioneprogramma_(Ln.ge2_dir.dirlav, "", False)

        RD1_50_pnn_pulisciPrincipale()
        RD1_10_fileIni_caricaPanel_fond()
        RD1_10_pnn_fondazioni()
        RD1_10_imposta_canarini_fond()

    End Sub

    ''' <summary>
    ''' Regenerates the preview without saving anything. DoEvents lets the label and picture appear
    ''' before generation blocks the UI thread. On r = 0 both are hidden and the preview keeps its
    ''' previous content.
    ''' </summary>
    Private Sub Bt_aggiorna_fond_Click(sender As System.Object, e As System.EventArgs) Handles Bt_aggiorna_fond.Click
        If RD1_34_disattivaclick = 1 Then Exit Sub

        Lb_generazione_fond.Show()
        Pb_generazione_fond.Show()
        System.Windows.Forms.Application.DoEvents()
        '-------------------------

        Dim r As Integer
        Call RD1_10_Scrivi_rel_fondazioni(r)

        If r = 0 Then
            Lb_generazione_fond.Hide()
            Pb_generazione_fond.Hide()
            Exit Sub
        End If

        ' Only the preview changes; the saved report in Relazione is untouched.
        Rt_fondazioni.LoadFile(RL1.RL5_nomefile_tmp_(1), RichTextBoxStreamType.RichText)
        '------------------------

        Lb_generazione_fond.Hide()
        Pb_generazione_fond.Hide()

    End Sub

    Private Sub Bt_Annulla_fond_Click(sender As System.Object, e As System.EventArgs) Handles Bt_Annulla_fond.Click
        'qui l'idea è solo chiudere la finestra senza salvare nulla, esce dal sub senza fare niente
        Me.Close()
    End Sub

    ''' <summary>
    ''' Persists only the checkbox choices; no report is generated or copied.
    ''' </summary>
    Private Sub Bt_Chiudi_fond_Click(sender As System.Object, e As System.EventArgs) Handles Bt_Chiudi_fond.Click
        'qui l'idea è salvare tutte le impostazioni di questa schermata e poi chiudere
        RD1_10_fileINI_salvaPanel_fond()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes the form whatever the save produced, because ritorno is never checked here.
    ''' </summary>
    Private Sub Bt_SalvaChiu_fond_Click(sender As System.Object, e As System.EventArgs) Handles Bt_SalvaChiu_fond.Click
        Dim destinazione As String
        destinazione = Ln.ge2_dir.dirlav & "\Relazione\RD_fondazioni.rtf"
        Dim ritorno As Integer
        'qui l'idea è fare il salvataggio e poi chiudere
        Call RD1_10_SalvataggioRelFond(destinazione, ritorno)
        Me.Close()

    End Sub


    ''' <summary>
    ''' Generates the report, copies the temporary file over destination, then saves the checkbox
    ''' choices. When destination exists, an exclusive open-and-close first checks whether another
    ''' program holds it; if so, the IOException goes to the Catch. The user then confirms the
    ''' overwrite. ritorno ends as 0 after a failed generation or a caught exception.
    ''' </summary>
    Public Sub RD1_10_SalvataggioRelFond(ByVal destinazione As String, _
                                          ByRef ritorno As Integer)

        Dim c1 As Integer
        If File.Exists(destinazione) Then
            'se il file è già stato generato una prima volta 
            Try
                Dim fs As System.IO.FileStream
                'in sola lettura
                fs = File.Open(destinazione, FileMode.Open, FileAccess.Read, FileShare.None)
                ' The open is only a test; keeping the file open would make the later FileCopy to
                ' the same path fail.
                fs.Close()
                fs.Dispose()
                fs = Nothing
                c1 = MsgBox("Relazione già esistente. Sovrascrivere?", MsgBoxStyle.YesNo, "Salva Relazione Materiali")
                ' Answering No leaves the old report, the
                ' saved options and ritorno untouched.
                If c1 = vbYes Then
                    ' With the flag raised, the sub returns without generating anything.
                    If RD1_34_disattivaclick = 1 Then Exit Sub
                    Lb_generazione_fond.Show()
                    Pb_generazione_fond.Show()
                    System.Windows.Forms.Application.DoEvents()
                    '-------------------------
                    Call RD1_10_Scrivi_rel_fondazioni(ritorno)
                    If ritorno = 0 Then
                        Exit Sub
                    End If
                    Rt_fondazioni.LoadFile(RL1.RL5_nomefile_tmp_(1), RichTextBoxStreamType.RichText)
                    '-----------------------
                    Lb_generazione_fond.Hide()
                    Pb_generazione_fond.Hide()
                    'sovrascrivo la relazione che ho salvato precedentemente
                    FileCopy(RL1.RL5_nomefile_tmp_(1), destinazione)
                    'HO AGGIUNTO IL SALVATAGGIO DEI PANEL
                    RD1_10_fileINI_salvaPanel_fond()
                End If
            Catch ex As Exception
                ritorno = 0
                Lb_generazione_fond.Hide()
                Pb_generazione_fond.Hide()
                ' Catches any exception in the block, including ones from generation or FileCopy.
                ' An IOException gets the close-the-file message; any other exception shows its
                ' own text.
                MsgBox(If(TypeOf ex Is System.IO.IOException, "Chiudere il file della relazione!", ex.Message), MsgBoxStyle.Critical, "Modifica Relazione Materiali")
            End Try
        Else
            'il file non è ancora stato generato

            If RD1_34_disattivaclick = 1 Then Exit Sub
            ' Same sequence for a first save, without the overwrite question. Here no handler
            ' surrounds generation or FileCopy, so their exceptions reach the caller.
            Lb_generazione_fond.Show()
            Pb_generazione_fond.Show()
            System.Windows.Forms.Application.DoEvents()
            '-------------------------
            Call RD1_10_Scrivi_rel_fondazioni(ritorno)
            If ritorno = 0 Then
                Lb_generazione_fond.Hide()
                Pb_generazione_fond.Hide()
                Exit Sub
            End If
            Rt_fondazioni.LoadFile(RL1.RL5_nomefile_tmp_(1), RichTextBoxStreamType.RichText)
            '------------------------
            Lb_generazione_fond.Hide()
            Pb_generazione_fond.Hide()
            'salvo la relazione
            FileCopy(RL1.RL5_nomefile_tmp_(1), destinazione)
            'HO AGGIUNTO IL SALVATAGGIO DEI PANEL
            RD1_10_fileINI_salvaPanel_fond()

        End If

    End Sub


    ''' <summary>
    ''' Handles Bt_SalvaVis_fond: saves, then opens destination with its associated program through
    ''' Process.Start. The file is opened whenever it exists, so after a declined overwrite or a
    ''' failed save the earlier report is the one shown.
    ''' </summary>
    Private Sub Bt_SalvaRel_fond_Click(sender As System.Object, e As System.EventArgs) Handles Bt_SalvaVis_fond.Click


        Dim destinazione As String
        destinazione = Ln.ge2_dir.dirlav & "\Relazione\RD_fondazioni.rtf"
        Dim ritorno As Integer

        Call RD1_10_SalvataggioRelFond(destinazione, ritorno)

        'qui l'idea è salvare tutto e poi far vedere il file
        If File.Exists(destinazione) Then
            Process.Start(destinazione)
        End If

    End Sub

    ''' <summary>
    ''' Removes the temporary RTF on every close, including the close triggered from Load, before
    ''' refreshing the main window.
    ''' </summary>
    Private Sub RD1_00_fondazioni_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If File.Exists(RL1.RL5_nomefile_tmp_(1)) Then
            Kill(RL1.RL5_nomefile_tmp_(1))
        End If

        'questo lo faccio in modo che al momento della chiusura delle form ci sia stato RD1_10_pnn_principale
        'che viene chiamato all'apertura delle singole form
        RD1_00_principale.RD1_10_pnn_principale()

    End Sub

    ''' <summary>
    ''' Refuses to tick the image option when slot 31 holds no views. The box is reset with the flag
    ''' raised so this handler does not run again for that change. Unticking is always accepted.
    ''' </summary>
    Private Sub Ck_ImmNod_fond_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Ck_ImmNod_fond.CheckedChanged

        If RD1_34_disattivaclick = 1 Then Exit Sub

        If RD1_34_Imm3DI_quante(31) <= 0 Then
            If Ck_ImmNod_fond.Checked Then
                MsgBox("Immagini con nodi vincolati assenti.", MsgBoxStyle.Critical, "Modifica Relazione Fondazioni")
                RD1_34_disattivaclick = 1
                Ck_ImmNod_fond.Checked = False
                RD1_34_disattivaclick = 0
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same rule for beam views in slot 32.
    ''' </summary>
    Private Sub Ck_ImmTravi_fond_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Ck_ImmTravi_fond.CheckedChanged
        If RD1_34_disattivaclick = 1 Then Exit Sub
        If RD1_34_Imm3DI_quante(32) <= 0 Then
            If Ck_ImmTravi_fond.Checked Then
                MsgBox("Immagini con aste alla Winkler assenti.", MsgBoxStyle.Critical, "Modifica Relazione Fondazioni")
                RD1_34_disattivaclick = 1
                Ck_ImmTravi_fond.Checked = False
                RD1_34_disattivaclick = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same rule for shell views in slot 33.
    ''' </summary>
    Private Sub Ck_ImmGusci_fond_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Ck_ImmGusci_fond.CheckedChanged
        If RD1_34_disattivaclick = 1 Then Exit Sub
        If RD1_34_Imm3DI_quante(33) <= 0 Then
            If Ck_ImmGusci_fond.Checked Then
                MsgBox("Immagini con gusci alla Winkler assenti.", MsgBoxStyle.Critical, "Modifica Relazione Fondazioni")
                RD1_34_disattivaclick = 1
                Ck_ImmGusci_fond.Checked = False
                RD1_34_disattivaclick = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on every change, unticking included. When at least one constrained node exists, the
    ''' image option follows the section box; otherwise the message appears and the box is forced
    ''' off with the flag raised.
    ''' </summary>
    Private Sub Ck_nodi_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Ck_nodi.CheckedChanged
        If RD1_34_disattivaclick = 1 Then Exit Sub
        If RD1_10_vincolo_nod_() = 1 Then
            Ck_ImmNod_fond.Enabled = Ck_nodi.Checked
        Else
            RD1_34_disattivaclick = 1
            MsgBox("Non sono stati rilevati nodi vincolati.", MsgBoxStyle.Critical, "Modifica Relazione Fondazioni")
            Ck_nodi.Checked = False
            RD1_34_disattivaclick = 0
        End If

    End Sub

    ''' <summary>
    ''' Same pattern as Ck_nodi, using the beam detector.
    ''' </summary>
    Private Sub Ck_travi_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Ck_travi.CheckedChanged
        'NELLE TRAVI HO ANCHE IL PARAMETRO DI WINKLER DA CONTROLLARE

        If RD1_34_disattivaclick = 1 Then Exit Sub
        If RD1_10_vincolo_ast_() = 1 Then
            Ck_ImmTravi_fond.Enabled = Ck_travi.Checked
        Else
            RD1_34_disattivaclick = 1
            MsgBox("Non sono state rilevate travi alla Winkler.", MsgBoxStyle.Critical, "Modifica Relazione Fondazioni")
            Ck_travi.Checked = False
            RD1_34_disattivaclick = 0
        End If
    End Sub

    ''' <summary>
    ''' Same pattern again, using the shell detector.
    ''' </summary>
    Private Sub Ck_gusci_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Ck_gusci.CheckedChanged
        'NEI GUSCI HO ANCHE IL PARAMETRO DI WINKLER DA CONTROLLARE

        If RD1_34_disattivaclick = 1 Then Exit Sub
        If RD1_10_vincolo_gus_() = 1 Then
            Ck_ImmGusci_fond.Enabled = Ck_gusci.Checked
        Else
            RD1_34_disattivaclick = 1
            MsgBox("Non sono stati rilevati gusci alla Winkler.", MsgBoxStyle.Critical, "Modifica Relazione Fondazioni")
            Ck_gusci.Checked = False
            RD1_34_disattivaclick = 0
        End If
    End Sub

    ''' <summary>
    ''' Sets the hover text of the five buttons; Load calls it last.
    ''' </summary>
    Public Sub RD1_10_imposta_canarini_fond()

        ToolTip1.SetToolTip(Bt_aggiorna_fond, "Aggiorna l'anteprima della relazione visualizzata a fianco")
        ToolTip1.SetToolTip(Bt_SalvaVis_fond, "Salva le scelte, crea il file .rtf e aprilo con l'editor di testo predefinito")
        ToolTip1.SetToolTip(Bt_SalvaChiu_fond, "Salva le scelte, crea il file .rtf e chiudi la finestra")
        ToolTip1.SetToolTip(Bt_Chiudi_fond, "Salva le scelte e chiudi la finestra")
        ToolTip1.SetToolTip(Bt_Annulla_fond, "Chiudi la finestra senza salvare le scelte")

    End Sub


End Class
