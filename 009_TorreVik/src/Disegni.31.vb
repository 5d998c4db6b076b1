' Draws polyline outlines described by the module-level fe1_ arrays into an ICadDisegno, and also
' scales an image to fit centred in a rectangle. DisegnaFerri is the entry point. For each entry
' it picks a layer and colours from the entry's type string and from fe_selezionato, then calls
' DisegnaFerro twice: once at the entry's own position, and once at an "exploded" offset that
' carries the label, the dimensions, the group highlight and the vertex numbers. The selected
' entry's in-place outline is held back and added after all the others. When ESG1_dent_si is set,
' a closed four-corner outline is added by DisegnaFerroDente. Colours and text heights come from
' g_dp.ParGlo(0). Each drawing step activates its layer before adding geometry.
Imports MideVan

Partial Module Disegni
    ''' <summary>
    ''' Scales img uniformly so that it fits inside ret, then centres it. The larger of the two size
    ''' ratios is the divisor, so the tighter dimension fills ret exactly and the other dimension
    ''' gets equal margins. Example: a 200x100 image in a 100x100 rectangle gives rel1 = 1, rel2 = 2
    ''' and rel = 2, so the drawn rectangle is 100x50 and its Y moves down by 25. Images smaller
    ''' than ret are enlarged by the same rule.
    ''' </summary>
    Public Sub DisegnaImmagineCentrata(ByVal g As Drawing.Graphics, ByVal img As Drawing.Image, ByVal ret As System.Drawing.RectangleF)
        Dim root As New RectangleF
        Dim rel1 As Single = img.Height / ret.Height
        Dim rel2 As Single = img.Width / ret.Width
        Dim rel As Single = Math.Max(rel1, rel2)

        root = New System.Drawing.RectangleF(ret.X, ret.Y, ret.Width, ret.Height)
        root.Width = img.Width / rel
        ' Half of the leftover space goes on each side; in the dimension that set rel the leftover
        ' is zero.
        root.X += 0.5 * (ret.Width - root.Width)
        root.Height = img.Height / rel
        root.Y += 0.5 * (ret.Height - root.Height)

        g.DrawImage(img, root)
    End Sub

    ''' <summary>
    ''' With punfer_rel = -1 every index from 0 to fe1_nrofor - 1 is processed; any other value
    ''' processes only that index. Entries whose lower-cased type is neither "ferrimuro_xz" nor
    ''' "ferrifond_xz" draw nothing. rel only suppresses the DisegnaFerroDente output at the end.
    ''' </summary>
    Public Sub DisegnaFerri(ByVal dis As MideVan.ICadDisegno, ByVal esplosi As Boolean, _
        ByVal quote As Boolean, _
        ByVal vert As Boolean, ByVal i_vert As Integer, _
        ByVal gruppi As Boolean, _
        Optional ByVal punfer_rel As Integer = -1,
        Optional ByVal rel As Boolean = False)
        Dim i_fe As Integer
        Dim dx As Double
        Dim dz As Double
        Dim colf_txt As Color
        Dim colf As Color
        Dim sf As String = ""
        Dim alfe As Double
        Dim posdent As G2dPunto
        Dim q_lun_stile As MideVan.CadStileQuota

        posdent = New G2dPunto
        ' Registers a dimension style in the drawing's style table with text height
        ' ParDouble(7)/10, text only, no arrowheads, no text background, no text fitting and zero
        ' decimals.
        q_lun_stile = dis.Stili.AggiungiStileQuota(g_dp.ParGlo(0).ParDouble(7) / 10, "Arial", True)
        q_lun_stile.DisegnaSoloTesto = True
        q_lun_stile.StilePuntaFreccia = MideVan.Cad.TipoPuntaFreccia.Nessuna
        q_lun_stile.UsaSfondoTesto = False
        q_lun_stile.AdattaTesto = False
        q_lun_stile.NumeroDecimali = 0
        Dim AllOffs As New MideVan.G2d.Allineamento(MideVan.G2d.AllinOriz.Centro,
                                        MideVan.G2d.AllinVert.Sopra)
        Dim AllCent As New MideVan.G2d.Allineamento(MideVan.G2d.AllinOriz.Centro,
                                            MideVan.G2d.AllinVert.Sotto)


        ' Base offsets for exploded copies. Muro entries add dx to their own fe1_Xesp, and fond
        ' entries add dz to their own fe1_Zesp; the other axis uses the entry's offset alone.
        dx = dX_FerriMuro_()
        dz = dZ_FerriFond_()

        Dim i_ferp As Integer
        If punfer_rel = -1 Then
            For i_ferp = 0 To fe1_nrofor - 1
                If LCase(fe1_tipfer(i_ferp)) = "ferrimuro_xz" Then
                    ' The selected entry uses ParColor(6) both in place and in its exploded copy.
                    ' Other entries use ParColor(5) in place and ParColor(4) for the exploded
                    ' copy.
                    If i_ferp = fe_selezionato Then
                        colf = g_dp.ParGlo(0).ParColor(6)
                        colf_txt = g_dp.ParGlo(0).ParColor(6)
                    Else
                        colf = g_dp.ParGlo(0).ParColor(5)
                        colf_txt = g_dp.ParGlo(0).ParColor(4)
                    End If

                    ' The selected entry's in-place outline is skipped here and added after the
                    ' loop, so it comes after every other entry. Its exploded copy is still drawn
                    ' in this pass.
                    If i_ferp <> fe_selezionato Then
                        dis.Livelli.Attiva("Ferri_muro")
                        DisegnaFerro(dis, i_ferp, 0, 0, colf, False)
                    End If

                    ' Only the exploded call forwards gruppi, quote, vert and i_vert. The in-place
                    ' outline gets EvidGrp False and the default False/-1 values, so it never
                    ' carries labels, dimensions or vertex marks.
                    If esplosi Then
                        alfe = dx + fe1_Xesp(i_ferp)
                        dis.Livelli.Attiva("Ferri_esp_muro")
                        DisegnaFerro(dis, i_ferp, alfe, fe1_Zesp(i_ferp), colf_txt, gruppi, quote, vert, i_vert)
                    End If
                ElseIf LCase(fe1_tipfer(i_ferp)) = "ferrifond_xz" Then
                    If i_ferp = fe_selezionato Then
                        colf = g_dp.ParGlo(0).ParColor(6)
                        colf_txt = g_dp.ParGlo(0).ParColor(6)
                    Else
                        colf = g_dp.ParGlo(0).ParColor(5)
                        colf_txt = g_dp.ParGlo(0).ParColor(4)
                    End If

                    If i_ferp <> fe_selezionato Then
                        dis.Livelli.Attiva("Ferri_fond")
                        DisegnaFerro(dis, i_ferp, 0, 0, colf, False)
                    End If

                    If esplosi Then
                        alfe = dz + fe1_Zesp(i_ferp)
                        dis.Livelli.Attiva("Ferri_esp_fond")
                        DisegnaFerro(dis, i_ferp, fe1_Xesp(i_ferp), alfe, colf_txt, gruppi, quote, vert, i_vert)
                    End If
                End If
            Next i_ferp
        Else
            ' Single-entry path with the same body as the loop; punfer_rel must be a valid index
            ' into fe1_tipfer and the other fe1_ arrays.
            i_ferp = punfer_rel
            If LCase(fe1_tipfer(i_ferp)) = "ferrimuro_xz" Then
                If i_ferp = fe_selezionato Then
                    colf = g_dp.ParGlo(0).ParColor(6)
                    colf_txt = g_dp.ParGlo(0).ParColor(6)
                Else
                    colf = g_dp.ParGlo(0).ParColor(5)
                    colf_txt = g_dp.ParGlo(0).ParColor(4)
                End If

                If i_ferp <> fe_selezionato Then
                    dis.Livelli.Attiva("Ferri_muro")
                    DisegnaFerro(dis, i_ferp, 0, 0, colf, False)
                End If

                If esplosi Then
                    alfe = dx + fe1_Xesp(i_ferp)
                    dis.Livelli.Attiva("Ferri_esp_muro")
                    DisegnaFerro(dis, i_ferp, alfe, fe1_Zesp(i_ferp), colf_txt, gruppi, quote, vert, i_vert)
                End If
            ElseIf LCase(fe1_tipfer(i_ferp)) = "ferrifond_xz" Then
                If i_ferp = fe_selezionato Then
                    colf = g_dp.ParGlo(0).ParColor(6)
                    colf_txt = g_dp.ParGlo(0).ParColor(6)
                Else
                    colf = g_dp.ParGlo(0).ParColor(5)
                    colf_txt = g_dp.ParGlo(0).ParColor(4)
                End If

                If i_ferp <> fe_selezionato Then
                    dis.Livelli.Attiva("Ferri_fond")
                    DisegnaFerro(dis, i_ferp, 0, 0, colf, False)
                End If

                If esplosi Then
                    alfe = dz + fe1_Zesp(i_ferp)
                    dis.Livelli.Attiva("Ferri_esp_fond")
                    DisegnaFerro(dis, i_ferp, fe1_Xesp(i_ferp), alfe, colf_txt, gruppi, quote, vert, i_vert)
                End If
            End If

        End If

        ' Adds the selected entry in place with ParColor(6), even when punfer_rel named a
        ' different entry. Any negative fe_selezionato means no entry is selected.
        If fe_selezionato >= 0 Then
            If LCase(fe1_tipfer(fe_selezionato)) = "ferrimuro_xz" Then
                dis.Livelli.Attiva("Ferri_muro")
                DisegnaFerro(dis, fe_selezionato, 0, 0, g_dp.ParGlo(0).ParColor(6), False)
            ElseIf LCase(fe1_tipfer(fe_selezionato)) = "ferrifond_xz" Then
                dis.Livelli.Attiva("Ferri_fond")
                DisegnaFerro(dis, fe_selezionato, 0, 0, g_dp.ParGlo(0).ParColor(6), False)
            End If
        End If

        ' The in-place outline uses ParColor(5) and no dimensions. The exploded copy is shifted in
        ' X by dx minus cp2_cx(0,0) + cp2_cx(1,0), and in Z by dz. It always gets its label and
        ' dimensions, whatever quote is, and both copies go on layer "Ferri_fond_dente".
        If ESG1_dent_si Then
            If Not rel Then
                dis.Livelli.Attiva("Ferri_fond_dente")
                DisegnaFerroDente(dis, 0, 0, g_dp.ParGlo(0).ParColor(5), False)
                If esplosi Then
                    DisegnaFerroDente(dis, dx - (cp2_cx(0, 0) + cp2_cx(1, 0)), dz,
                        g_dp.ParGlo(0).ParColor(4), True)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds a polyline of fe1_nrover(punfor) vertices from fe1_Xfor/fe1_Zfor, shifted by dx and
    ''' dz, and adds it with clr. Optional extras are a group highlight, a label, per-segment
    ''' dimensions and vertex numbers. Vertex numbers also require punfor = fe_selezionato.
    ''' </summary>
    Public Sub DisegnaFerro(ByVal dis As MideVan.ICadDisegno,
        ByVal punfor As Integer, ByVal dx As Double, ByVal dz As Double,
        ByVal clr As System.Drawing.Color, ByVal EvidGrp As Boolean,
        Optional ByVal quote As Boolean = False,
        Optional ByVal vert As Boolean = False, Optional ByVal i_vert As Integer = -1)
        Dim st_q As New MideVan.CadStileTesto

        Dim Key As String
        Dim i_v As Integer

        Dim quo_txt As String
        Dim lun As String
        Dim lun_tot As String
        Dim lun_par As String
        Dim lun_str As String
        Dim [dim] As String
        Dim quo_pos As G2dPunto


        Dim ver As G2dPolilinea
        Dim pt1 As G2dPunto
        Dim pt2 As G2dPunto
        Dim dis_lun As Double
        Dim dis_str As String

        Dim ang As Double
        ' Text style with height ParDouble(9)/10, a 0.01 border and a solid fill whose colour is
        ' clr passed through MoltiplicaAlpha with factor 8.
        st_q = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(9) / 10, "Arial", True)
        st_q.UsaSfondo = False
        st_q.UsaBordo = True
        st_q.TrattoBordo.Spessore = 0.01
        st_q.RiempimentoBordo.Tipo = MideVan.CadDatiTinta.TipoRetino.Pieno
        st_q.RiempimentoBordo.Colore = MideVan.Col.MoltiplicaAlpha(clr, 8)

        Dim AllOffs As New MideVan.G2d.Allineamento(MideVan.G2d.AllinOriz.Centro,
                                        MideVan.G2d.AllinVert.Sopra)
        Dim AllCent As New MideVan.G2d.Allineamento(MideVan.G2d.AllinOriz.Centro,
                                            MideVan.G2d.AllinVert.Sotto)
        Dim AllAuto As New MideVan.G2d.Allineamento(MideVan.G2d.AllinOriz.Centro,
                                            MideVan.G2d.AllinVert.Centro)

        ver = New G2dPolilinea(fe1_nrover(punfor))
        Key = ""

        For i_v = 0 To fe1_nrover(punfor) - 1
            ver.Vertice(i_v) = New G2dPunto(fe1_Xfor(punfor, i_v) + dx, _
            fe1_Zfor(punfor, i_v) + dz)
        Next i_v

        ' The group highlight uses a stroke style of width 1 instead of 0.1, and an Arcobaleno15
        ' colour at index gruppo*3 - 1 with alpha factor 0.4; for example, group 2 gives index 5.
        ' It is added with an empty key before the tagged outline.
        If EvidGrp Then
            Dim clr_grp As System.Drawing.Color
            clr_grp = MideVan.Col.MoltiplicaAlpha(MideVan.Col.Arcobaleno15((fe1_gruppo(punfor) * 3) - 1, False, False), 0.4)

            Dim st_mstr As New MideVan.CadStileTratto

            st_mstr = dis.Stili.AggiungiStileTratto(1, True)
            dis.AggiungiPolilinea(ver, Key, clr_grp)
        End If

        Dim st As New MideVan.CadStileTratto
        st = dis.Stili.AggiungiStileTratto(0.1, True)
        ' The key tags the outline with type, index and group as |name=value| pairs; the label
        ' text reuses this same key.
        Key = "|tipo=ferro|info=fe_e|punfor=" & punfor.ToString & _
            "|gruppo=" & fe1_gruppo(punfor).ToString & "|"
        dis.AggiungiPolilinea(ver, Key, clr)

        If quote Then
            lun_par = ""
            ' Example: diameter 1.2, 5 bars, ESG1_intmod_val 100, index 0 gives lun "12" and
            ' lun_str "20". The label is then "(1) 5Ø12/100;L=<length>cm" on one line and
            ' "(1Ø12/20)" on the next.
            lun = (fe1_diamet(punfor) * 10).ToString
            lun_str = Math.Round(ESG1_intmod_val / fe1_nrofer(punfor), 1).ToString
            lun_par = "(" + (punfor + 1).ToString + ") " + _
                fe1_nrofer(punfor).ToString + "Ø" + lun + "/" + ESG1_intmod_val.ToString + _
                ";L=" + LunghezzaFormaFerro_(punfor).ToString + _
                "cm" + vbCrLf + "(1Ø" + lun + "/" + lun_str + ")"

            Dim pt_q As G2dPunto
            Dim semi_len_q As Double
            pt_q = PuntoNomeFerroBaricentro_(punfor, dx, dz, ang)
            ' Rough label width: the character count (including the CrLf) times the text height
            ' times 10, halved. The probe points then sit a quarter of that width either side of
            ' pt_q. Example: 30 characters at height 0.25 give 37.5, so the shifts are ±18.75.
            semi_len_q = lun_par.Length * CSng(g_dp.ParGlo(0).ParDouble(9) / 10) * 10 * 0.5
            Dim pt1_q As G2dPunto
            Dim pt2_q As G2dPunto
            Dim ins_ver As New G2dInsPunti
            pt1_q = pt_q.Traslato(-semi_len_q * 0.5, 0)
            pt2_q = pt_q.Traslato(semi_len_q * 0.5, 0)
            ' Placement tries three options in order. If the left probe segment crosses the
            ' outline, the text starts 10 units right of the first crossing. Otherwise, if the
            ' right probe segment crosses it, the text ends 10 units left of the crossing.
            ' Otherwise a fallback is used.
            If ver.Interseca(pt1_q, pt_q, ins_ver) > 0 Then
                dis.AggiungiTesto(
                    ins_ver.Punto(0).Traslato(10, 0),
                    lun_par, 0, New MideVan.G2d.Allineamento(MideVan.G2d.AllinOriz.Sinistra,
                                                                MideVan.G2d.AllinVert.Centro),
                    Key, Color.Blue)
            ElseIf ver.Interseca(pt_q, pt2_q, ins_ver) > 0 Then
                dis.AggiungiTesto(
                    ins_ver.Punto(0).Traslato(-10, 0),
                    lun_par, 0, New MideVan.G2d.Allineamento(MideVan.G2d.AllinOriz.Destra,
                                                                MideVan.G2d.AllinVert.Centro),
                    Key, Color.Blue)
            Else
                ' For a straight two-vertex outline, the label sits past the segment midpoint,
                ' offset by (10, 5). Any other shape gets the label centred on pt_q.
                If fe1_nrover(punfor) = 2 Then
                    Dim P1 As New G2dPunto
                    Dim P2 As New G2dPunto
                    P1 = New G2dPunto(fe1_Xfor(punfor, 0) + dx, _
                            fe1_Zfor(punfor, 0) + dz)
                    P2 = New G2dPunto(fe1_Xfor(punfor, 1) + dx, _
                        fe1_Zfor(punfor, 1) + dz)
                    dis.AggiungiTesto(G2d.PuntoMedio(P1, P2, 0.5).Traslato(10, 5),
                                        lun_par, 0, New MideVan.G2d.Allineamento(MideVan.G2d.AllinOriz.Sinistra,
                                                                MideVan.G2d.AllinVert.Sopra),
                        Key, Color.Blue)
                Else
                    dis.AggiungiTesto(
                    pt_q,
                    lun_par, 0, New MideVan.G2d.Allineamento(MideVan.G2d.AllinOriz.Centro,
                                                                MideVan.G2d.AllinVert.Centro),
                    Key, Color.Blue)
                End If
            End If
            Dim Pnt1 As New G2dPunto
            Dim Pnt2 As New G2dPunto
            For i_v = 0 To fe1_nrover(punfor) - 2
                Pnt1 = New G2dPunto(ver.Vertice(i_v).x, _
                        ver.Vertice(i_v).y)
                Pnt2 = New G2dPunto(ver.Vertice(i_v + 1).x, _
                    ver.Vertice(i_v + 1).y)
                ' Segment length is the square root of DistanzaPuntoPunto2. Format N0 rounds it to
                ' a whole number with the current culture's group separators.
                dis_lun = Math.Sqrt(G2d.DistanzaPuntoPunto2(Pnt1, Pnt2))
                dis_str = String.Format("{0:N0}", dis_lun)
                Key = "|tipo=quota|punfor=" & punfor.ToString & "|v1=" & i_v.ToString & _
                    "|v2=" & (i_v + 1).ToString & "|"

                Dim AllQ As New MideVan.G2d.Allineamento()
                AllQ = G2d.Allineamento.SopraCentro
                ' Horizontal segment: each flag is 1 when its end is an outline end or its
                ' neighbouring vertex has a larger y. With both flags set the text goes
                ' SottoCentro. Example: the bottom of a U, whose neighbours both have larger y, is
                ' labelled below.
                If Pnt1.y = Pnt2.y Then
                    Dim fl_1 As Integer
                    If i_v = 0 OrElse (i_v > 0 AndAlso ver.Vertice(i_v - 1).y > Pnt1.y) Then
                        fl_1 = 1
                    Else
                        fl_1 = 0
                    End If
                    Dim fl_2 As Integer
                    If i_v = fe1_nrover(punfor) - 2 OrElse (i_v < fe1_nrover(punfor) - 2 AndAlso ver.Vertice(i_v + 2).y > Pnt1.y) Then
                        fl_2 = 1
                    Else
                        fl_2 = 0
                    End If
                    ' The flags are 0/1 Integers, so the bitwise And is nonzero only when both are
                    ' 1.
                    If fl_1 And fl_2 Then
                        AllQ = G2d.Allineamento.SottoCentro
                    End If
                ElseIf Pnt1.x = Pnt2.x Then
                    Dim fl_1 As Integer
                    If i_v = 0 OrElse (i_v > 0 AndAlso ver.Vertice(i_v - 1).x < Pnt1.x) Then
                        fl_1 = 1
                    Else
                        fl_1 = 0
                    End If
                    Dim fl_2 As Integer
                    If i_v = fe1_nrover(punfor) - 2 OrElse (i_v < fe1_nrover(punfor) - 2 AndAlso ver.Vertice(i_v + 2).x < Pnt1.x) Then
                        fl_2 = 1
                    Else
                        fl_2 = 0
                    End If
                    If fl_1 And fl_2 And ver.Vertice(i_v).y < ver.Vertice(i_v + 1).y Then
                        Gen.Scambia(Pnt1, Pnt2)
                        AllQ = G2d.Allineamento.SottoCentro
                    ElseIf ver.Vertice(i_v).y < ver.Vertice(i_v + 1).y And i_v = 0 Then
                        Gen.Scambia(Pnt1, Pnt2)
                        AllQ = G2d.Allineamento.SopraCentro
                    ElseIf ver.Vertice(i_v).y > ver.Vertice(i_v + 1).y And i_v = fe1_nrover(punfor) - 2 Then
                        AllQ = G2d.Allineamento.SottoCentro
                    End If
                End If
                ' The dimension goes from Pnt2 to Pnt1, so after the Gen.Scambia branches the
                ' order follows the swapped points. The text is always the rounded length computed
                ' above.
                dis.AggiungiQuota(Pnt2, Pnt1, Pnt1,
                                  MideVan.Cad.TipoQuota.Misura,
                                  AllQ,
                                  dis_str,
                                  Color.DarkViolet)
            Next i_v
        End If

        ' Numbers each vertex from 1. The vertex equal to i_vert also gets four concentric circles
        ' of radius 5, 4, 2 and 1; the default -1 marks none.
        If vert Then
            If punfor = fe_selezionato Then
                For i_v = 0 To fe1_nrover(punfor) - 1
                    If i_vert >= 0 And i_vert = i_v Then
                        dis.AggiungiCerchio(ver.Vertice(i_v), 5, "", Color.Yellow)
                        dis.AggiungiCerchio(ver.Vertice(i_v), 4, "", Color.Orange)
                        dis.AggiungiCerchio(ver.Vertice(i_v), 2, "", Color.OrangeRed)
                        dis.AggiungiCerchio(ver.Vertice(i_v), 1, "", Color.Red)
                    End If
                    dis.AggiungiTesto(ver.Vertice(i_v), (i_v + 1).ToString, 0, AllAuto, "", Color.Blue)
                Next i_v

            End If
        End If
    End Sub


    ''' <summary>
    ''' Draws a closed outline through the four corners cpD_fx/cpD_fz, shifted by dx and dz. When
    ''' quote is set it also adds a text block and per-segment dimensions. The key is always empty.
    ''' </summary>
    Public Sub DisegnaFerroDente(ByVal dis As MideVan.ICadDisegno,
        ByVal dx As Double, ByVal dz As Double,
        ByVal clr As System.Drawing.Color, ByVal quote As Boolean)
        Dim ver As New G2dPolilinea(5)
        Dim i_v As Integer

        Dim t1 As Double
        Dim interasse As Double
        Dim perim As Double

        Dim st As New MideVan.CadStileTratto
        Dim Key As String = ""

        Dim quo_txt As String
        Dim lun_parz As Double
        Dim quo_pos, quo_po1, quo_po2 As G2dPunto
        Dim st_q As MideVan.CadStileTesto
        Dim dis_lun As Double
        Dim dis_str As String

        Dim AllOffs As New MideVan.G2d.Allineamento(MideVan.G2d.AllinOriz.Centro,
                                        MideVan.G2d.AllinVert.Sopra)
        Dim AllCent As New MideVan.G2d.Allineamento(MideVan.G2d.AllinOriz.Centro,
                                            MideVan.G2d.AllinVert.Sotto)
        Dim AllAuto As New MideVan.G2d.Allineamento(MideVan.G2d.AllinOriz.Centro,
                                            MideVan.G2d.AllinVert.Centro)

        ver.Vertice(0) = New G2dPunto(cpD_fx(0) + dx, cpD_fz(0) + dz)
        ver.Vertice(1) = New G2dPunto(cpD_fx(1) + dx, cpD_fz(1) + dz)
        ver.Vertice(2) = New G2dPunto(cpD_fx(2) + dx, cpD_fz(2) + dz)
        ver.Vertice(3) = New G2dPunto(cpD_fx(3) + dx, cpD_fz(3) + dz)
        ' The fifth vertex repeats the first, which closes the outline. This makes four segments,
        ' the last running from corner 3 back to corner 0.
        ver.Vertice(4) = ver.Vertice(0)

        ' t1 is half the spacing, so interasse equals ESG1_intmod_val / feD_num. Example: 100 over
        ' 4 gives 25.
        t1 = ESG1_intmod_val / feD_num * 0.5
        interasse = t1 * 2

        st = dis.Stili.AggiungiStileTratto(0.1, True)
        dis.AggiungiPolilinea(ver, Key, clr)

        ' Two bent two-piece strokes leave vertex 0 toward negative x and y: one through (-5,-1)
        ' to (-10,-6), the other through (-1,-5) to (-6,-10).
        dis.AggiungiSegmento(ver.Vertice(0), ver.Vertice(0).Traslato(-5, -1), "", clr)
        dis.AggiungiSegmento(ver.Vertice(0).Traslato(-5, -1), ver.Vertice(0).Traslato(-10, -6), "", clr)
        dis.AggiungiSegmento(ver.Vertice(0), ver.Vertice(0).Traslato(-1, -5), "", clr)
        dis.AggiungiSegmento(ver.Vertice(0).Traslato(-1, -5), ver.Vertice(0).Traslato(-6, -10), "", clr)

        If quote Then
            quo_txt = ""
            ' The text lists the diameter times 10 and feD_num, the spacing rounded to one
            ' decimal, and L as the outline length plus 20 rounded to a whole number.
            quo_txt = "(staffa dente)" + vbCrLf + _
                " Ø = " + (feD_diam * 10).ToString + _
                " mm, n° = " + feD_num.ToString + vbCrLf + _
                " passo = " + Math.Round(interasse, 1).ToString + _
                " cm, L=" + Math.Round(ver.Lunghezza + 20).ToString + " cm"
            quo_po1 = G2d.PuntoMedio(ver.Vertice(0), ver.Vertice(1), 0.5)
            st_q = New MideVan.CadStileTesto
            st_q = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(9) / 10, "Arial", True)
            st_q.UsaSfondo = False
            st_q.UsaBordo = True
            st_q.TrattoBordo.Spessore = 0.01
            st_q.RiempimentoBordo.Tipo = MideVan.CadDatiTinta.TipoRetino.Pieno
            st_q.RiempimentoBordo.Colore = MideVan.Col.MoltiplicaAlpha(Color.Lime, 8)
            ' The text block is anchored 7 units below corner 2, left and bottom aligned.
            dis.AggiungiTesto(
                ver.Vertice(2).Traslato(0, -7),
                quo_txt, 0, New MideVan.G2d.Allineamento(MideVan.G2d.AllinOriz.Sinistra,
                                                                MideVan.G2d.AllinVert.Sotto),
            "", Color.Blue)

            Dim Pnt1 As New G2dPunto
            Dim Pnt2 As New G2dPunto
            ' Applies the same alignment rules as DisegnaFerro to the four closed segments. The
            ' closing segment always counts as the last one, so its fl_2 is 1.
            For i_v = 0 To ver.NumVertici - 2
                Pnt1 = New G2dPunto(ver.Vertice(i_v).x, _
                        ver.Vertice(i_v).y)
                Pnt2 = New G2dPunto(ver.Vertice(i_v + 1).x, _
                    ver.Vertice(i_v + 1).y)
                dis_lun = Math.Sqrt(G2d.DistanzaPuntoPunto2(Pnt1, Pnt2))
                dis_str = String.Format("{0:N0}", dis_lun)

                Dim AllQ As New MideVan.G2d.Allineamento()
                AllQ = G2d.Allineamento.SopraCentro
                If Pnt1.y = Pnt2.y Then
                    Dim fl_1 As Integer
                    If i_v = 0 OrElse (i_v > 0 AndAlso ver.Vertice(i_v - 1).y > Pnt1.y) Then
                        fl_1 = 1
                    Else
                        fl_1 = 0
                    End If
                    Dim fl_2 As Integer
                    If i_v = ver.NumVertici - 2 OrElse (i_v < ver.NumVertici - 2 AndAlso ver.Vertice(i_v + 2).y > Pnt1.y) Then
                        fl_2 = 1
                    Else
                        fl_2 = 0
                    End If
                    If fl_1 And fl_2 Then
                        AllQ = G2d.Allineamento.SottoCentro
                    End If
                ElseIf Pnt1.x = Pnt2.x Then
                    Dim fl_1 As Integer
                    If i_v = 0 OrElse (i_v > 0 AndAlso ver.Vertice(i_v - 1).x < Pnt1.x) Then
                        fl_1 = 1
                    Else
                        fl_1 = 0
                    End If
                    Dim fl_2 As Integer
                    If i_v = ver.NumVertici - 2 OrElse (i_v < ver.NumVertici - 2 AndAlso ver.Vertice(i_v + 2).x < Pnt1.x) Then
                        fl_2 = 1
                    Else
                        fl_2 = 0
                    End If
                    If fl_1 And fl_2 And ver.Vertice(i_v).y < ver.Vertice(i_v + 1).y Then
                        Gen.Scambia(Pnt1, Pnt2)
                        AllQ = G2d.Allineamento.SottoCentro
                    ElseIf ver.Vertice(i_v).y < ver.Vertice(i_v + 1).y And i_v = 0 Then
                        Gen.Scambia(Pnt1, Pnt2)
                        AllQ = G2d.Allineamento.SopraCentro
                    ElseIf ver.Vertice(i_v).y > ver.Vertice(i_v + 1).y And i_v = ver.NumVertici - 2 Then
                        AllQ = G2d.Allineamento.SottoCentro
                    End If
                End If
                dis.AggiungiQuota(Pnt2, Pnt1, Pnt1,
                                  MideVan.Cad.TipoQuota.Misura,
                                  AllQ,
                                  dis_str,
                                  Color.DarkViolet)
            Next i_v
        End If
    End Sub

End Module
