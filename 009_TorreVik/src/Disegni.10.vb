' Draws, for one load combination ccas, a horizontal diagram of a value sampled at the heights
' ris_Z: forces from ris_FT_H in the first routine and pressures from ris_P_H in the second. Each
' routine first adds its own fill, label, title and outline styles to dis.Stili. It then finds the
' range of column ccas and scales it to opz_larg_grafici. Next it adds a background frame between
' the elevations in RIS_quo_elv, one bar and one value label per sample, the closed diagram
' polygon and a title box. The routines share module-level data (ris_Z, ris_Z_num,
' opz_larg_grafici, opz_dist_grafici, tmp_dis_grad, g_dp), which must be filled before either is
' called.
Partial Module Disegni

    ''' <summary> Disegna diagramma delle forze in un inviluppo </summary>
    ''' <param name="dis">Disegno su cui aggiungere gli elementi.</param>
    ''' <param name="ccas">Indice combinazione</param>
    ''' <param name="Xp">Coordinata x asse passante per il diagramma delle sollecitazioni</param>
    ''' <param name="lc">Lingua corrente</param>
    Public Sub DisegnaSollecitazioni_elv_For(ByVal dis As MideVan.ICadDisegno, ByVal ccas As Integer, ByVal Xp As Double, ByVal lc As String, Optional ByVal rel As Boolean = False)

        Dim p0 As MideVan.G2dPunto = Nothing
        Dim Co As Color
        Dim Cp As Color
        ' The fill colour Co and the outline colour Cp come from the global parameter set; the
        ' pressure routine reads the next two entries, so the two diagrams get different colours.
        Co = g_dp.ParGlo(0).ParColor(17)
        Cp = g_dp.ParGlo(0).ParColor(18)
        Dim Ks_soll As Double '  moltiplicatore per fare diagramma
        Dim R As Double, min_fT As Double, max_fT As Double
        Dim SRf As MideVan.CadStileRetino
        ' Hatch style for the diagram polygon: a flat fill of Co at half alpha, or, when
        ' tmp_dis_grad is set, a linear gradient at angle 0 from opaque Co to Co at one tenth
        ' alpha.
        SRf = dis.Stili.AggiungiStileRetino(False)
        SRf.UsaRiempimento = True
        If Not tmp_dis_grad Then
            SRf.Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.Colore
            SRf.Riempimento.Colore = MideVan.Col.MoltiplicaAlpha(Co, 0.5!)
        Else
            SRf.Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.GradienteLineare
            SRf.Riempimento.GradLinColore0 = MideVan.Col.MoltiplicaAlpha(Co, 1.0!)
            SRf.Riempimento.GradLinColore1 = MideVan.Col.MoltiplicaAlpha(Co, 0.1!)
            SRf.Riempimento.GradLinAngolo = 0.0F
        End If

        Dim stNum As MideVan.CadStileTesto
        ' rel selects the label text height from ParDouble(18) instead of ParDouble(17); the
        ' pressure routine makes the same choice.
        If rel Then
            stNum = dis.Stili.AggiungiStileTesto(CSng(g_dp.ParGlo(0).ParDouble(18)), "Arial", True)
        Else
            stNum = dis.Stili.AggiungiStileTesto(CSng(g_dp.ParGlo(0).ParDouble(17)), "Arial", True)
        End If

        ' Value labels get a black border and a WhiteSmoke background so they stay readable over
        ' the filled diagram.
        stNum.UsaSfondo = True
        stNum.UsaBordo = True
        stNum.TrattoBordo.Spessore = 0.01
        stNum.RiempimentoBordo.Tipo = MideVan.CadDatiTinta.TipoRetino.Colore
        stNum.RiempimentoBordo.Colore = Color.Black
        stNum.RiempimentoSfondo.Tipo = MideVan.CadDatiTinta.TipoRetino.Colore
        stNum.RiempimentoSfondo.Colore = Color.WhiteSmoke

        Dim stText As MideVan.CadStileTesto
        stText = dis.Stili.AggiungiStileTesto(1.0!, "Arial", True)
        stText.UsaSfondo = True
        stText.UsaBordo = True
        stText.TrattoBordo.Spessore = 0.01
        stText.RiempimentoBordo.Colore = Cp
        ' The title background follows the same flat-or-gradient choice as the diagram, but its
        ' gradient runs from opaque Co to white at 90 degrees.
        If Not tmp_dis_grad Then
            stText.RiempimentoSfondo.Tipo = MideVan.CadDatiTinta.TipoRetino.Colore
            stText.RiempimentoSfondo.Colore = MideVan.Col.MoltiplicaAlpha(Co, 0.5!)
        Else
            stText.RiempimentoSfondo.Tipo = MideVan.CadDatiTinta.TipoRetino.GradienteLineare
            stText.RiempimentoSfondo.GradLinColore0 = MideVan.Col.MoltiplicaAlpha(Co, 1.0!)
            stText.RiempimentoSfondo.GradLinColore1 = Color.White
            stText.RiempimentoSfondo.GradLinAngolo = 90.0F
        End If

        Dim stp As MideVan.CadStileTratto

        ' Outline style of width 0.01 with fill Cp, shared by the background frame and the diagram
        ' polygon.
        stp = dis.Stili.AggiungiStileTratto(0.01, True)
        stp.Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.Colore
        stp.Riempimento.Colore = Cp
        stp.UsaRiempimento = True

        ' Both scans start from index 0, so ris_Z_num must be at least 1 and ccas must be a valid
        ' second index of ris_FT_H.
        max_fT = ris_FT_H(0, ccas)
        For i As Integer = 1 To ris_Z_num - 1
            max_fT = Math.Max(max_fT, ris_FT_H(i, ccas))
        Next
        min_fT = ris_FT_H(0, ccas)
        For i As Integer = 1 To ris_Z_num - 1
            min_fT = Math.Min(min_fT, ris_FT_H(i, ccas))
        Next

        Ks_soll = 1.0

        R = max_fT - min_fT

        ' Scales the whole range so that it spans opz_larg_grafici drawing units; for example,
        ' values from -20 to 30 with a width of 50 give Ks_soll = 1. If every value is equal, R is
        ' 0, Ks_soll stays 1 and every bar has zero length.
        If R > 0 Then Ks_soll = opz_larg_grafici / R
        ' Values are drawn leftward from Xp: the minimum maps to Xp and the maximum to Xp -
        ' R*Ks_soll, which is ox when R > 0, so ox is the left edge of the band.
        Dim ox As Double = Xp - opz_larg_grafici


        ' forze applicate
        Dim Prf As MideVan.CadStileRetino
        Dim pg As MideVan.G2dPoligono
        Dim pgArea As MideVan.G2dPoligono

        pg = New MideVan.G2dPoligono
        ' Baseline g is the value every bar starts from: min_fT when all values are positive,
        ' max_fT when all are negative, otherwise zero. For example, values -5..15 with a width of
        ' 40 give Ks_soll = 2, so the baseline lies at Xp - 10.
        Dim g As Double = 0.0
        If max_fT > 0 And min_fT > 0 Then
            g = min_fT
        ElseIf max_fT < 0 And min_fT < 0 Then
            g = max_fT
        End If
        ' Mostly opaque WhiteSmoke fill for the background frame behind the diagram.
        Prf = dis.Stili.AggiungiStileRetino(False)
        Prf.UsaRiempimento = True
        Prf.Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.Colore
        Prf.Riempimento.Colore = MideVan.Col.MoltiplicaAlpha(Color.WhiteSmoke, 0.8!)

        ' area per simbolizzare il confronto
        Dim ps0 As MideVan.G2dPunto
        Dim ps1 As MideVan.G2dPunto
        ' The frame is opz_larg_grafici + opz_dist_grafici wide and starts half of opz_dist_grafici
        ' before ox. Its height runs from RIS_quo_elv(0) + 10 to RIS_quo_elv(RIS_num_elv - 2) - 10,
        ' so RIS_num_elv must be at least 2.
        ps0 = New MideVan.G2dPunto(ox - opz_dist_grafici * 0.5, RIS_quo_elv(0) + 10.0)
        ps1 = New MideVan.G2dPunto(ps0.x + opz_larg_grafici + opz_dist_grafici, RIS_quo_elv(RIS_num_elv - 2) - 10.0)
        ' disegno area 
        pgArea = New MideVan.G2dPoligono(5)
        ' Five vertices, the last repeating the first, close the rectangle explicitly.
        pgArea.Vertice(0) = ps0
        pgArea.Vertice(1) = New MideVan.G2dPunto(ps1.x, ps0.y)
        pgArea.Vertice(2) = ps1
        pgArea.Vertice(3) = New MideVan.G2dPunto(ps0.x, ps1.y)
        pgArea.Vertice(4) = pgArea.Vertice(0)
        dis.AggiungiPoligono(pgArea, "", Color.Red, stp.Indice, Prf.Indice)

        Dim ps_p0 As MideVan.G2dPunto
        Dim ps_p1 As MideVan.G2dPunto
        ' Each sample adds a bar from the baseline to its value at height ris_Z(k). The polygon
        ' starts on the baseline at the first height, passes through each value point and returns
        ' to the baseline at the last height, enclosing the area between the curve and the
        ' baseline. With a single sample, all three points are added in the same pass.
        For k As Integer = 0 To ris_Z_num - 1
            ps_p0 = New MideVan.G2dPunto(Xp - (g - min_fT) * Ks_soll, ris_Z(k))
            ps_p1 = New MideVan.G2dPunto(Xp - (ris_FT_H(k, ccas) - min_fT) * Ks_soll, ris_Z(k))
            If k = 0 Then pg.Aggiungi(ps_p0)
            pg.Aggiungi(ps_p1)
            If k = ris_Z_num - 1 Then pg.Aggiungi(ps_p0)

            dis.AggiungiSegmento(ps_p0, ps_p1, "", Color.FromArgb(255, 255, 180, 20))
            ' Non-negative values are labelled 5 units left of the bar end with alignment -1, and
            ' negative values 5 units right of it with alignment +1.
            If ris_FT_H(k, ccas) >= 0.0 Then
                Dim tt As String = g_dp.UnitaMisura.TestoNumero(ris_FT_H(k, ccas), MideVan.UMisConvenzioni.Tipologia.Forza, MideVan.UMis.OpzTesto.Predefinito.OpzioniNumero)
                dis.AggiungiTesto(ps_p1.Traslato(-5, 0), tt, 0, New MideVan.G2d.Allineamento(-1, 0), "", Color.Black, stNum.Indice)
            Else
                Dim tt As String = g_dp.UnitaMisura.TestoNumero(ris_FT_H(k, ccas), MideVan.UMisConvenzioni.Tipologia.Forza, MideVan.UMis.OpzTesto.Predefinito.OpzioniNumero)
                dis.AggiungiTesto(ps_p1.Traslato(5, 0), tt, 0, New MideVan.G2d.Allineamento(+1, 0), "", Color.Black, stNum.Indice)
            End If

        Next
        ' The diagram polygon is added only after the loop has collected every point; it is filled
        ' with SRf and outlined in the same orange as the bars.
        dis.AggiungiPoligono(pg, "", Color.FromArgb(255, 255, 180, 20), stp.Indice, SRf.Indice)

        Dim pt0 As MideVan.G2dPunto = Nothing
        Dim pt1 As MideVan.G2dPunto = Nothing
        ' punto per il testo
        Dim pTF As MideVan.G2dPunto
        ' Since 0.5*(max+min) - min equals R/2 and R*Ks_soll equals opz_larg_grafici when R > 0,
        ' this point lies at the horizontal centre of the band at the first height.
        pTF = New MideVan.G2dPunto(ox + (0.5 * (max_fT + min_fT) - min_fT) * Ks_soll, ris_Z(0))
        ' The title box is anchored at frame corner ps0, spans the frame width and is 30 units
        ' tall; it holds the heading localized by lin_txt_ for lc and, on a second line, the force
        ' unit symbol.
        dis.AggiungiCasellaTesto(ps0, ps1.x - ps0.x, 30.0, _
                                 lin_txt_("- Forze -", "- Forces -", "- Forces -", lc) & vbCrLf & _
                                 g_dp.UnitaMisura.TestoSimbolo(MideVan.UMisConvenzioni.Tipologia.Forza, MideVan.UMis.OpzTesto.Predefinito.OpzioniSimbolo), _
                                 0.0, New MideVan.G2d.Allineamento(0, 0), MideVan.Cad.MCAdattamento.AdattaNQuad, MideVan.G2d.MarginiRett.Uguali(2.0), "", Color.Black, stText.Indice)

    End Sub

    ''' <summary> Disegna diagramma delle pressioni in un inviluppo </summary>
    ''' <param name="dis">Disegno su cui aggiungere gli elementi.</param>
    ''' <param name="ccas">Indice combinazione</param>
    ''' <param name="Xp">Coordinata x asse passante per il diagramma delle sollecitazioni</param>
    ''' <param name="lc">Lingua corrente</param>
    Public Sub DisegnaSollecitazioni_elv_Pre(ByVal dis As MideVan.ICadDisegno, ByVal ccas As Integer, ByVal Xp As Double, ByVal lc As String, Optional ByVal rel As Boolean = False)
        Dim p0 As MideVan.G2dPunto = Nothing
        Dim Co As Color
        Dim Cp As Color
        ' Colour entries 19 and 20 replace the 17 and 18 used for forces; the styles built below
        ' are otherwise the same as in the force routine.
        Co = g_dp.ParGlo(0).ParColor(19)
        Cp = g_dp.ParGlo(0).ParColor(20)
        Dim Ks_soll As Double '  moltiplicatore per fare diagramma
        Dim R As Double, min_P As Double, max_P As Double
        Dim SRf As MideVan.CadStileRetino
        SRf = dis.Stili.AggiungiStileRetino(False)
        SRf.UsaRiempimento = True
        If Not tmp_dis_grad Then
            SRf.Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.Colore
            SRf.Riempimento.Colore = MideVan.Col.MoltiplicaAlpha(Co, 0.5!)
        Else
            SRf.Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.GradienteLineare
            SRf.Riempimento.GradLinColore0 = MideVan.Col.MoltiplicaAlpha(Co, 1.0!)
            SRf.Riempimento.GradLinColore1 = MideVan.Col.MoltiplicaAlpha(Co, 0.1!)
            SRf.Riempimento.GradLinAngolo = 0.0F
        End If

        Dim stNum As MideVan.CadStileTesto
        If rel Then
            stNum = dis.Stili.AggiungiStileTesto(CSng(g_dp.ParGlo(0).ParDouble(18)), "Arial", True)
        Else
            stNum = dis.Stili.AggiungiStileTesto(CSng(g_dp.ParGlo(0).ParDouble(17)), "Arial", True)
        End If

        stNum.UsaSfondo = True
        stNum.UsaBordo = True
        stNum.TrattoBordo.Spessore = 0.01
        stNum.RiempimentoBordo.Tipo = MideVan.CadDatiTinta.TipoRetino.Colore
        stNum.RiempimentoBordo.Colore = Color.Black
        stNum.RiempimentoSfondo.Tipo = MideVan.CadDatiTinta.TipoRetino.Colore
        stNum.RiempimentoSfondo.Colore = Color.WhiteSmoke

        Dim stText As MideVan.CadStileTesto
        stText = dis.Stili.AggiungiStileTesto(1.0!, "Arial", True)
        stText.UsaSfondo = True
        stText.UsaBordo = True
        stText.TrattoBordo.Spessore = 0.01
        stText.RiempimentoBordo.Colore = Cp
        If Not tmp_dis_grad Then
            stText.RiempimentoSfondo.Tipo = MideVan.CadDatiTinta.TipoRetino.Colore
            stText.RiempimentoSfondo.Colore = MideVan.Col.MoltiplicaAlpha(Co, 0.5!)
        Else
            stText.RiempimentoSfondo.Tipo = MideVan.CadDatiTinta.TipoRetino.GradienteLineare
            stText.RiempimentoSfondo.GradLinColore0 = MideVan.Col.MoltiplicaAlpha(Co, 1.0!)
            stText.RiempimentoSfondo.GradLinColore1 = Color.White
            stText.RiempimentoSfondo.GradLinAngolo = 90.0F
        End If

        Dim stp As MideVan.CadStileTratto

        stp = dis.Stili.AggiungiStileTratto(0.01, True)
        stp.Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.Colore
        stp.Riempimento.Colore = Cp
        stp.UsaRiempimento = True

        ' The same range scan as for forces, over column ccas of ris_P_H, which likewise needs
        ' ris_Z_num of at least 1.
        max_P = ris_P_H(0, ccas)
        For i As Integer = 1 To ris_Z_num - 1
            max_P = Math.Max(max_P, ris_P_H(i, ccas))
        Next
        min_P = ris_P_H(0, ccas)
        For i As Integer = 1 To ris_Z_num - 1
            min_P = Math.Min(min_P, ris_P_H(i, ccas))
        Next
        ' Unlike the force routine, min_P is clamped to at most zero, so with all-positive
        ' pressures Xp marks zero rather than the smallest value. For example, pressures 5..25
        ' with a width of 40 give min_P = 0, R = 25 and Ks_soll = 1.6, so the value 5 ends at Xp -
        ' 8.
        If min_P > 0 Then min_P = 0
        Ks_soll = 1.0

        R = max_P - min_P

        ' If every pressure equals min_P, R is 0 and Ks_soll stays 1, so all bars collapse onto
        ' Xp.
        If R > 0 Then Ks_soll = opz_larg_grafici / R
        Dim ox As Double = Xp - opz_larg_grafici


        Dim Prf As MideVan.CadStileRetino
        Dim pg As MideVan.G2dPoligono
        Dim pgArea As MideVan.G2dPoligono

        pg = New MideVan.G2dPoligono
        Prf = dis.Stili.AggiungiStileRetino(False)
        Prf.UsaRiempimento = True
        Prf.Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.Colore
        Prf.Riempimento.Colore = MideVan.Col.MoltiplicaAlpha(Color.WhiteSmoke, 0.8!)
        ' area per simbolizzare il confronto
        Dim ps0 As MideVan.G2dPunto
        Dim ps1 As MideVan.G2dPunto
        ' The frame uses the same extent as for forces, so RIS_num_elv must again be at least 2.
        ps0 = New MideVan.G2dPunto(ox - opz_dist_grafici * 0.5, RIS_quo_elv(0) + 10.0)
        ps1 = New MideVan.G2dPunto(ps0.x + opz_larg_grafici + opz_dist_grafici, RIS_quo_elv(RIS_num_elv - 2) - 10.0)
        ' disegno area 
        pgArea = New MideVan.G2dPoligono(5)
        pgArea.Vertice(0) = ps0
        pgArea.Vertice(1) = New MideVan.G2dPunto(ps1.x, ps0.y)
        pgArea.Vertice(2) = ps1
        pgArea.Vertice(3) = New MideVan.G2dPunto(ps0.x, ps1.y)
        pgArea.Vertice(4) = pgArea.Vertice(0)
        dis.AggiungiPoligono(pgArea, "", Color.Red, stp.Indice, Prf.Indice)

        Dim ps_p0 As MideVan.G2dPunto
        Dim ps_p1 As MideVan.G2dPunto
        For k As Integer = 0 To ris_Z_num - 1
            ' No baseline value is computed here: every bar starts at Xp, which corresponds to
            ' min_P, and extends left by (value - min_P) * Ks_soll.
            ps_p0 = New MideVan.G2dPunto(Xp, ris_Z(k))
            ps_p1 = New MideVan.G2dPunto(Xp - (ris_P_H(k, ccas) - min_P) * Ks_soll, ris_Z(k))
            If k = 0 Then pg.Aggiungi(ps_p0)
            pg.Aggiungi(ps_p1)
            If k = ris_Z_num - 1 Then pg.Aggiungi(ps_p0)

            dis.AggiungiSegmento(ps_p0, ps_p1, "", Color.FromArgb(255, 255, 180, 20))
            ' Labels follow the same placement rule as for forces, formatted with the pressure
            ' unit convention.
            If ris_P_H(k, ccas) >= 0.0 Then
                Dim tt As String = g_dp.UnitaMisura.TestoNumero(ris_P_H(k, ccas), MideVan.UMisConvenzioni.Tipologia.Pressione, MideVan.UMis.OpzTesto.Predefinito.OpzioniNumero)
                dis.AggiungiTesto(ps_p1.Traslato(-5, 0), tt, 0, New MideVan.G2d.Allineamento(-1, 0), "", Color.Black, stNum.Indice)
            Else
                Dim tt As String = g_dp.UnitaMisura.TestoNumero(ris_P_H(k, ccas), MideVan.UMisConvenzioni.Tipologia.Pressione, MideVan.UMis.OpzTesto.Predefinito.OpzioniNumero)
                dis.AggiungiTesto(ps_p1.Traslato(5, 0), tt, 0, New MideVan.G2d.Allineamento(+1, 0), "", Color.Black, stNum.Indice)
            End If

        Next
        ' As with forces, the polygon runs from Xp at the first height through each value point
        ' and back to Xp at the last height before it is added.
        dis.AggiungiPoligono(pg, "", Color.FromArgb(255, 255, 180, 20), stp.Indice, SRf.Indice)

        Dim pt0 As MideVan.G2dPunto = Nothing
        Dim pt1 As MideVan.G2dPunto = Nothing
        ' punto per il testo
        Dim pTF As MideVan.G2dPunto
        ' As in the force routine, this evaluates to the centre of the band at the first height
        ' when R > 0.
        pTF = New MideVan.G2dPunto(ox + (0.5 * (max_P + min_P) - min_P) * Ks_soll, ris_Z(0))

        ' Title box over the frame with the localized pressure heading and the pressure unit
        ' symbol on a second line.
        dis.AggiungiCasellaTesto(ps0, ps1.x - ps0.x, 30.0, _
                                       lin_txt_("- Pressioni -", "- Pressures -", "- Pression -", lc) & vbCrLf & _
                                       g_dp.UnitaMisura.TestoSimbolo(MideVan.UMisConvenzioni.Tipologia.Pressione, MideVan.UMis.OpzTesto.Predefinito.OpzioniSimbolo), _
                                       0.0, New MideVan.G2d.Allineamento(0, 0), MideVan.Cad.MCAdattamento.AdattaNQuad, MideVan.G2d.MarginiRett.Uguali(2.0), "", Color.Black, stText.Indice)

    End Sub

End Module
