' Draws, for one pile and one load case, a vertical result diagram beside the pile: axial force in
' the first routine and the bending factor of safety in the second. Both follow the same steps.
' They add fill, text and line styles to dis from global parameters, find the value range over the
' pile's stations and scale it onto opz_larg_grafici of drawing width. They then draw a background
' rectangle, a closed polygon between a baseline and the station values with a segment and a label
' at each station, and a caption box below. Data come from shared result arrays indexed by pile,
' station and load case, with RIS_num_pal giving the station count and RIS_quo_pal each station's
' level.
Imports IS_Norme
Imports MideVan

Partial Module Disegni

  ''' <summary>
  ''' Draws the axial force diagram of pile ipal for load case ccas, with its right edge at Xp. When
  ''' rel is True the labels use the text size from ParDouble(18) instead of ParDouble(17).
  ''' </summary>
  Public Sub DisegnaSollecitazioni_pal_Nor(ByVal dis As MideVan.ICadDisegno, ByVal ipal As Integer, ByVal ccas As Integer, ByVal Xp As Double, ByVal lc As String, Optional ByVal rel As Boolean = False)

    Dim pu As New G2dPunto

    ' A pile with no stations draws nothing; this also keeps the index 0 and count-minus-one reads
    ' below inside the arrays.
    If RIS_num_pal(ipal) <= 0 Then Exit Sub

    'colori
    Dim CR_pal As Color = g_dp.ParGlo(0).ParColor(15)
    Dim CL_pal As Color = g_dp.ParGlo(0).ParColor(16)

    'stili retini
    Dim sr_pal As CadStileRetino = dis.Stili.AggiungiStileRetino(False)
    sr_pal.UsaRiempimento = True
    ' tmp_dis_grad switches the diagram fill between a half-transparent solid colour and a
    ' horizontal gradient that fades to 10% alpha.
    If tmp_dis_grad = False Then
      sr_pal.Riempimento.Tipo = CadDatiTinta.TipoRetino.Solido
      sr_pal.Riempimento.Colore = Col.MoltiplicaAlpha(CR_pal, 0.5)
    Else
      sr_pal.Riempimento.Tipo = CadDatiTinta.TipoRetino.GradienteLineare
      sr_pal.Riempimento.GradLinColore0 = Col.MoltiplicaAlpha(CR_pal, 1)
      sr_pal.Riempimento.GradLinColore1 = Col.MoltiplicaAlpha(CR_pal, 0.1)
      sr_pal.Riempimento.GradLinAngolo = 0
    End If

    'stile testo
    Dim ST As CadStileTesto
    If rel = True Then
      ST = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(18), "Arial", True)
    Else
      ST = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(17), "Arial", True)
    End If
    ST.UsaSfondo = True
    ST.UsaBordo = True
    ST.TrattoBordo.Spessore = 0.01
    ST.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Solido
    ST.RiempimentoBordo.Colore = Color.Black
    ST.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Solido
    ST.RiempimentoSfondo.Colore = Color.WhiteSmoke


    'stile testo caratteristico per le combinazioni ultime
    Dim ST_ult As CadStileTesto = dis.Stili.AggiungiStileTesto(1, "Arial", True)
    ST_ult.UsaSfondo = True
    ST_ult.UsaBordo = True
    ST_ult.TrattoBordo.Spessore = 0.01
    ST_ult.RiempimentoBordo.Colore = CL_pal
    If tmp_dis_grad = False Then
      ST_ult.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Solido
      ST_ult.RiempimentoSfondo.Colore = Col.MoltiplicaAlpha(CR_pal, 0.5)
    Else
      ST_ult.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.GradienteLineare
      ST_ult.RiempimentoSfondo.GradLinColore0 = Col.MoltiplicaAlpha(CR_pal, 1)
      ST_ult.RiempimentoSfondo.GradLinColore1 = Color.White
      ST_ult.RiempimentoSfondo.GradLinAngolo = 90
    End If

    'stile tratto dei poligoni dei diagrammi
    Dim tr_sol As CadStileTratto = dis.Stili.AggiungiStileTratto(0.01, True)
    tr_sol.Riempimento.Tipo = CadDatiTinta.TipoRetino.Solido
    tr_sol.Riempimento.Colore = Col.MoltiplicaAlpha(CL_pal, 1)
    tr_sol.UsaRiempimento = True

    'sollecitazioni estreme (per calcolo proporzione)
    Dim N_max As Double = RIS_sol_pal_Nor(ipal, 0, ccas)
    For ip_sl As Integer = 1 To RIS_num_pal(ipal) - 1
      N_max = Math.Max(N_max, RIS_sol_pal_Nor(ipal, ip_sl, ccas))
    Next
    Dim N_min As Double = RIS_sol_pal_Nor(ipal, 0, ccas)
    For ip_sl As Integer = 1 To RIS_num_pal(ipal) - 1
      N_min = Math.Min(N_min, RIS_sol_pal_Nor(ipal, ip_sl, ccas))
    Next

    'proporzione tra la quota grafica e i valori
    Dim pp As Double = 1
    ' When every station carries the same force the range is zero, so pp stays 1 and the division
    ' is skipped. Example: N_min = -20, N_max = 80 and a width of 50 give pp = 0.5.
    If N_max - N_min > 0 Then pp = opz_larg_grafici / (N_max - N_min)

    'quota da rappresentare come "zero"
    Dim x0 As Double = Xp - opz_larg_grafici

    'poligono dei diagrammi
    Dim pl_sollm As New G2dPoligono

    'contorni dello stile retino
    Dim reg_sinistra As Double = 0
    ' The baseline is zero when the forces change sign. When all forces share one sign it moves to
    ' the value nearest zero, so the filled area starts at the data and not at an off-range zero.
    If N_max > 0 And N_min > 0 Then
      reg_sinistra = N_min
    ElseIf N_max < 0 And N_min < 0 Then
      reg_sinistra = N_max
    End If

    'rettangolo
    Dim sr_rett As CadStileRetino = dis.Stili.AggiungiStileRetino(False)
    sr_rett.UsaRiempimento = True
    sr_rett.Riempimento.Tipo = CadDatiTinta.TipoRetino.Solido
    sr_rett.Riempimento.Colore = Col.MoltiplicaAlpha(Color.WhiteSmoke, 0.8)
    ' The rectangle runs from x0 - opz_dist_grafici/2 to Xp + opz_dist_grafici/2, so it is centred
    ' on the diagram's band.
    Dim p_VB As New G2dPunto(x0 - opz_dist_grafici * 0.5, RIS_quo_pal(ipal, 0) + 10)
    ' The background is opz_larg_grafici + opz_dist_grafici wide and extends 10 beyond the first
    ' and last levels. Its edges assume
    ' levels decrease with the station index, like dz_pal below.
    Dim p_AD As New G2dPunto(p_VB.x + opz_larg_grafici + opz_dist_grafici, RIS_quo_pal(ipal, RIS_num_pal(ipal) - 1) - 10)

    ' Five vertices with the last equal to the first close the outline.
    Dim pl_rett As New G2dPoligono(5)
    pl_rett.Vertice(0) = p_VB
    pl_rett.Vertice(1) = New G2dPunto(p_AD.x, p_VB.y)
    pl_rett.Vertice(2) = p_AD
    pl_rett.Vertice(3) = New G2dPunto(p_VB.x, p_AD.y)
    pl_rett.Vertice(4) = pl_rett.Vertice(0)
    dis.AggiungiPoligono(pl_rett, "", Color.Red, tr_sol.Indice, sr_rett.Indice)

    'diagrammi
    Dim p1, p2 As G2dPunto
    For ip As Integer = 0 To RIS_num_pal(ipal) - 1

      ' Values grow to the left: N_min maps to Xp and N_max to Xp - opz_larg_grafici. With the
      ' numbers above, the baseline 0 lands at Xp - 10 and 80 lands at x0.
      p1 = New G2dPunto(Xp - (reg_sinistra - N_min) * pp, RIS_quo_pal(ipal, ip))
      p2 = New G2dPunto(Xp - (RIS_sol_pal_Nor(ipal, ip, ccas) - N_min) * pp, RIS_quo_pal(ipal, ip))

      'poligono
      If ip = 0 Then pl_sollm.Aggiungi(p1)
      ' The polygon opens at the baseline of the first station, follows every value and returns to
      ' the baseline at the last station, so its fill covers the area between curve and baseline.
      pl_sollm.Aggiungi(p2)
      If ip = RIS_num_pal(ipal) - 1 Then pl_sollm.Aggiungi(p1)
      ' Each station also gets a baseline-to-value segment, which gives the hatched look of the
      ' diagram.
      dis.AggiungiSegmento(p1, p2, "", Color.FromArgb(255, 255, 180, 20))

      ' Positive forces, drawn to the left, get their label 5 units further left. Zero and
      ' negative forces get it 5 units to the right.
      If RIS_sol_pal_Nor(ipal, ip, ccas) > 0.0 Then
        Dim stmp As String = g_dp.UnitaMisura.TestoNumero(RIS_sol_pal_Nor(ipal, ip, ccas), UMisConvenzioni.Tipologia.Forza, UMis.OpzTesto.Predefinito.OpzioniNumero)
        dis.AggiungiTesto(p2.Traslato(-5, 0), stmp, 0, New G2d.Allineamento(G2d.AllinOriz.Sinistra, 0), "", Color.Black, ST.Indice)
      Else
        Dim stmp As String = g_dp.UnitaMisura.TestoNumero(RIS_sol_pal_Nor(ipal, ip, ccas), UMisConvenzioni.Tipologia.Forza, UMis.OpzTesto.Predefinito.OpzioniNumero)
        dis.AggiungiTesto(p2.Traslato(5, 0), stmp, 0, New G2d.Allineamento(G2d.AllinOriz.Destra, 0), "", Color.Black, ST.Indice)
      End If

    Next
    ' The closed polygon is added after the loop, once all its vertices are known.
    dis.AggiungiPoligono(pl_sollm, "", Color.FromArgb(255, 255, 180, 20), tr_sol.Indice, sr_pal.Indice)

    Dim dz_pal As Double = RIS_quo_pal(ipal, 0) - RIS_quo_pal(ipal, RIS_num_pal(ipal) - 1)
    Dim posizione As G2dPunto
    ' posizione lies 50 below the top edge minus the pile's height. For levels 0 to -100, p_VB.y =
    ' 10, so posizione.y = -140, which is 30 below the rectangle's bottom edge at -110.
    posizione = p_VB.Traslato(0, -(dz_pal + 50))

    ' The box is as wide as the background rectangle. Its first line is the title in the language
    ' chosen by lc, and its second line is the unit symbol for force.
    dis.AggiungiCasellaTesto(posizione, p_AD.x - p_VB.x, 30, lin_txt_("- Normale -", "- Axial F. -", "- Effort Normal -", lc) & vbCrLf & g_dp.UnitaMisura.TestoSimbolo(UMisConvenzioni.Tipologia.Forza, UMis.OpzTesto.Predefinito.OpzioniSimbolo), 0, New G2d.Allineamento(0, 0), Cad.MCAdattamento.Libero, G2d.MarginiRett.Uguali(2), "", Color.Black, ST_ult.Indice)


  End Sub

  ''' <summary>
  ''' Draws the bending factor of safety diagram of pile ipal for case ccas, plus a verdict box
  ''' whose wording and marker colour come from the check result. Layout and scaling match the axial
  ''' routine, except that values grow to the right.
  ''' </summary>
  Public Sub DisegnaSollecitazioni_pal_Mom_FS(ByVal dis As MideVan.ICadDisegno, ByVal ipal As Integer, ByVal ccas As Integer, ByVal Xp As Double, ByVal lc As String, Optional ByVal rel As Boolean = False)

    Dim pu As New G2dPunto

    If RIS_num_pal(ipal) <= 0 Then Exit Sub

    'colori
    Dim CR_pal As Color = g_dp.ParGlo(0).ParColor(9)
    Dim CL_pal As Color = g_dp.ParGlo(0).ParColor(10)

    ' Result of RisultatiPerCaso below. It picks both the label style at each station and the
    ' verdict text.
    Dim verRIS As RisultatoVerificaMuro

    'stili retini
    Dim sr_pal As CadStileRetino = dis.Stili.AggiungiStileRetino(False)
    sr_pal.UsaRiempimento = True
    If tmp_dis_grad = False Then
      sr_pal.Riempimento.Tipo = CadDatiTinta.TipoRetino.Solido
      sr_pal.Riempimento.Colore = Col.MoltiplicaAlpha(CR_pal, 0.5)
    Else
      sr_pal.Riempimento.Tipo = CadDatiTinta.TipoRetino.GradienteLineare
      sr_pal.Riempimento.GradLinColore0 = Col.MoltiplicaAlpha(CR_pal, 1)
      sr_pal.Riempimento.GradLinColore1 = Col.MoltiplicaAlpha(CR_pal, 0.1)
      sr_pal.Riempimento.GradLinAngolo = 0
    End If

    'stile testo
    Dim ST As New CadStileTesto
    ' Three label styles differ only in background: pink for a factor of 1 or less, light green
    ' for above 1, and light gray when there is no check result.
    If rel = True Then
      ST = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(18), "Arial", True)
    Else
      ST = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(17), "Arial", True)
    End If
    ST.UsaSfondo = True
    ST.UsaBordo = True
    ST.TrattoBordo.Spessore = 0.01
    ST.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Solido
    ST.RiempimentoBordo.Colore = Color.Black
    ST.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Solido
    ST.RiempimentoSfondo.Colore = Color.FromArgb(255, 255, 155, 155)

    'stile testo
    Dim ST_ok As New CadStileTesto
    If rel = True Then
      ST_ok = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(18), "Arial", True)
    Else
      ST_ok = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(17), "Arial", True)
    End If
    ST_ok.UsaSfondo = True
    ST_ok.UsaBordo = True
    ST_ok.TrattoBordo.Spessore = 0.01
    ST_ok.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Solido
    ST_ok.RiempimentoBordo.Colore = Color.Black
    ST_ok.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Solido
    ST_ok.RiempimentoSfondo.Colore = Color.LightGreen

    'stile testo
    Dim ST_no As New CadStileTesto
    If rel = True Then
      ST_no = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(18), "Arial", True)
    Else
      ST_no = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(17), "Arial", True)
    End If
    ST_no.UsaSfondo = True
    ST_no.UsaBordo = True
    ST_no.TrattoBordo.Spessore = 0.01
    ST_no.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Solido
    ST_no.RiempimentoBordo.Colore = Color.Black
    ST_no.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Solido
    ST_no.RiempimentoSfondo.Colore = Color.LightGray

    'stile testo caratteristico per le combinazioni ultime
    Dim ST_ult As CadStileTesto = dis.Stili.AggiungiStileTesto(1, "Arial", True)
    ST_ult.UsaSfondo = True
    ST_ult.UsaBordo = True
    ST_ult.TrattoBordo.Spessore = 0.01
    ST_ult.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Solido
    ST_ult.RiempimentoBordo.Colore = Color.Black
    ' This assignment is the one that holds, so the box border takes CL_pal.
    ST_ult.RiempimentoBordo.Colore = CL_pal
    If tmp_dis_grad = False Then
      ST_ult.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Solido
      ST_ult.RiempimentoSfondo.Colore = Col.MoltiplicaAlpha(CR_pal, 0.5)
    Else
      ST_ult.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.GradienteLineare
      ST_ult.RiempimentoSfondo.GradLinColore0 = Col.MoltiplicaAlpha(CR_pal, 1)
      ST_ult.RiempimentoSfondo.GradLinColore1 = Color.White
      ST_ult.RiempimentoSfondo.GradLinAngolo = 90
    End If

    'stile tratto dei poligoni dei diagrammi
    Dim tr_sol As CadStileTratto = dis.Stili.AggiungiStileTratto(0.01, True)
    tr_sol.Riempimento.Tipo = CadDatiTinta.TipoRetino.Solido
    tr_sol.Riempimento.Colore = Color.DarkGray
    tr_sol.UsaRiempimento = True

    'sollecitazioni estreme (per calcolo proporzione)
    Dim M_max As Double, M_min As Double
    ' M_min and M_max start at 0 and go to RisultatiPerCaso together with the pile and case. If
    ' they are left equal, pp stays 1.
    verRIS = RisultatiPerCaso(TipoVerificaMuro.PaloPressoFlessione, ccas, ipal, M_min, M_max)

    'proporzione tra la quota grafica e i valori
    Dim pp As Double = 1.0
    ' Example: M_min = 0.5, M_max = 3 and a width of 50 give pp = 20.
    If M_max - M_min > 0 Then pp = opz_larg_grafici / (M_max - M_min)

    'quota da rappresentare come "zero"
    Dim x0 As Double = Xp - opz_larg_grafici

    'poligono dei diagrammi
    Dim pl_sollm As New G2dPoligono

    'contorni dello stile retino
    Dim reg_sinistra As Double = 1
    ' The baseline is the threshold 1 when the range crosses it. Otherwise it is the extreme
    ' nearest 1, so the fill shows the distance from the threshold.
    If M_max > 1 And M_min > 1 Then
      reg_sinistra = M_min
    ElseIf M_max < 1 And M_min < 1 Then
      reg_sinistra = M_max
    End If

    'rettangolo
    Dim sr_rett As CadStileRetino = dis.Stili.AggiungiStileRetino(False)
    sr_rett.UsaRiempimento = True
    sr_rett.Riempimento.Tipo = CadDatiTinta.TipoRetino.Solido
    sr_rett.Riempimento.Colore = Col.MoltiplicaAlpha(Color.WhiteSmoke, 0.8)
    Dim p_VB As New G2dPunto(x0 - opz_dist_grafici * 0.5, RIS_quo_pal(ipal, 0) + 10)
    Dim p_AD As New G2dPunto(p_VB.x + opz_larg_grafici + opz_dist_grafici, RIS_quo_pal(ipal, RIS_num_pal(ipal) - 1) - 10)

    Dim pl_rett As New G2dPoligono(5)
    pl_rett.Vertice(0) = p_VB
    pl_rett.Vertice(1) = New G2dPunto(p_AD.x, p_VB.y)
    pl_rett.Vertice(2) = p_AD
    pl_rett.Vertice(3) = New G2dPunto(p_VB.x, p_AD.y)
    pl_rett.Vertice(4) = pl_rett.Vertice(0)
    dis.AggiungiPoligono(pl_rett, "", Color.Red, tr_sol.Indice, sr_rett.Indice)

    'diagrammi
    Dim p1, p2 As G2dPunto
    Dim arg As Double 'argomento per evitare disegni con rette troppo lunghe
    For ip As Integer = 0 To RIS_num_pal(ipal) - 1

      ' Here M_min maps to x0 and M_max to Xp. With the example above, the baseline 1 sits at x0 +
      ' 10 and a factor of 3 sits at Xp.
      p1 = New G2dPunto(x0 + (reg_sinistra - M_min) * pp, RIS_quo_pal(ipal, ip))
      ' Clamping to ±100 keeps very large or very small factors from stretching segments far out
      ' of the diagram. The clamped value is also what the label prints.
      If RIS_sol_pal_S_Mom_fs(ipal, ip, ccas) > 100 Then
        arg = 100
      ElseIf RIS_sol_pal_S_Mom_fs(ipal, ip, ccas) < -100 Then
        arg = -100
      Else
        arg = RIS_sol_pal_S_Mom_fs(ipal, ip, ccas)
      End If
      p2 = New G2dPunto(x0 + (arg - M_min) * pp, RIS_quo_pal(ipal, ip))

      'poligono
      If ip = 0 Then pl_sollm.Aggiungi(p1)
      pl_sollm.Aggiungi(p2)
      If ip = RIS_num_pal(ipal) - 1 Then pl_sollm.Aggiungi(p1)
      dis.AggiungiSegmento(p1, p2, "", Color.FromArgb(255, 255, 180, 20), tr_sol.Indice)

      ' The style test reads the unclamped factor, while the printed text is arg rounded to one
      ' decimal. Math.Round without a mode rounds halves to even.
      If verRIS = RisultatoVerificaMuro.Nessuno Then
        'non serve il verificato (vedi "else")
        dis.AggiungiTesto(p2.Traslato(5, 0), Math.Round(arg, 1).ToString, 0, New G2d.Allineamento(G2d.AllinOriz.Destra, 0), "", Color.Black, ST_no.Indice)
      ElseIf RIS_sol_pal_S_Mom_fs(ipal, ip, ccas) > 1.0 Then
        'fs>1
        dis.AggiungiTesto(p2.Traslato(5, 0), Math.Round(arg, 1).ToString, 0, New G2d.Allineamento(G2d.AllinOriz.Destra, 0), "", Color.Black, ST_ok.Indice)
      Else
        'fs<=1
        dis.AggiungiTesto(p2.Traslato(-5, 0), Math.Round(arg, 1).ToString, 0, New G2d.Allineamento(G2d.AllinOriz.Sinistra, 0), "", Color.Black, ST.Indice)
      End If

    Next
    ' The fill polygon, closed at the last station's baseline, goes on after all its stations are
    ' added.
    dis.AggiungiPoligono(pl_sollm, "", Color.FromArgb(255, 255, 180, 20), tr_sol.Indice, sr_pal.Indice)

    Dim dz_pal As Double = RIS_quo_pal(ipal, 0) - RIS_quo_pal(ipal, RIS_num_pal(ipal) - 1)
    Dim posizione As G2dPunto
    posizione = p_VB.Traslato(0, -(dz_pal + 50))

    ' Any result other than passed or failed, including Nessuno, gets dashes and a gray marker.
    Select Case verRIS
      Case RisultatoVerificaMuro.Superata
        dis.AggiungiCasellaTesto(posizione, p_AD.x - p_VB.x, 30, lin_txt_("- FS - [flessione]" & vbCrLf & " Verificato", "- SF - [bending]" & vbCrLf & " Satisfactory", "- CS - [moment]" & vbCrLf & " Vérifié", lc), 0, New G2d.Allineamento(0, 0), Cad.MCAdattamento.Libero, G2d.MarginiRett.Uguali(2), "", Color.Black, ST_ult.Indice)
        ' The marker is a black circle of radius 8 under a coloured one of radius 7, giving a
        ' 1-unit outline. Its centre is 10 right of posizione and 15 up, half the box height of
        ' 30.
        dis.AggiungiCerchio(posizione.Traslato(10, 15), 8.0, "", Color.Black, 0, 0)
        dis.AggiungiCerchio(posizione.Traslato(10, 15), 7.0, "", Color.LightGreen, 0, 0)
      Case RisultatoVerificaMuro.NonSuperata
        dis.AggiungiCasellaTesto(posizione, p_AD.x - p_VB.x, 30, lin_txt_("- FS - [flessione]" & vbCrLf & " NON Verificato", "- SF - [bending]" & vbCrLf & " Failure", "- CS - [moment]" & vbCrLf & " PAS vérifié", lc), 0, New G2d.Allineamento(0, 0), Cad.MCAdattamento.Libero, G2d.MarginiRett.Uguali(2), "", Color.Black, ST_ult.Indice)
        dis.AggiungiCerchio(posizione.Traslato(10, 15), 8.0, "", Color.Black, 0, 0)
        dis.AggiungiCerchio(posizione.Traslato(10, 15), 7.0, "", Color.Red, 0, 0)
      Case Else
        dis.AggiungiCasellaTesto(posizione, p_AD.x - p_VB.x, 30, lin_txt_("- FS - [flessione]" & vbCrLf & " - - -", "- SF - [bending]" & vbCrLf & " - - -", "- CS - [moment]" & vbCrLf & " - - -", lc), 0, New G2d.Allineamento(0, 0), Cad.MCAdattamento.Libero, G2d.MarginiRett.Uguali(2), "", Color.Black, ST_ult.Indice)
        dis.AggiungiCerchio(posizione.Traslato(10, 15), 8.0, "", Color.Black, 0, 0)
        dis.AggiungiCerchio(posizione.Traslato(10, 15), 7.0, "", Color.LightGray, 0, 0)
    End Select


  End Sub

End Module
