' Draws vertical safety-factor diagrams for one load case into a CAD drawing, one per elevation of
' the wall stem: one routine for bending with axial load and one for shear. Each routine creates
' its own fill, stroke and text styles on dis.Stili. It then asks RisultatiPerCaso for the overall
' outcome and the diagram limits, and maps each elevation's factor to an x between Xp -
' opz_larg_grafici and Xp. On top of a background box it adds one segment and label per elevation,
' a filled outline closed on a baseline, and a title box with a coloured ring. Both read the
' shared RIS_quo_elv, RIS_num_elv and per-case result arrays, so these must already be filled.
Imports MideVan
Imports MideVan.G2d
Imports MideVan.Cad

Partial Module Disegni

    ''' <summary>
    ''' ccas picks the column of the result arrays and Xp is the right edge of the diagram. lc is
    ''' passed to lin_txt_ with the three title variants, and rel switches label height from
    ''' ParDouble(17) to ParDouble(18).
    ''' </summary>
    Public Sub DisegnaSollecitazioni_elv_Mom_FS(ByVal dis As ICadDisegno, ByVal ccas As Integer, ByVal Xp As Double, ByVal lc As String, Optional ByVal rel As Boolean = False)

        Dim pt As G2dPunto
        ' colS tints the diagram fill and the title background; colSb ends up as the title box
        ' border colour.
        Dim colS As Color = g_dp.ParGlo(0).ParColor(9)
        Dim colSb As Color = g_dp.ParGlo(0).ParColor(10)
        pt = New G2dPunto()

        Dim sRet As CadStileRetino
        sRet = dis.Stili.AggiungiStileRetino()
        sRet.UsaRiempimento = True
        ' tmp_dis_grad chooses between a flat fill at half alpha and a linear gradient at angle 0
        ' that fades from full alpha to one tenth.
        If Not (tmp_dis_grad) Then
            sRet.Riempimento.Tipo = CadDatiTinta.TipoRetino.Normale
            sRet.Riempimento.Colore = Col.MoltiplicaAlpha(colS, 0.5)
        Else
            sRet.Riempimento.Tipo = CadDatiTinta.TipoRetino.GradienteLineare
            sRet.Riempimento.GradLinColore0 = Col.MoltiplicaAlpha(colS, 1.0)
            sRet.Riempimento.GradLinColore1 = Col.MoltiplicaAlpha(colS, 0.1)
            sRet.Riempimento.GradLinAngolo = 0
        End If

        Dim sr As CadStileRetino
        Dim st As CadStileTratto
        ' The three label styles share height, font and black border and differ only in
        ' background. stt is pinkish for factors at or below 1, stttg is light green for factors
        ' above 1, and stttd is light grey when the overall outcome is Nessuno.
        Dim stt As CadStileTesto = New CadStileTesto()
        If rel Then
            stt = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(18), "Arial", True)
        Else
            stt = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(17), "Arial", True)
        End If
        stt.UsaSfondo = True
        stt.UsaBordo = True
        stt.TrattoBordo.Spessore = 0.01
        stt.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Normale
        stt.RiempimentoBordo.Colore = Color.Black
        stt.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Normale
        stt.RiempimentoSfondo.Colore = Color.FromArgb(255, 255, 155, 155)

        Dim sttt As CadStileTesto
        Dim stttg As CadStileTesto = New CadStileTesto()
        If rel Then
            stttg = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(18), "Arial", True)
        Else
            stttg = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(17), "Arial", True)
        End If
        stttg.UsaSfondo = True
        stttg.UsaBordo = True
        stttg.TrattoBordo.Spessore = 0.01
        stttg.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Normale
        stttg.RiempimentoBordo.Colore = Color.Black
        stttg.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Normale
        stttg.RiempimentoSfondo.Colore = Color.LightGreen

        Dim sttd As CadStileTesto
        Dim stttd As CadStileTesto = New CadStileTesto()
        If rel Then
            stttd = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(18), "Arial", True)
        Else
            stttd = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(17), "Arial", True)
        End If
        stttd.UsaSfondo = True
        stttd.UsaBordo = True
        stttd.TrattoBordo.Spessore = 0.01
        stttd.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Normale
        stttd.RiempimentoBordo.Colore = Color.Black
        stttd.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Normale
        stttd.RiempimentoSfondo.Colore = Color.LightGray

        ' Title style has a fixed height of 1.0, and the title box is later added with a
        ' fit-to-box mode. Its border finishes as colSb. Its background follows tmp_dis_grad like
        ' sRet, but the gradient runs at 90 toward white.
        sttt = dis.Stili.AggiungiStileTesto(1.0, "Arial", True)
        sttt.UsaSfondo = True
        sttt.UsaBordo = True
        sttt.TrattoBordo.Spessore = 0.01
        sttt.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Normale
        sttt.RiempimentoBordo.Colore = Color.Black
        sttt.RiempimentoBordo.Colore = colSb
        If Not (tmp_dis_grad) Then
            sttt.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Normale
            sttt.RiempimentoSfondo.Colore = Col.MoltiplicaAlpha(colS, 0.5)
        Else
            sttt.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.GradienteLineare
            sttt.RiempimentoSfondo.GradLinColore0 = Col.MoltiplicaAlpha(colS, 1.0)
            sttt.RiempimentoSfondo.GradLinColore1 = Color.White
            sttt.RiempimentoSfondo.GradLinAngolo = 90
        End If

        ' Thin dark grey stroke shared by the background box outline, every elevation segment and
        ' the diagram outline.
        st = dis.Stili.AggiungiStileTratto(0.01, True)
        st.Riempimento.Tipo = CadDatiTinta.TipoRetino.Normale
        st.Riempimento.Colore = Color.DarkGray
        st.UsaRiempimento = True

        Dim ScDx As Double
        Dim ScSx As Double
        Dim vrm As TorreVik.RisultatoVerificaMuro
        ' ScSx and ScDx start at 0 and are read after this call as the left and right limits of
        ' the factor axis. vrm selects the label styles and the title text.
        vrm = RisultatiPerCaso(TorreVik.TipoVerificaMuro.FustoPressoFlessione, ccas, -1, ScSx, ScDx)

        Dim FSMaxMin As Double = 1.0
        Dim ScalaSollPref As Double = 1.0

        ' Factor-to-drawing scale that puts ScSx on xSx and ScDx on Xp. Example: ScSx 0, ScDx 4
        ' and opz_larg_grafici 80 give 20 drawing units per unit of factor. A zero or negative
        ' range leaves the scale at 1.
        If ScDx - ScSx > 0 Then ScalaSollPref = opz_larg_grafici / (ScDx - ScSx)

        'ScalaSoll
        Dim Xg As Double = Xp
        ' The diagram occupies opz_larg_grafici to the left of Xp.
        Dim xSx As Double = (Xg - opz_larg_grafici)
        Dim poliSol As G2dPoligono
        ' Dimensiono diagramma sollecitazione
        Dim i As Integer
        Dim FSmax As Double = 1.0
        ' Baseline factor is 1.0, but it moves to ScSx when both limits exceed 1 and to ScDx when
        ' both are below 1. Example: limits 1.5 and 4 give a baseline of 1.5, which is the left
        ' edge.
        If ScDx > 1.0 AndAlso ScSx > 1.0 Then FSmax = ScSx Else If ScDx < 1.0 AndAlso ScSx < 1.0 Then FSmax = ScDx

        'Inizializzo il diagramma
        poliSol = New G2dPoligono() ' lavoro in metri, scala è 1 al metro

        ' Disegno il booking delle varie verifiche
        Dim srCas As CadStileRetino
        ' Near-white, partly transparent fill for the background box behind the diagram.
        srCas = dis.Stili.AggiungiStileRetino()
        srCas.UsaRiempimento = True
        srCas.Riempimento.Tipo = CadDatiTinta.TipoRetino.Normale
        srCas.Riempimento.Colore = Col.MoltiplicaAlpha(Color.WhiteSmoke, 0.8)

        ' The background box starts half the gap between diagrams left of xSx and is
        ' opz_larg_grafici + opz_dist_grafici wide. In y it runs from elevation 0 plus 10 to
        ' elevation RIS_num_elv - 2 minus 10, covering every elevation the loop draws.
        Dim p0RDT As New G2dPunto(xSx - opz_dist_grafici * 0.5, RIS_quo_elv(0) + 10)
        Dim p1RDT As New G2dPunto(p0RDT.x + opz_larg_grafici + opz_dist_grafici, RIS_quo_elv(RIS_num_elv - 2) - 10)
        ' Five vertices, with the last repeating the first, so the rectangle is closed.
        Dim poliRDT As New G2dPoligono(5)
        poliRDT.Vertice(0) = p0RDT
        poliRDT.Vertice(1) = New G2dPunto(p1RDT.x, p0RDT.y)
        poliRDT.Vertice(2) = p1RDT
        poliRDT.Vertice(3) = New G2dPunto(p0RDT.x, p1RDT.y)
        poliRDT.Vertice(4) = poliRDT.Vertice(0)
        dis.AggiungiPoligono(poliRDT, , Color.Red, st.Indice, srCas.Indice)

        Dim ptsu1 As G2dPunto
        Dim ptsu2 As G2dPunto
        Dim Xsu As Double

        ' Indices run from 0 to RIS_num_elv - 2, so the elevation at index RIS_num_elv - 1 is
        ' never visited.
        For i = 0 To RIS_num_elv - 2

            ' Each segment starts on the baseline at the current elevation.
            ptsu1 = New G2dPunto(xSx + (FSmax - ScSx) * ScalaSollPref, RIS_quo_elv(i))
            If i = 0 Then
                ' Elevation 0 reads no factor of its own. The sign of the value at index 1 sends
                ' its point to the right limit (zero or positive) or the left limit, so the
                ' outline starts at an edge of the diagram.
                If RIS_sol_elv_S_Mom_fs(1, ccas) >= 0 Then
                    Xsu = ScDx
                Else
                    Xsu = ScSx
                End If
            Else
                ' Other elevations are clamped to -100…100 before mapping. For example, 250 is
                ' both plotted and labelled as 100.
                If RIS_sol_elv_S_Mom_fs(i, ccas) > 100.0 Then
                    Xsu = 100.0
                Else
                    If RIS_sol_elv_S_Mom_fs(i, ccas) < -100.0 Then
                        Xsu = -100.0
                    Else
                        Xsu = RIS_sol_elv_S_Mom_fs(i, ccas)
                    End If
                End If
            End If
            ' Example: ScSx 0, scale 20 and factor 2.5 place the point 50 units right of xSx.
            ptsu2 = New G2dPunto(xSx + (Xsu - ScSx) * ScalaSollPref, RIS_quo_elv(i))
            ' Outline order is baseline at the first elevation, then every factor point, then
            ' baseline at the last elevation. The closed fill therefore lies between the baseline
            ' and the factor curve.
            If i = 0 Then poliSol.Aggiungi(ptsu1)
            poliSol.Aggiungi(ptsu2)
            If i = RIS_num_elv - 2 Then poliSol.Aggiungi(ptsu1)
            dis.AggiungiSegmento(ptsu1, ptsu2, , Color.FromArgb(255, 255, 180, 20), st.Indice)
            ' Labels skip elevation 0, and the upper bound test holds for every index of this
            ' loop. The colour test reads the unclamped factor, while the text shows the clamped
            ' value rounded to one decimal.
            If i < RIS_num_elv - 1 And i > 0 Then
                ' With outcome Nessuno every label is grey and on the right. Otherwise factors
                ' above 1 are green on the right, and the rest are pinkish and right-aligned on
                ' the left of the point.
                If vrm = RisultatoVerificaMuro.Nessuno Then
                    dis.AggiungiTesto(ptsu2.Traslato(5, 0), Math.Round(Xsu, 1).ToString, 0, New Allineamento(AllinOriz.Sinistra, AllinVert.Centro), , Color.Black, stttd.Indice)
                ElseIf RIS_sol_elv_S_Mom_fs(i, ccas) > 1 Then
                    dis.AggiungiTesto(ptsu2.Traslato(5, 0), Math.Round(Xsu, 1).ToString, 0, New Allineamento(AllinOriz.Sinistra, AllinVert.Centro), , Color.Black, stttg.Indice)
                Else
                    dis.AggiungiTesto(ptsu2.Traslato(-5, 0), Math.Round(Xsu, 1).ToString, 0, New Allineamento(AllinOriz.Destra, AllinVert.Centro), , Color.Black, stt.Indice)
                End If
            End If
        Next

        ' The filled outline is added after all segments and labels and uses sRet for its fill.
        dis.AggiungiPoligono(poliSol, , Color.FromArgb(255, 255, 180, 20), st.Indice, sRet.Indice)

        ' The title box sits at p0RDT, is as wide as the background box and 30 units tall. A black
        ' circle of radius 8 under a coloured one of radius 7 makes a ringed marker: green for
        ' Superata, red for NonSuperata, grey otherwise.
        Select Case vrm
            Case RisultatoVerificaMuro.Superata
                dis.AggiungiCasellaTesto(p0RDT, p1RDT.x - p0RDT.x, 30, lin_txt_("- FS - [flessione]" & vbCrLf & " Verificato", "- SF - [bending]" & vbCrLf & " Satisfactory", "- CS - [moment]" & vbCrLf & " Vérifié", lc), , New Allineamento(AllinOriz.Centro, AllinVert.Centro), MCAdattamento.CorpoCaratterePerAdattarsiMigliorAlBox, MarginiRett.Uguali(2), , Color.Black, sttt.Indice)
                dis.AggiungiCerchio(p0RDT.Traslato(10, 15), 8, , Color.Black)
                dis.AggiungiCerchio(p0RDT.Traslato(10, 15), 7, , Color.LightGreen)
            Case RisultatoVerificaMuro.NonSuperata
                dis.AggiungiCasellaTesto(p0RDT, p1RDT.x - p0RDT.x, 30, lin_txt_("- FS - [flessione]" & vbCrLf & " NON Verificato", "- SF - [bending]" & vbCrLf & " Failure", "- CS - [moment]" & vbCrLf & " Pas vérifié", lc), , New Allineamento(AllinOriz.Centro, AllinVert.Centro), MCAdattamento.CorpoCaratterePerAdattarsiMigliorAlBox, MarginiRett.Uguali(2), , Color.Black, sttt.Indice)
                dis.AggiungiCerchio(p0RDT.Traslato(10, 15), 8, , Color.Black)
                dis.AggiungiCerchio(p0RDT.Traslato(10, 15), 7, , Color.Red)
            ' Any other outcome shows dashes in place of the verdict.
            Case Else
                dis.AggiungiCasellaTesto(p0RDT, p1RDT.x - p0RDT.x, 30, lin_txt_("- FS - [flessione]" & vbCrLf & " - - -", "- SF - [bending]" & vbCrLf & " - - -", "- CS - [moment]" & vbCrLf & " - - -", lc), , New Allineamento(AllinOriz.Centro, AllinVert.Centro), MCAdattamento.CorpoCaratterePerAdattarsiMigliorAlBox, MarginiRett.Uguali(2), , Color.Black, sttt.Indice)
                dis.AggiungiCerchio(p0RDT.Traslato(10, 15), 8, , Color.Black)
                dis.AggiungiCerchio(p0RDT.Traslato(10, 15), 7, , Color.LightGray)
        End Select


        Exit Sub

    End Sub

    ''' <summary>
    ''' Same layout and steps as the bending routine, but with colours ParColor(23) and ParColor(24)
    ''' and FustoTaglio results. The plotted factor may combine two shear arrays.
    ''' </summary>
    Public Sub DisegnaSollecitazioni_elv_Tag_FS(ByVal dis As ICadDisegno, ByVal ccas As Integer, ByVal Xp As Double, ByVal lc As String, Optional ByVal rel As Boolean = False)

        Dim pt As G2dPunto
        ' colS tints the fill and title background; colSb becomes the title border.
        Dim colS As Color = g_dp.ParGlo(0).ParColor(23)
        Dim colSb As Color = g_dp.ParGlo(0).ParColor(24)
        pt = New G2dPunto()

        Dim sRet As CadStileRetino
        sRet = dis.Stili.AggiungiStileRetino()
        sRet.UsaRiempimento = True
        ' The fill is flat at half alpha, or a gradient at angle 0, following tmp_dis_grad.
        If Not (tmp_dis_grad) Then
            sRet.Riempimento.Tipo = CadDatiTinta.TipoRetino.Normale
            sRet.Riempimento.Colore = Col.MoltiplicaAlpha(colS, 0.5)
        Else
            sRet.Riempimento.Tipo = CadDatiTinta.TipoRetino.GradienteLineare
            sRet.Riempimento.GradLinColore0 = Col.MoltiplicaAlpha(colS, 1.0)
            sRet.Riempimento.GradLinColore1 = Col.MoltiplicaAlpha(colS, 0.1)
            sRet.Riempimento.GradLinAngolo = 0
        End If

        Dim sr As CadStileRetino
        Dim st As CadStileTratto
        ' Pinkish, light green and light grey label styles are chosen per elevation, as in the
        ' bending routine.
        Dim stt As CadStileTesto = New CadStileTesto()
        If rel Then
            stt = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(18), "Arial", True)
        Else
            stt = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(17), "Arial", True)
        End If
        stt.UsaSfondo = True
        stt.UsaBordo = True
        stt.TrattoBordo.Spessore = 0.01
        stt.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Normale
        stt.RiempimentoBordo.Colore = Color.Black
        stt.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Normale
        stt.RiempimentoSfondo.Colore = Color.FromArgb(255, 255, 155, 155)

        Dim sttt As CadStileTesto
        Dim stttg As CadStileTesto = New CadStileTesto()
        If rel Then
            stttg = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(18), "Arial", True)
        Else
            stttg = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(17), "Arial", True)
        End If
        stttg.UsaSfondo = True
        stttg.UsaBordo = True
        stttg.TrattoBordo.Spessore = 0.01
        stttg.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Normale
        stttg.RiempimentoBordo.Colore = Color.Black
        stttg.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Normale
        stttg.RiempimentoSfondo.Colore = Color.LightGreen

        Dim sttd As CadStileTesto
        Dim stttd As CadStileTesto = New CadStileTesto()
        If rel Then
            stttd = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(18), "Arial", True)
        Else
            stttd = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(17), "Arial", True)
        End If
        stttd.UsaSfondo = True
        stttd.UsaBordo = True
        stttd.TrattoBordo.Spessore = 0.01
        stttd.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Normale
        stttd.RiempimentoBordo.Colore = Color.Black
        stttd.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Normale
        stttd.RiempimentoSfondo.Colore = Color.LightGray

        ' Title style: its border ends as colSb, and its background follows tmp_dis_grad with a
        ' gradient at 90 toward white.
        sttt = dis.Stili.AggiungiStileTesto(1.0, "Arial", True)
        sttt.UsaSfondo = True
        sttt.UsaBordo = True
        sttt.TrattoBordo.Spessore = 0.01
        sttt.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Normale
        sttt.RiempimentoBordo.Colore = Color.Black
        sttt.RiempimentoBordo.Colore = colSb
        If Not (tmp_dis_grad) Then
            sttt.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Normale
            sttt.RiempimentoSfondo.Colore = Col.MoltiplicaAlpha(colS, 0.5)
        Else
            sttt.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.GradienteLineare
            sttt.RiempimentoSfondo.GradLinColore0 = Col.MoltiplicaAlpha(colS, 1.0)
            sttt.RiempimentoSfondo.GradLinColore1 = Color.White
            sttt.RiempimentoSfondo.GradLinAngolo = 90
        End If

        st = dis.Stili.AggiungiStileTratto(0.01, True)
        st.Riempimento.Tipo = CadDatiTinta.TipoRetino.Normale
        st.Riempimento.Colore = Color.DarkGray
        st.UsaRiempimento = True

        Dim ScDx As Double
        Dim ScSx As Double
        Dim vrm As TorreVik.RisultatoVerificaMuro
        ' Limits and outcome come from the shear check for case ccas; ScSx and ScDx are read
        ' afterwards as the axis limits.
        vrm = RisultatiPerCaso(TorreVik.TipoVerificaMuro.FustoTaglio, ccas, -1, ScSx, ScDx)

        Dim FSMaxMin As Double = 1.0
        Dim ScalaSollPref As Double = 1.0

        ' Example: limits 0.5 and 2.5 with opz_larg_grafici 60 give 30 drawing units per unit of
        ' factor.
        If ScDx - ScSx > 0 Then ScalaSollPref = opz_larg_grafici / (ScDx - ScSx)

        'ScalaSoll
        Dim Xg As Double = Xp
        Dim xSx As Double = (Xg - opz_larg_grafici)
        Dim poliSol As G2dPoligono
        ' Dimensiono diagramma sollecitazione
        Dim i As Integer
        Dim FSmax As Double = 1.0
        ' The baseline is chosen as in bending. Example: limits 0.2 and 0.8 give a baseline of
        ' 0.8, the right edge.
        If ScDx > 1.0 AndAlso ScSx > 1.0 Then FSmax = ScSx Else If ScDx < 1.0 AndAlso ScSx < 1.0 Then FSmax = ScDx

        'Inizializzo il diagramma
        poliSol = New G2dPoligono() ' lavoro in metri, scala è 1 al metro

        ' Disegno il booking delle varie verifiche
        Dim srCas As CadStileRetino
        srCas = dis.Stili.AggiungiStileRetino()
        srCas.UsaRiempimento = True
        srCas.Riempimento.Tipo = CadDatiTinta.TipoRetino.Normale
        srCas.Riempimento.Colore = Col.MoltiplicaAlpha(Color.WhiteSmoke, 0.8)

        ' Background box, sized as in the bending routine.
        Dim p0RDT As New G2dPunto(xSx - opz_dist_grafici * 0.5, RIS_quo_elv(0) + 10)
        Dim p1RDT As New G2dPunto(p0RDT.x + opz_larg_grafici + opz_dist_grafici, RIS_quo_elv(RIS_num_elv - 2) - 10)
        Dim poliRDT As New G2dPoligono(5)
        poliRDT.Vertice(0) = p0RDT
        poliRDT.Vertice(1) = New G2dPunto(p1RDT.x, p0RDT.y)
        poliRDT.Vertice(2) = p1RDT
        poliRDT.Vertice(3) = New G2dPunto(p0RDT.x, p1RDT.y)
        poliRDT.Vertice(4) = poliRDT.Vertice(0)
        dis.AggiungiPoligono(poliRDT, , Color.Red, st.Indice, srCas.Indice)

        Dim ptsu1 As G2dPunto
        Dim ptsu2 As G2dPunto
        Dim Xsu As Double
        Dim Tsu As Double

        ' Elevations from 0 to RIS_num_elv - 2, one segment each.
        For i = 0 To RIS_num_elv - 2

            ptsu1 = New G2dPunto(xSx + (FSmax - ScSx) * ScalaSollPref, RIS_quo_elv(i))
            ' Tsu holds the combined shear factor for the current elevation.
            Tsu = 0
            If i = 0 Then
                Tsu = RIS_sol_elv_S_Tag_fs(1, ccas)
                ' When fe_stf_si and fe_stf_intcls_si are both True, the smaller of the two shear
                ' factors governs. Example: 2.3 and 1.4 give 1.4.
                If fe_stf_si = True AndAlso fe_stf_intcls_si = True Then
                    Tsu = Math.Min(Tsu, RIS_sol_elv_S_TagIn_fs(1, ccas))
                End If
                ' As in bending, elevation 0 uses only the sign of the combined factor at index 1
                ' to choose the right or left limit.
                If Tsu >= 0 Then
                    Xsu = ScDx
                Else
                    Xsu = ScSx
                End If
            Else
                Tsu = RIS_sol_elv_S_Tag_fs(i, ccas)
                If fe_stf_si = True AndAlso fe_stf_intcls_si = True Then
                    Tsu = Math.Min(Tsu, RIS_sol_elv_S_TagIn_fs(i, ccas))
                End If
                ' Clamp to -100…100. Example: -340 is plotted and labelled as -100.
                If Tsu > 100.0 Then
                    Xsu = 100.0
                Else
                    If Tsu < -100.0 Then
                        Xsu = -100.0
                    Else
                        Xsu = Tsu
                    End If
                End If
            End If
            ptsu2 = New G2dPunto(xSx + (Xsu - ScSx) * ScalaSollPref, RIS_quo_elv(i))
            ' Baseline, factor points, then baseline again, so the fill closes against the
            ' baseline.
            If i = 0 Then poliSol.Aggiungi(ptsu1)
            poliSol.Aggiungi(ptsu2)
            If i = RIS_num_elv - 2 Then poliSol.Aggiungi(ptsu1)
            dis.AggiungiSegmento(ptsu1, ptsu2, , Color.FromArgb(255, 255, 180, 20), st.Indice)
            If i < RIS_num_elv - 1 And i > 0 Then
                ' The factor is recomputed by the same rule and, for i > 0, equals the plotted
                ' value. Example: 1.4 gives a green label "1.4" to the right.
                Tsu = RIS_sol_elv_S_Tag_fs(i, ccas)
                If fe_stf_si = True AndAlso fe_stf_intcls_si = True Then
                    Tsu = Math.Min(Tsu, RIS_sol_elv_S_TagIn_fs(i, ccas))
                End If
                ' With outcome Nessuno every label is grey on the right, whatever Tsu is.
                If vrm = RisultatoVerificaMuro.Nessuno Then
                    dis.AggiungiTesto(ptsu2.Traslato(5, 0), Math.Round(Xsu, 1).ToString, 0, New Allineamento(AllinOriz.Sinistra, AllinVert.Centro), , Color.Black, stttd.Indice)
                ElseIf Tsu > 1 Then
                    dis.AggiungiTesto(ptsu2.Traslato(5, 0), Math.Round(Xsu, 1).ToString, 0, New Allineamento(AllinOriz.Sinistra, AllinVert.Centro), , Color.Black, stttg.Indice)
                Else
                    dis.AggiungiTesto(ptsu2.Traslato(-5, 0), Math.Round(Xsu, 1).ToString, 0, New Allineamento(AllinOriz.Destra, AllinVert.Centro), , Color.Black, stt.Indice)
                End If
            End If
        Next

        ' The filled outline uses sRet and goes on top of the segments and labels.
        dis.AggiungiPoligono(poliSol, , Color.FromArgb(255, 255, 180, 20), st.Indice, sRet.Indice)

        ' The title box and ringed marker follow the shear outcome: green for Superata, red for
        ' NonSuperata, grey otherwise.
        Select Case vrm
            Case RisultatoVerificaMuro.Superata
                dis.AggiungiCasellaTesto(p0RDT, p1RDT.x - p0RDT.x, 30, lin_txt_("- FS - [taglio]" & vbCrLf & " Verificato", "- SF - [shear]" & vbCrLf & " Satisfactory", "- CS - [ef.tranchant]" & vbCrLf & " Vérifié", lc), , New Allineamento(AllinOriz.Centro, AllinVert.Centro), MCAdattamento.CorpoCaratterePerAdattarsiMigliorAlBox, MarginiRett.Uguali(2), , Color.Black, sttt.Indice)
                dis.AggiungiCerchio(p0RDT.Traslato(10, 15), 8, , Color.Black)
                dis.AggiungiCerchio(p0RDT.Traslato(10, 15), 7, , Color.LightGreen)
            Case RisultatoVerificaMuro.NonSuperata
                dis.AggiungiCasellaTesto(p0RDT, p1RDT.x - p0RDT.x, 30, lin_txt_("- FS - [taglio]" & vbCrLf & " NON Verificato", "- SF - [shear]" & vbCrLf & " Failure", "- CS - [ef.tranchant]" & vbCrLf & " Pas vérifié", lc), , New Allineamento(AllinOriz.Centro, AllinVert.Centro), MCAdattamento.CorpoCaratterePerAdattarsiMigliorAlBox, MarginiRett.Uguali(2), , Color.Black, sttt.Indice)
                dis.AggiungiCerchio(p0RDT.Traslato(10, 15), 8, , Color.Black)
                dis.AggiungiCerchio(p0RDT.Traslato(10, 15), 7, , Color.Red)
            Case Else
                ' Any other outcome shows dashes instead of the verdict.
                dis.AggiungiCasellaTesto(p0RDT, p1RDT.x - p0RDT.x, 30, lin_txt_("- FS - [taglio]" & vbCrLf & "- - -", "- SF - [shear]" & vbCrLf & "- - -", "- CS - [ef.tranchant]" & vbCrLf & "- - -", lc), , New Allineamento(AllinOriz.Centro, AllinVert.Centro), MCAdattamento.CorpoCaratterePerAdattarsiMigliorAlBox, MarginiRett.Uguali(2), , Color.Black, sttt.Indice)
                dis.AggiungiCerchio(p0RDT.Traslato(10, 15), 8, , Color.Black)
                dis.AggiungiCerchio(p0RDT.Traslato(10, 15), 7, , Color.LightGray)
        End Select


        Exit Sub

    End Sub


End Module
