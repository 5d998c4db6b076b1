' Draws annotations into a CAD drawing: a title box over a pile's stress charts, and, for each
' tieback, a coloured status heading above a text panel that gives effective length, warnings and
' limit versus applied pull. Both routines read input arrays (ESG1_*), result arrays (RIS_*) and
' display settings from g_dp. They write only through the ICadDisegno passed in: first they
' register a text style, then they add text boxes that refer to it by its Indice. Option Compare
' Text makes the lc = "en" tests below case-insensitive, so "EN" also selects English.
Option Compare Text
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports MideVan.G2d
Imports MideVan.UMis
Imports MideVan.UMisConvenzioni
Imports MideVan.Cad
Imports MideVan

Partial Module Disegni

    ''' <summary>
    ''' Sizes a title box to the total width of the charts drawn side by side for pile ipal. The box
    ''' spans Xp - width + 25 to Xp + 25, so its right edge always sits 25 units past Xp.
    ''' </summary>
    Public Sub DisegnaSollecitazioni_pal_titolo(ByVal dis As ICadDisegno, ByVal ipal As Integer, ByVal Xp As Double, ByVal p_M As Boolean, ByVal p_T As Boolean, ByVal p_N As Boolean, ByVal p_fs_mom As Boolean, ByVal p_fs_tag As Boolean)

        ' estensione
        Dim l_lngDis As Double = 0
        ' Each enabled chart adds one chart width plus one gap. With M, T and N on, a width of 100
        ' and a gap of 20, the span is 3 × 120 = 360.
        If p_M = True Then l_lngDis = l_lngDis + opz_larg_grafici + opz_dist_grafici
        If p_T = True Then l_lngDis = l_lngDis + opz_larg_grafici + opz_dist_grafici
        If p_N = True Then l_lngDis = l_lngDis + opz_larg_grafici + opz_dist_grafici
        ' For micropiles only the moment safety-factor chart counts, and p_fs_tag adds nothing.
        ' Other pile types count both safety-factor charts.
        If ESG1_pali_tipo(ipal) = Tipo_Palo.micropalo Then
            If p_fs_mom = True Then l_lngDis = l_lngDis + opz_larg_grafici + opz_dist_grafici
        Else
            If p_fs_mom = True Then l_lngDis = l_lngDis + opz_larg_grafici + opz_dist_grafici
            If p_fs_tag = True Then l_lngDis = l_lngDis + opz_larg_grafici + opz_dist_grafici
        End If

        ' controllo
        If l_lngDis <= 0 Then Return

        ' Reached only when at least one chart is enabled. The background is based on the terrain
        ' colour and the border on the fondalino colour, both from the first global parameter set.
        Dim l_colAt As Color = g_dp.ParGlo(0).ParColor(ParColGlo.terreno)
        Dim l_colAtBordo As Color = g_dp.ParGlo(0).ParColor(ParColGlo.fondalino)

        'Stile stile testo
        Dim losTesto As CadStileTesto = dis.Stili.AggiungiStileTesto(1, "Arial", True)
        losTesto.UsaSfondo = True
        losTesto.UsaBordo = True
        losTesto.TrattoBordo.Spessore = 0.01
        losTesto.RiempimentoBordo.Tipo = 0
        losTesto.RiempimentoBordo.Colore = Color.Black
        losTesto.RiempimentoBordo.Colore = l_colAtBordo
        ' A flat fill uses the terrain colour at half alpha. The gradient variant runs from the
        ' full terrain colour to white at 90 degrees.
        If tmp_dis_grad = False Then
            losTesto.RiempimentoSfondo.Tipo = 0
            losTesto.RiempimentoSfondo.Colore = Col.MoltiplicaAlpha(l_colAt, 0.5)
        Else
            losTesto.RiempimentoSfondo.Tipo = 2
            losTesto.RiempimentoSfondo.GradLinColore0 = Col.MoltiplicaAlpha(l_colAt, 1)
            losTesto.RiempimentoSfondo.GradLinColore1 = Color.White
            losTesto.RiempimentoSfondo.GradLinAngolo = 90
        End If
        ' The title needs the pile's stored result elevations, and with none no box is drawn. The
        ' box is 30 high, 70 below the last stored elevation, and labels the pile 1-based, so ipal
        ' 0 reads "- Palo 1 -" in Italian.
        If RIS_num_pal(ipal) > 0 Then
            Dim Ycpm As Double = RIS_quo_pal(ipal, RIS_num_pal(ipal) - 1) - 70
            dis.AggiungiCasellaTesto(New G2dPunto(Xp - l_lngDis + 25, Ycpm), l_lngDis, 30, lin_txt_("- Palo ", "- Pile ", "- Pieu ", g_dp.CodiceLingua) & (ipal + 1).ToString & " -", 0, New G2d.Allineamento(AllinOriz.Centro, AllinVert.Centro), MCAdattamento.PreservaAltezza, G2d.MarginiRett.Uguali(2), "", Color.Black, losTesto.Indice)
        End If
    End Sub

    ''' <summary>
    ''' For every tieback, builds a heading and a multi-line panel for load case ccas in language
    ''' lc, then places both left of the tieback head. With v_mod set, the panel also shows values
    ''' per calculation module before the per-tieback values.
    ''' </summary>
    Public Sub DisegnaSollecitazioni_tir(ByVal dis As ICadDisegno, ByVal ccas As Integer, ByVal lc As String, Optional ByVal v_mod As Boolean = False)

        ' tolleranza per tiro in eccesso
        Const l_dbl_tol_eccesso_tiro As Double = 0.2

        ' controlli
        If ESG1_tirt_si = False Then Exit Sub

        For p As Integer = 0 To ESG1_tirt_num - 1
            ' The head point sits at the tieback's elevation, with x taken from CalcolaXprfV for
            ' that y. All boxes for this tieback are positioned relative to it.
            Dim tira_pt As New G2dPunto : tira_pt.y = ESG1_tirt_z(p)
            tira_pt.x = CalcolaXprfV(tira_pt.y)
            Dim sd_pt As New G2dPunto, sd_pt_ As G2dPunto
            ' The free-length end and the full-length end are first laid out horizontally from the
            ' head. Each is then rotated about the head by the inclination, negated and converted
            ' from degrees to radians.
            sd_pt_ = tira_pt.Traslato(ESG1_tirt_Llib(p) + ESG1_tirt_Lsig(p), 0)
            sd_pt = tira_pt.Traslato(ESG1_tirt_Llib(p), 0)
            Dim vsd_pt As G2dVettore
            vsd_pt = New G2dVettore(tira_pt, sd_pt_)
            vsd_pt.Ruota((-ESG1_tirt_incl(p)) * Math.PI / 180)
            sd_pt_ = tira_pt.Traslato(vsd_pt)
            vsd_pt = New G2dVettore(tira_pt, sd_pt)
            vsd_pt.Ruota((-ESG1_tirt_incl(p)) * Math.PI / 180)
            sd_pt = tira_pt.Traslato(vsd_pt)

            Dim ris_acc As RisultatoVerificaMuro
            Dim ris_acc_fs As Double
            Dim ris_acc_val As Double
            Dim ris_blb As RisultatoVerificaMuro
            Dim ris_blb_fs As Double
            Dim ris_blb_val As Double
            ' Outcomes for the steel check and the grout-bond check of tieback p under case ccas,
            ' together with their safety factors and values.
            ris_acc = RisultatiPerCaso(TipoVerificaMuro.TiranteAcciaio, ccas, p, ris_acc_fs, ris_acc_val)
            ris_blb = RisultatiPerCaso(TipoVerificaMuro.TiranteBulbo, ccas, p, ris_blb_fs, ris_blb_val)

            ' The displayed fs is the governing one. If both checks ran, the smaller is used, so
            ' bond 1.8 and steel 1.3 gives 1.3. If only one ran, its fs is used; if neither ran,
            ' fs stays 1.
            Dim fs_val As Double = 1
            If ris_blb <> RisultatoVerificaMuro.Nessuno Then
                If ris_acc <> RisultatoVerificaMuro.Nessuno Then
                    fs_val = Math.Min(ris_blb_fs, ris_acc_fs)
                Else
                    fs_val = ris_blb_fs
                End If
            ElseIf ris_acc <> RisultatoVerificaMuro.Nessuno Then
                fs_val = ris_acc_fs
            Else
                fs_val = 1
            End If

            ' The combined outcome decides the heading text and colour below.
            Dim ris_acc_ris_bl As RisultatoVerificaMuro = CombinaTipoRisultati(ris_acc, ris_blb)


            Dim blb_lbl As String = String.Empty
            If lc = "en" Then
                blb_lbl = "- effective length (grout bond)    = " & g_dp.UnitaMisura.TestoMisura(RIS_Tir_lef(p, ccas), Tipologia.lunghezza, OpzTesto.Predefinito) & vbCrLf
                ' A RIS_def_Ori value above the 0.2 tolerance adds an oversize line, and a
                ' negative axial force adds a compression line. Both can appear together.
                If RIS_def_Ori(FEM_pTir(p), ccas) > l_dbl_tol_eccesso_tiro Then blb_lbl &= "Tieback OVERSIZED!" & vbCrLf
                If RIS_Tir_nor(p, ccas) < 0 Then blb_lbl &= "Tieback IN COMPRESSION!(check the model of the soil)" & vbCrLf
            Else
                blb_lbl = "- lung. effettiva (bulbo)    = " & g_dp.UnitaMisura.TestoMisura(RIS_Tir_lef(p, ccas), Tipologia.lunghezza, OpzTesto.Predefinito) & vbCrLf
                If RIS_def_Ori(FEM_pTir(p), ccas) > l_dbl_tol_eccesso_tiro Then blb_lbl &= "Tirante SOVRADIMENSIONATO!" & vbCrLf
                If RIS_Tir_nor(p, ccas) < 0 Then blb_lbl &= "Tirante COMPRESSO!(controllare modello terreno)" & vbCrLf
            End If

            ' The steel stress limit comes from the EC material set when EC is the code in use,
            ' otherwise from the NTC set.
            Dim l_sig_ten As Double = 0
            If NOR_nor = NormativaUsata.EC Then
                l_sig_ten = MAT1_EC_tirt_Tmax_usato
            Else
                l_sig_ten = MAT1_NTC_tirt_Tmax_usato
            End If

            If v_mod = True Then

                ' Per-module figures scale by module width over tieback spacing. Bond and steel
                ' limits are per tieback and get multiplied by ESG1_intmod_val / ESG1_tirt_dst_T,
                ' while RIS_Tir_nor is shown as is. A module of 1 with spacing 2.5 turns a 100
                ' bond limit into 40.
                Dim tir_ten_lim_strut As String = g_dp.UnitaMisura.TestoNumero(RIS_Tir_tma(p, ccas) * ESG1_intmod_val / ESG1_tirt_dst_T(p), Tipologia.carico_allineato, OpzTesto.Predefinito.OpzioniNumero)
                Dim tir_ten_lim_acc As String = g_dp.UnitaMisura.TestoNumero(ESG1_tirt_Area(p) * l_sig_ten * ESG1_intmod_val / ESG1_tirt_dst_T(p), Tipologia.carico_allineato, OpzTesto.Predefinito.OpzioniNumero)
                Dim tir_ten_app As String = g_dp.UnitaMisura.TestoNumero(RIS_Tir_nor(p, ccas), Tipologia.carico_allineato, OpzTesto.Predefinito.OpzioniNumero)


                Dim tir_ten_lim_raf_blb As String = g_dp.UnitaMisura.TestoNumero(RIS_Tir_tma(p, ccas), Tipologia.carico_allineato, OpzTesto.Predefinito.OpzioniNumero)
                Dim tir_ten_lim_raf_acc As String = g_dp.UnitaMisura.TestoNumero(ESG1_tirt_Area(p) * l_sig_ten, Tipologia.carico_allineato, OpzTesto.Predefinito.OpzioniNumero)
                ' Per-tieback figures reverse the scaling on the applied force. The same module of
                ' 1 and spacing 2.5 turn a module force of 40 into 100 per tieback.
                Dim tir_ten_app_raf As String = g_dp.UnitaMisura.TestoNumero(RIS_Tir_nor(p, ccas) * ESG1_tirt_dst_T(p) / ESG1_intmod_val, Tipologia.carico_allineato, OpzTesto.Predefinito.OpzioniNumero)

                ' Unit symbol for aligned loads, appended to each label so that numbers and units
                ' stay in the active unit system.
                Dim tir_umis As String = g_dp.UnitaMisura.TestoSimbolo(Tipologia.carico_allineato, OpzTesto.Predefinito.OpzioniSimbolo)

                If lc = "en" Then
                    blb_lbl = blb_lbl & _
                              "----------------------------------------------------" & vbCrLf & ">> Values refer to a single module: " & vbCrLf & _
                              "- pullout resistance (grout bond)" & tir_umis & " = " & tir_ten_lim_strut & vbCrLf & _
                              "- allowable tension  (steel)     " & tir_umis & " = " & tir_ten_lim_acc & vbCrLf & _
                              "- applied tension    (tieback)   " & tir_umis & " = " & tir_ten_app & vbCrLf & _
                              "----------------------------------------------------" & vbCrLf & ">> Values refer to a single Tieback: " & vbCrLf & _
                              "- pullout resistance (grout bond)" & tir_umis & " = " & tir_ten_lim_raf_blb & vbCrLf & _
                              "- allowable tension  (steel)     " & tir_umis & " = " & tir_ten_lim_raf_acc & vbCrLf & _
                              "- applied tension    (tieback)   " & tir_umis & " = " & tir_ten_app_raf
                Else
                    blb_lbl = blb_lbl & _
                              "----------------------------------------------------" & vbCrLf & ">> Valori riferiti a modulo di calcolo: " & vbCrLf & _
                              "- tiro limite    (bulbo)  " & tir_umis & " = " & tir_ten_lim_strut & vbCrLf & _
                              "- tiro limite    (acciaio)" & tir_umis & " = " & tir_ten_lim_acc & vbCrLf & _
                              "- tiro applicato (tirante)" & tir_umis & " = " & tir_ten_app & vbCrLf & _
                              "----------------------------------------------------" & vbCrLf & ">> Valori riferiti al singolo Tirante: " & vbCrLf & _
                              "- tiro limite    (bulbo)  " & tir_umis & " = " & tir_ten_lim_raf_blb & vbCrLf & _
                              "- tiro limite    (acciaio)" & tir_umis & " = " & tir_ten_lim_raf_acc & vbCrLf & _
                              "- tiro applicato (tirante)" & tir_umis & " = " & tir_ten_app_raf

                End If

            Else

                ' Same per-tieback values as the v_mod branch, without the per-module block, so
                ' the panel is shorter.
                Dim tir_ten_lim_raf_blb As String = g_dp.UnitaMisura.TestoNumero(RIS_Tir_tma(p, ccas), Tipologia.carico_allineato, OpzTesto.Predefinito.OpzioniNumero)
                Dim tir_ten_lim_raf_acc As String = g_dp.UnitaMisura.TestoNumero(ESG1_tirt_Area(p) * l_sig_ten, Tipologia.carico_allineato, OpzTesto.Predefinito.OpzioniNumero)
                Dim tir_ten_app_raf As String = g_dp.UnitaMisura.TestoNumero(RIS_Tir_nor(p, ccas) * ESG1_tirt_dst_T(p) / ESG1_intmod_val, Tipologia.carico_allineato, OpzTesto.Predefinito.OpzioniNumero)
                Dim tir_umis As String = g_dp.UnitaMisura.TestoSimbolo(Tipologia.carico_allineato, OpzTesto.Predefinito.OpzioniSimbolo)

                If lc = "en" Then
                    blb_lbl = blb_lbl & _
                              "----------------------------------------------------" & vbCrLf & ">> Values refer to a single Tieback: " & vbCrLf & _
                              "- pullout resistance (grout bond)" & tir_umis & " = " & tir_ten_lim_raf_blb & vbCrLf & _
                              "- allowable tension  (steel)     " & tir_umis & " = " & tir_ten_lim_raf_acc & vbCrLf & _
                              "- applied tension    (tieback)   " & tir_umis & " = " & tir_ten_app_raf
                Else
                    blb_lbl = blb_lbl & _
                              "----------------------------------------------------" & vbCrLf & ">> Valori riferiti al singolo Tirante: " & vbCrLf & _
                              "- tiro limite    (bulbo)  " & tir_umis & " = " & tir_ten_lim_raf_blb & vbCrLf & _
                              "- tiro limite    (acciaio)" & tir_umis & " = " & tir_ten_lim_raf_acc & vbCrLf & _
                              "- tiro applicato (tirante)" & tir_umis & " = " & tir_ten_app_raf
                End If
            End If

            ' tieback pullout SLE and allowable tension steel SLE, verification

            Dim txt_tie As CadStileTesto = New CadStileTesto
            ' Stile Testo
            txt_tie = dis.Stili.AggiungiStileTesto(0.5, "Arial", True)
            ' Panel body style: 0.5-high text on white smoke with a thin black border. This style
            ' and the heading style are registered anew on each pass of the loop.
            txt_tie.UsaSfondo = True
            txt_tie.UsaBordo = True
            txt_tie.TrattoBordo.Spessore = 0.01
            txt_tie.RiempimentoBordo.Tipo = 0
            txt_tie.RiempimentoBordo.Colore = Color.Black
            txt_tie.RiempimentoSfondo.Colore = Color.WhiteSmoke

            Dim pos_msg As CadStileTesto = New CadStileTesto
            ' Stile Testo
            pos_msg = dis.Stili.AggiungiStileTesto(0.8, "Arial", True)
            ' Heading style: 0.8-high text with a green border, on light blue or on a
            ' light-blue-to-white gradient depending on tmp_dis_grad.
            pos_msg.UsaSfondo = True
            pos_msg.UsaBordo = True
            pos_msg.TrattoBordo.Spessore = 0.01
            pos_msg.RiempimentoBordo.Tipo = 0
            pos_msg.RiempimentoBordo.Colore = Color.Green
            If tmp_dis_grad = False Then
                pos_msg.RiempimentoSfondo.Tipo = 0
                pos_msg.RiempimentoSfondo.Colore = Color.LightBlue
            Else
                pos_msg.RiempimentoSfondo.Tipo = 2
                pos_msg.RiempimentoSfondo.GradLinColore0 = Color.LightBlue
                pos_msg.RiempimentoSfondo.GradLinColore1 = Color.White
                pos_msg.RiempimentoSfondo.GradLinAngolo = 90
            End If

            Dim msg As String = " "
            Dim l_col_msg As Color
            ' Passed gives green text with fs to two decimals, failed gives red text with fs, and
            ' any other outcome gives black text with no fs.
            Select Case ris_acc_ris_bl
                Case RisultatoVerificaMuro.Superata
                    If lc = "en" Then
                        msg = String.Format("Tieback {0} (Satisfactory: fs={1:N2})", p + 1, fs_val)
                    Else
                        msg = String.Format("Tirante {0} (Verificato: fs={1:N2})", p + 1, fs_val)
                    End If
                    l_col_msg = Color.Green
                Case RisultatoVerificaMuro.NonSuperata
                    If lc = "en" Then
                        msg = String.Format("Tieback {0} (Failure: fs={1:N2})", p + 1, fs_val)
                    Else
                        msg = String.Format("Tirante {0} (Non Verificato: fs={1:N2})", p + 1, fs_val)
                    End If
                    l_col_msg = Color.Red
                Case Else
                    If lc = "en" Then
                        msg = String.Format("Tieback {0}", p + 1)
                    Else
                        msg = String.Format("Tirante {0}", p + 1)
                    End If
                    l_col_msg = Color.Black
            End Select
            ' If the tieback did not fail but is oversized or in compression, the colour becomes
            ' orange, even for an outcome with no check result. A failed tieback keeps red.
            If ris_acc_ris_bl <> RisultatoVerificaMuro.NonSuperata And (RIS_def_Ori(FEM_pTir(p), ccas) > l_dbl_tol_eccesso_tiro Or RIS_Tir_nor(p, ccas) < 0) Then l_col_msg = Color.Orange

            ' Headings are 15 high and panels 100 wide, both offset 110 to the left of the head.
            ' The panel height depends only on v_mod and the oversize test, and each y offset is
            ' half that height: 39/78 and 34/68 with module values, 24/48 and 19/38 without them.
            If v_mod = True Then

                ' The oversize line adds 10 units to the panel, so the heading and panel move
                ' apart by 5 each.
                If RIS_def_Ori(FEM_pTir(p), ccas) > l_dbl_tol_eccesso_tiro Then

                    dis.AggiungiCasellaTesto(tira_pt.Traslato(-110, 39), 100, 15, msg, 0, New G2d.Allineamento(AllinOriz.Centro, AllinVert.Centro), MCAdattamento.PreservaAltezza, G2d.MarginiRett.Uguali(2), "", l_col_msg, pos_msg.Indice)
                    dis.AggiungiCasellaTesto(tira_pt.Traslato(-110, -39), 100, 78, blb_lbl, 0, New G2d.Allineamento(AllinOriz.Sinistra, AllinVert.Centro), MCAdattamento.PreservaAltezza, G2d.MarginiRett.Uguali(2), "", l_col_msg, txt_tie.Indice)

                Else
                    dis.AggiungiCasellaTesto(tira_pt.Traslato(-110, 34), 100, 15, msg, 0, New G2d.Allineamento(AllinOriz.Centro, AllinVert.Centro), MCAdattamento.PreservaAltezza, G2d.MarginiRett.Uguali(2), "", l_col_msg, pos_msg.Indice)
                    dis.AggiungiCasellaTesto(tira_pt.Traslato(-110, -34), 100, 68, blb_lbl, 0, New G2d.Allineamento(AllinOriz.Sinistra, AllinVert.Centro), MCAdattamento.PreservaAltezza, G2d.MarginiRett.Uguali(2), "", l_col_msg, txt_tie.Indice)
                End If

            Else

                ' Without the module block the panel is 30 units shorter than in the v_mod branch.
                If RIS_def_Ori(FEM_pTir(p), ccas) > l_dbl_tol_eccesso_tiro Then

                    dis.AggiungiCasellaTesto(tira_pt.Traslato(-110, 24), 100, 15, msg, 0, New G2d.Allineamento(AllinOriz.Centro, AllinVert.Centro), MCAdattamento.PreservaAltezza, G2d.MarginiRett.Uguali(2), "", l_col_msg, pos_msg.Indice)
                    dis.AggiungiCasellaTesto(tira_pt.Traslato(-110, -24), 100, 48, blb_lbl, 0, New G2d.Allineamento(AllinOriz.Sinistra, AllinVert.Centro), MCAdattamento.PreservaAltezza, G2d.MarginiRett.Uguali(2), "", l_col_msg, txt_tie.Indice)

                Else
                    dis.AggiungiCasellaTesto(tira_pt.Traslato(-110, 19), 100, 15, msg, 0, New G2d.Allineamento(AllinOriz.Centro, AllinVert.Centro), MCAdattamento.PreservaAltezza, G2d.MarginiRett.Uguali(2), "", l_col_msg, pos_msg.Indice)
                    dis.AggiungiCasellaTesto(tira_pt.Traslato(-110, -19), 100, 38, blb_lbl, 0, New G2d.Allineamento(AllinOriz.Sinistra, AllinVert.Centro), MCAdattamento.PreservaAltezza, G2d.MarginiRett.Uguali(2), "", l_col_msg, txt_tie.Indice)
                End If
            End If

        Next


    End Sub

End Module
