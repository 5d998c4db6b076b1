' Draws a vertical diagram of flange safety factors against elevation for one load case ccas into
' the CAD drawing dis, once for bending (RIS_sol_Ali_Mom_FS) and once for shear
' (RIS_sol_Ali_Tag_FS). Each routine first registers its fill, text and line styles in dis.Stili.
' It then asks RisultatiPerCaso for the overall outcome and the value range xmin..xmax, and that
' range sets the horizontal scale. The plot fills a band of width opz_larg_grafici ending at Xp
' inside a red frame, with one segment per level drawn from a baseline near value 1 and a filled
' outline through the segment ends. A caption box and a coloured status dot report the outcome in
' the language chosen by lc.
Imports MideVan
Imports MideVan.G2d

Partial Module Disegni

   ''' <summary>
   ''' Bending variant. It reads factors from column ccas of RIS_sol_Ali_Mom_FS and background
   ''' colours from ParColor(9) and (10). rel switches every value label to text height
   ''' ParDouble(18) instead of ParDouble(17).
   ''' </summary>
   Public Sub DisegnaSollecitazioni_elv_ali_Mom_FS(ByVal dis As ICadDisegno, ByVal ccas As Int32, ByVal Xp As Double, ByVal lc As String, Optional ByVal rel As Boolean = False)
      Dim p1 As New G2dPunto
      Dim xmin, xmax As Double
      Dim ris As RisultatoVerificaMuro
      Dim p2 As G2dPunto
      Dim col_sfondo As Color
      Dim ll As Double
      Dim p3, p4 As G2dPunto
      Dim p_ris As G2dPoligono
      Dim col_diag As Color
      Dim soll As Double
      Dim stile_retino As CadStileRetino
      Dim stl_testo_log As CadStileTesto
      Dim stile_osd As CadStileTratto

      ' col_sfondo tints the filled outline and the caption background, and col_diag becomes the
      ' caption border colour.
      col_sfondo = g_dp.ParGlo(0).ParColor(9)
      col_diag = g_dp.ParGlo(0).ParColor(10)

      Dim stile_tbase As CadStileRetino
      stile_tbase = dis.Stili.AggiungiStileRetino(False)
      stile_tbase.UsaRiempimento = True
      ' With tmp_dis_grad the outline fill fades along a horizontal gradient from full alpha to
      ' 10% alpha of col_sfondo. Otherwise it is a solid fill at half alpha.
      If Not tmp_dis_grad Then
         stile_tbase.Riempimento.Tipo = CadDatiTinta.TipoRetino.Solido
         stile_tbase.Riempimento.Colore = Col.MoltiplicaAlpha(col_sfondo, 0.5)
      Else
         stile_tbase.Riempimento.Tipo = CadDatiTinta.TipoRetino.GradLin
         stile_tbase.Riempimento.GradLinColore0 = Col.MoltiplicaAlpha(col_sfondo, 1)
         stile_tbase.Riempimento.GradLinColore1 = Col.MoltiplicaAlpha(col_sfondo, 0.1)
         stile_tbase.Riempimento.GradLinAngolo = 0
      End If

      ' Pink label style for factors at or below 1 in a checked case. Its text is right-aligned
      ' and placed to the left of the segment end.
      Dim stil_sfondo_testo As New CadStileTesto
      If rel Then
         stil_sfondo_testo = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(18), "Arial")
      Else
         stil_sfondo_testo = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(17), "Arial")
      End If
      stil_sfondo_testo.UsaSfondo = True
      stil_sfondo_testo.UsaBordo = True
      stil_sfondo_testo.TrattoBordo.Spessore = 0.01
      stil_sfondo_testo.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Solido
      stil_sfondo_testo.RiempimentoBordo.Colore = Color.Black
      stil_sfondo_testo.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Solido
      stil_sfondo_testo.RiempimentoSfondo.Colore = Color.FromArgb(255, 255, 155, 155)

      ' Green label style for factors above 1, placed to the right of the segment end.
      Dim style_tok As New CadStileTesto
      If rel Then
         style_tok = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(18), "Arial")
      Else
         style_tok = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(17), "Arial")
      End If
      style_tok.UsaSfondo = True
      style_tok.UsaBordo = True
      style_tok.TrattoBordo.Spessore = 0.01
      style_tok.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Solido
      style_tok.RiempimentoBordo.Colore = Color.Black
      style_tok.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Solido
      style_tok.RiempimentoSfondo.Colore = Color.LightGreen

      ' Grey label style, used for every label when the outcome is Nessuno, whatever the value.
      Dim stl_tok_NO As New CadStileTesto
      If rel Then
         stl_tok_NO = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(18), "Arial")
      Else
         stl_tok_NO = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(17), "Arial")
      End If
      stl_tok_NO.UsaSfondo = True
      stl_tok_NO.UsaBordo = True
      stl_tok_NO.TrattoBordo.Spessore = 0.01
      stl_tok_NO.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Solido
      stl_tok_NO.RiempimentoBordo.Colore = Color.Black
      stl_tok_NO.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Solido
      stl_tok_NO.RiempimentoSfondo.Colore = Color.LightGray

      ' Caption style with a fixed text height of 1. The border colour Black is overwritten by
      ' col_diag two lines below, so col_diag is what shows.
      stl_testo_log = dis.Stili.AggiungiStileTesto(1, "Arial")
      stl_testo_log.UsaSfondo = True
      stl_testo_log.UsaBordo = True
      stl_testo_log.TrattoBordo.Spessore = 0.01
      stl_testo_log.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Solido
      stl_testo_log.RiempimentoBordo.Colore = Color.Black
      stl_testo_log.RiempimentoBordo.Colore = col_diag
      ' The gradient caption background runs vertically (angle 90) from col_sfondo to white.
      If Not tmp_dis_grad Then
         stl_testo_log.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Solido
         stl_testo_log.RiempimentoSfondo.Colore = Col.MoltiplicaAlpha(col_sfondo, 0.5)
      Else
         stl_testo_log.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.GradLin
         stl_testo_log.RiempimentoSfondo.GradLinColore0 = Col.MoltiplicaAlpha(col_sfondo, 1)
         stl_testo_log.RiempimentoSfondo.GradLinColore1 = Color.White
         stl_testo_log.RiempimentoSfondo.GradLinAngolo = 90
      End If


      ' Thin 0.01 line style shared by the frame, each level segment and the filled outline.
      stile_osd = dis.Stili.AggiungiStileTratto(0.01, True)
      stile_osd.Riempimento.Tipo = CadDatiTinta.TipoRetino.Solido
      stile_osd.Riempimento.Colore = Color.DarkGray
      stile_osd.UsaRiempimento = True

      ' xmin and xmax are passed in holding their default zero values, and all scaling below uses
      ' whatever they hold after this call. ris selects the label styles and the caption.
      ris = RisultatiPerCaso(TipoVerificaMuro.AliCAPPressoFlessione, ccas, -1, xmin, xmax)
      ll = 1
      ' Drawing units per unit of factor. Example: opz_larg_grafici = 100, xmin = 0.5 and xmax = 3
      ' give ll = 40. When xmax - xmin is zero or negative, ll stays 1, so no division by zero
      ' occurs.
      If xmax - xmin > 0 Then ll = opz_larg_grafici / (xmax - xmin)
      ' The diagram extends leftwards from Xp, so value xmin maps to XIniz and xmax maps to Xp.
      Dim XIniz As Double = Xp - opz_larg_grafici

      'Delle solecitazioni =  = = = = = = = = = = = = = = = = = = = = = 
      p_ris = New G2dPoligono() ' poligono sollecitazione
      ' The baseline value is 1, the pass threshold, when 1 lies within xmin..xmax. Otherwise it
      ' is the nearer end of the range, which keeps the baseline inside the plot. Example: xmin =
      ' 1.5 and xmax = 4 give xref = 1.5, with the baseline at XIniz. With xmin = 0.5, xmax = 3
      ' and ll = 40, xref stays 1 and the baseline sits at XIniz + 20.
      Dim xref As Double = 1
      If xmax > 1 AndAlso xmin > 1 Then
         xref = xmin
      ElseIf xmax < 1 AndAlso xmin < 1 Then
         xref = xmax
      End If
      stile_retino = dis.Stili.AggiungiStileRetino(False)
      stile_retino.UsaRiempimento = True
      stile_retino.Riempimento.Tipo = CadDatiTinta.TipoRetino.Solido
      stile_retino.Riempimento.Colore = Col.MoltiplicaAlpha(Color.WhiteSmoke, 0.8F)

      ' Frame corners add half of opz_dist_grafici of padding on each side horizontally.
      ' Vertically they add 10 units past the first and last plotted levels, assuming
      ' RIS_quo_elv(0) lies above RIS_quo_elv(RIS_num_elv - 2).
      p1 = New G2dPunto(XIniz - opz_dist_grafici * 0.5, RIS_quo_elv(0) + 10)
      p2 = New G2dPunto(p1.x + opz_larg_grafici + opz_dist_grafici, RIS_quo_elv(RIS_num_elv - 2) - 10)

      Dim p As New G2dPoligono(5)
      p.Vertice(0) = p1 : p.Vertice(1) = New G2dPunto(p2.x, p1.y) : p.Vertice(2) = p2 : p.Vertice(3) = New G2dPunto(p1.x, p2.y) : p.Vertice(4) = p.Vertice(0)
      ' Translucent backdrop with a red border, added before the diagram so the segments and
      ' labels sit on top of it.
      dis.AggiungiPoligono(p, , Color.Red, stile_osd.Indice, stile_retino.Indice)


      ' Levels 0 through RIS_num_elv - 2 are plotted, and p3 is the baseline point at each level's
      ' elevation.
      For i As Int32 = 0 To RIS_num_elv - 2
         p3 = New G2dPunto(XIniz + (xref - xmin) * ll, RIS_quo_elv(i))
         ' Level 0 carries no factor of its own. It is pinned to xmax when the level-1 factor is
         ' zero or positive, and to xmin otherwise, so the outline starts at one end of the range.
         If i = 0 Then
            If RIS_sol_Ali_Mom_FS(1, ccas) >= 0 Then
               soll = xmax
            Else
               soll = xmin
            End If
         Else
            ' Factors are clamped to -100..100 before plotting and labelling, so a factor of 250
            ' plots and prints as 100.
            If RIS_sol_Ali_Mom_FS(i, ccas) > 100 Then
               soll = 100
            ElseIf RIS_sol_Ali_Mom_FS(i, ccas) < -100 Then
               soll = -100
            Else
               soll = RIS_sol_Ali_Mom_FS(i, ccas)
            End If
         End If
         p4 = New G2dPunto(XIniz + (soll - xmin) * ll, RIS_quo_elv(i))
         ' The outline starts and ends on the baseline: the first p3 is at level 0 and the last p3
         ' at the final level. The polygon therefore closes along the vertical baseline, and its
         ' fill covers the area between the baseline and the values.
         If i = 0 Then p_ris.Aggiungi(p3)
         p_ris.Aggiungi(p4)
         If i = (RIS_num_elv - 2) Then p_ris.Aggiungi(p3)

         dis.AggiungiSegmento(p3, p4, , Color.FromArgb(255, 255, 180, 20), stile_osd.Indice)

         ' Labels are written for every level except the first, since level 0 holds only the range
         ' end set above.
         If i < (RIS_num_elv - 1) And i > 0 Then
            If ris = RisultatoVerificaMuro.Nessuno Then
               dis.AggiungiTesto(p4.Traslato(5, 0), Math.Round(soll, 1).ToString, Nothing, New Allineamento(AllinOriz.Sinistra), , Color.Black, stl_tok_NO.Indice)
            Else
               ' The colour test uses the unclamped factor, while the text shows the rounded
               ' clamped value. For example, 0.96 prints as 1 but still gets the pink style.
               If RIS_sol_Ali_Mom_FS(i, ccas) > 1 Then
                  dis.AggiungiTesto(p4.Traslato(5, 0), Math.Round(soll, 1).ToString, Nothing, New Allineamento(AllinOriz.Sinistra), , Color.Black, style_tok.Indice)
               Else
                  dis.AggiungiTesto(p4.Traslato(-5, 0), Math.Round(soll, 1).ToString, Nothing, New Allineamento(AllinOriz.Destra), , Color.Black, stil_sfondo_testo.Indice)
               End If
            End If
         End If
      Next
      ' The outline is added after the loop, once all its points have been collected.
      dis.AggiungiPoligono(p_ris, , Color.FromArgb(255, 255, 180, 20), stile_osd.Indice, stile_tbase.Indice)


      ' The caption box spans the frame width at p1 with height 30, and lin_txt_ picks Italian,
      ' English or French text by lc. The status dot at p1 offset (10, 15) is a black ring of
      ' radius 8 filled by a radius-7 circle: green for Superata, red for NonSuperata and grey
      ' otherwise.
      Select Case ris
         Case RisultatoVerificaMuro.Superata
            dis.AggiungiCasellaTesto(p1, p2.x - p1.x, 30, lin_txt_("- FS ali pref.- [flessione]" & vbCrLf & " Verificato", "- SF flange - [bending]" & vbCrLf & " Satisfactory", "- CS semelle - [moment]" & vbCrLf & " Vérifié", lc), , , Cad.MCAdattamento.NoWrappingSforaXIncrementi, MarginiRett.Uguali(2), , Color.Black, stl_testo_log.Indice)
            dis.AggiungiCerchio(p1.Traslato(10, 15), 8, , Color.Black)
            dis.AggiungiCerchio(p1.Traslato(10, 15), 7, , Color.LightGreen)
         Case RisultatoVerificaMuro.NonSuperata
            dis.AggiungiCasellaTesto(p1, p2.x - p1.x, 30, lin_txt_("- FS ali pref.- [flessione]" & vbCrLf & " NON Verificato", "- SF flange - [bending]" & vbCrLf & " Failure", "- CS semelle - [moment]" & vbCrLf & " PAS vérifié", lc), , , Cad.MCAdattamento.NoWrappingSforaXIncrementi, MarginiRett.Uguali(2), , Color.Black, stl_testo_log.Indice)
            dis.AggiungiCerchio(p1.Traslato(10, 15), 8, , Color.Black)
            dis.AggiungiCerchio(p1.Traslato(10, 15), 7, , Color.Red)
         Case Else
            dis.AggiungiCasellaTesto(p1, p2.x - p1.x, 30, lin_txt_("- FS ali pref.- [flessione]" & vbCrLf & "- - -", "- SF flange - [bending]" & vbCrLf & "- - -", "- CS semelle - [moment]" & vbCrLf & "- - -", lc), , , Cad.MCAdattamento.NoWrappingSforaXIncrementi, MarginiRett.Uguali(2), , Color.Black, stl_testo_log.Indice)
            dis.AggiungiCerchio(p1.Traslato(10, 15), 8, , Color.Black)
            dis.AggiungiCerchio(p1.Traslato(10, 15), 7, , Color.LightGray)
      End Select
   End Sub

   ''' <summary>
   ''' Shear variant with the same layout and rules as the bending routine. It reads
   ''' RIS_sol_Ali_Tag_FS, the AliCAPTaglio outcome and the colours ParColor(23) and (24), and its
   ''' captions name shear.
   ''' </summary>
   Public Sub DisegnaSollecitazioni_elv_ali_Tag_FS(ByVal dis As ICadDisegno, ByVal ccas As Int32, ByVal Xp As Double, ByVal lc As String, Optional ByVal rel As Boolean = False)
      Dim p1 As New G2dPunto
      Dim xmin, xmax As Double
      Dim ris As RisultatoVerificaMuro
      Dim p2 As G2dPunto
      Dim col_sfondo As Color
      Dim ll As Double
      Dim p3, p4 As G2dPunto
      Dim p_ris As G2dPoligono
      Dim col_diag As Color
      Dim soll As Double
      Dim stile_retino As CadStileRetino
      Dim stl_testo_log As CadStileTesto
      Dim stile_osd As CadStileTratto

      col_sfondo = g_dp.ParGlo(0).ParColor(23)
      col_diag = g_dp.ParGlo(0).ParColor(24)

      Dim stile_tbase As CadStileRetino
      stile_tbase = dis.Stili.AggiungiStileRetino(False)
      stile_tbase.UsaRiempimento = True
      If Not tmp_dis_grad Then
         stile_tbase.Riempimento.Tipo = CadDatiTinta.TipoRetino.Solido
         stile_tbase.Riempimento.Colore = Col.MoltiplicaAlpha(col_sfondo, 0.5)
      Else
         stile_tbase.Riempimento.Tipo = CadDatiTinta.TipoRetino.GradLin
         stile_tbase.Riempimento.GradLinColore0 = Col.MoltiplicaAlpha(col_sfondo, 1)
         stile_tbase.Riempimento.GradLinColore1 = Col.MoltiplicaAlpha(col_sfondo, 0.1)
         stile_tbase.Riempimento.GradLinAngolo = 0
      End If

      Dim stil_sfondo_testo As New CadStileTesto
      If rel Then
         stil_sfondo_testo = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(18), "Arial")
      Else
         stil_sfondo_testo = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(17), "Arial")
      End If
      stil_sfondo_testo.UsaSfondo = True
      stil_sfondo_testo.UsaBordo = True
      stil_sfondo_testo.TrattoBordo.Spessore = 0.01
      stil_sfondo_testo.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Solido
      stil_sfondo_testo.RiempimentoBordo.Colore = Color.Black
      stil_sfondo_testo.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Solido
      stil_sfondo_testo.RiempimentoSfondo.Colore = Color.FromArgb(255, 255, 155, 155)

      Dim style_tok As New CadStileTesto
      If rel Then
         style_tok = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(18), "Arial")
      Else
         style_tok = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(17), "Arial")
      End If
      style_tok.UsaSfondo = True
      style_tok.UsaBordo = True
      style_tok.TrattoBordo.Spessore = 0.01
      style_tok.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Solido
      style_tok.RiempimentoBordo.Colore = Color.Black
      style_tok.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Solido
      style_tok.RiempimentoSfondo.Colore = Color.LightGreen

      Dim stl_tok_NO As New CadStileTesto
      If rel Then
         stl_tok_NO = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(18), "Arial")
      Else
         stl_tok_NO = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(17), "Arial")
      End If
      stl_tok_NO.UsaSfondo = True
      stl_tok_NO.UsaBordo = True
      stl_tok_NO.TrattoBordo.Spessore = 0.01
      stl_tok_NO.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Solido
      stl_tok_NO.RiempimentoBordo.Colore = Color.Black
      stl_tok_NO.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Solido
      stl_tok_NO.RiempimentoSfondo.Colore = Color.LightGray

      stl_testo_log = dis.Stili.AggiungiStileTesto(1, "Arial")
      stl_testo_log.UsaSfondo = True
      stl_testo_log.UsaBordo = True
      stl_testo_log.TrattoBordo.Spessore = 0.01
      stl_testo_log.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Solido
      stl_testo_log.RiempimentoBordo.Colore = Color.Black
      stl_testo_log.RiempimentoBordo.Colore = col_diag
      If Not tmp_dis_grad Then
         stl_testo_log.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Solido
         stl_testo_log.RiempimentoSfondo.Colore = Col.MoltiplicaAlpha(col_sfondo, 0.5)
      Else
         stl_testo_log.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.GradLin
         stl_testo_log.RiempimentoSfondo.GradLinColore0 = Col.MoltiplicaAlpha(col_sfondo, 1)
         stl_testo_log.RiempimentoSfondo.GradLinColore1 = Color.White
         stl_testo_log.RiempimentoSfondo.GradLinAngolo = 90
      End If


      stile_osd = dis.Stili.AggiungiStileTratto(0.01, True)
      stile_osd.Riempimento.Tipo = CadDatiTinta.TipoRetino.Solido
      stile_osd.Riempimento.Colore = Color.DarkGray
      stile_osd.UsaRiempimento = True

      ' Shear check outcome. Its xmin..xmax sets the scale exactly as in the bending routine.
      ris = RisultatiPerCaso(TipoVerificaMuro.AliCAPTaglio, ccas, -1, xmin, xmax)
      ll = 1
      If xmax - xmin > 0 Then ll = opz_larg_grafici / (xmax - xmin)
      Dim XIniz As Double = Xp - opz_larg_grafici

      'Delle solecitazioni =  = = = = = = = = = = = = = = = = = = = = = 
      p_ris = New G2dPoligono() ' poligono sollecitazione
      Dim xref As Double = 1
      If xmax > 1 AndAlso xmin > 1 Then
         xref = xmin
      ElseIf xmax < 1 AndAlso xmin < 1 Then
         xref = xmax
      End If
      stile_retino = dis.Stili.AggiungiStileRetino(False)
      stile_retino.UsaRiempimento = True
      stile_retino.Riempimento.Tipo = CadDatiTinta.TipoRetino.Solido
      stile_retino.Riempimento.Colore = Col.MoltiplicaAlpha(Color.WhiteSmoke, 0.8F)

      p1 = New G2dPunto(XIniz - opz_dist_grafici * 0.5, RIS_quo_elv(0) + 10)
      p2 = New G2dPunto(p1.x + opz_larg_grafici + opz_dist_grafici, RIS_quo_elv(RIS_num_elv - 2) - 10)

      Dim p As New G2dPoligono(5)
      p.Vertice(0) = p1 : p.Vertice(1) = New G2dPunto(p2.x, p1.y) : p.Vertice(2) = p2 : p.Vertice(3) = New G2dPunto(p1.x, p2.y) : p.Vertice(4) = p.Vertice(0)
      dis.AggiungiPoligono(p, , Color.Red, stile_osd.Indice, stile_retino.Indice)


      For i As Int32 = 0 To RIS_num_elv - 2
         p3 = New G2dPunto(XIniz + (xref - xmin) * ll, RIS_quo_elv(i))
         If i = 0 Then
            ' As in bending, level 0 takes a range end chosen by the sign of the level-1 factor,
            ' not its own value.
            If RIS_sol_Ali_Tag_FS(1, ccas) >= 0 Then
               soll = xmax
            Else
               soll = xmin
            End If
         Else
            If RIS_sol_Ali_Tag_FS(i, ccas) > 100 Then
               soll = 100
            ElseIf RIS_sol_Ali_Tag_FS(i, ccas) < -100 Then
               soll = -100
            Else
               soll = RIS_sol_Ali_Tag_FS(i, ccas)
            End If
         End If
         p4 = New G2dPunto(XIniz + (soll - xmin) * ll, RIS_quo_elv(i))
         If i = 0 Then p_ris.Aggiungi(p3)
         p_ris.Aggiungi(p4)
         If i = (RIS_num_elv - 2) Then p_ris.Aggiungi(p3)

         dis.AggiungiSegmento(p3, p4, , Color.FromArgb(255, 255, 180, 20), stile_osd.Indice)

         If i < (RIS_num_elv - 1) And i > 0 Then
            If ris = RisultatoVerificaMuro.Nessuno Then
               dis.AggiungiTesto(p4.Traslato(5, 0), Math.Round(soll, 1).ToString, Nothing, New Allineamento(AllinOriz.Sinistra), , Color.Black, stl_tok_NO.Indice)
            Else
               ' Green versus pink is again decided by comparing the unclamped shear factor
               ' against 1.
               If RIS_sol_Ali_Tag_FS(i, ccas) > 1 Then
                  dis.AggiungiTesto(p4.Traslato(5, 0), Math.Round(soll, 1).ToString, Nothing, New Allineamento(AllinOriz.Sinistra), , Color.Black, style_tok.Indice)
               Else
                  dis.AggiungiTesto(p4.Traslato(-5, 0), Math.Round(soll, 1).ToString, Nothing, New Allineamento(AllinOriz.Destra), , Color.Black, stil_sfondo_testo.Indice)
               End If
            End If
         End If
      Next
      dis.AggiungiPoligono(p_ris, , Color.FromArgb(255, 255, 180, 20), stile_osd.Indice, stile_tbase.Indice)


      ' Same status dot colours as in bending; only the caption wording differs.
      Select Case ris
         Case RisultatoVerificaMuro.Superata
            dis.AggiungiCasellaTesto(p1, p2.x - p1.x, 30, lin_txt_("- FS ali pref. - [taglio]" & vbCrLf & " Verificato", "- SF flange - [shear]" & vbCrLf & " Satisfactory", "- CS semelle - [ef.tranchant]" & vbCrLf & " Vérifié", lc), , , Cad.MCAdattamento.NoWrappingSforaXIncrementi, MarginiRett.Uguali(2), , Color.Black, stl_testo_log.Indice)
            dis.AggiungiCerchio(p1.Traslato(10, 15), 8, , Color.Black)
            dis.AggiungiCerchio(p1.Traslato(10, 15), 7, , Color.LightGreen)
         Case RisultatoVerificaMuro.NonSuperata
            dis.AggiungiCasellaTesto(p1, p2.x - p1.x, 30, lin_txt_("- FS ali pref. - [taglio]" & vbCrLf & " NON Verificato", "- SF flange - [shear]" & vbCrLf & " Failure", "- CS semelle - [ef.tranchant]" & vbCrLf & " PAS vérifié", lc), , , Cad.MCAdattamento.NoWrappingSforaXIncrementi, MarginiRett.Uguali(2), , Color.Black, stl_testo_log.Indice)
            dis.AggiungiCerchio(p1.Traslato(10, 15), 8, , Color.Black)
            dis.AggiungiCerchio(p1.Traslato(10, 15), 7, , Color.Red)
         Case Else
            dis.AggiungiCasellaTesto(p1, p2.x - p1.x, 30, lin_txt_("- FS ali pref. - [taglio]" & vbCrLf & "- - -", "- SF flange - [shear]" & vbCrLf & "- - -", "- CS semelle - [ef.tranchant]" & vbCrLf & "- - -", lc), , , Cad.MCAdattamento.NoWrappingSforaXIncrementi, MarginiRett.Uguali(2), , Color.Black, stl_testo_log.Indice)
            dis.AggiungiCerchio(p1.Traslato(10, 15), 8, , Color.Black)
            dis.AggiungiCerchio(p1.Traslato(10, 15), 7, , Color.LightGray)
      End Select
   End Sub

End Module
