' Locates finite-element members by a coordinate, reads internal forces there, and adds the loads
' acting on the Fusto members and nodes to the f2d model. Each fe3_InfoFem*DaQuota routine scans
' members 1..f2d.fem_nast and filters them by the "tipo" key in fem_InfoAst. It collects at most
' two members whose span contains Quota, picks one with the side flag, and returns that member
' plus a distance measured from its first node. The Sollecitazioni routines call the matching Info
' routine first, return at once when ritorno is 0, and then read Mom, Tag and Nor at that member
' and distance. The two Inserisci routines push loads for case ic through FemUtl.Utili, reporting
' failure by setting ritorno to 0.
Imports MideVan2
Imports MideVan
Partial Module FemLocale

   ''' <summary>
   ''' Returns Mom, Tag and Nor for the member that fe3_InfoFemFustoDaQuota finds at height Quota.
   ''' SuOGiu chooses between two members that share a node at that height. When LocOGlo = 1, Tag
   ''' and Nor are recombined into x and y components along the global axes, while Mom only gets the
   ''' sign correction.
   ''' </summary>
   Public Sub fe3_SollecitazioniFustoDaQuota(ByVal Quota As Double,
                                            ByVal SuOGiu As Integer,
                                            ByVal LocOGlo As Integer,
                                            ByRef Mom As Double,
                                            ByRef Tag As Double,
                                            ByRef Nor As Double,
                                            ByRef ritorno As Integer)
      Dim PunAst As Integer
      Dim ProAst As Double
      Dim Segno As Integer
      ' On failure ritorno is 0 and Mom, Tag and Nor keep whatever values the caller passed in.
      Call fe3_InfoFemFustoDaQuota(Quota, SuOGiu, PunAst, ProAst, Segno, ritorno)
      If ritorno = 0 Then Exit Sub
      Mom = f2d.fem_mom_(PunAst, ProAst)
      Tag = f2d.fem_tag_(PunAst, ProAst)
      Nor = f2d.fem_nor_(PunAst, ProAst)
      'Naturalmente le sollecitazioni ricavate dall'analisi sono riferite al medio asse
      'Quindi devono essere moltiplicate per il segno in un verso
      Mom = Mom * Segno
      'Ora però devono essere ruotate per tenere conto della pendenza del cm
      If LocOGlo = 1 Then
         Dim AstP1 As G2dPunto
         Dim AstP2 As G2dPunto
         ' The two end nodes are ordered so AstP1 is the lower one, which makes the axis vector
         ' point upward whatever node order fem_ast stores. The projection then does not depend on
         ' how the member was numbered.
         AstP1 = New G2dPunto(f2d.fem_nod(f2d.fem_ast(PunAst, 0), 0), f2d.fem_nod(f2d.fem_ast(PunAst, 0), 1))
         AstP2 = New G2dPunto((f2d.fem_nod(f2d.fem_ast(PunAst, 1), 0)), (f2d.fem_nod(f2d.fem_ast(PunAst, 1), 1)))
         If AstP1.y > AstP2.y Then
            'giro il medio 
            AstP2 = New G2dPunto(f2d.fem_nod(f2d.fem_ast(PunAst, 0), 0), f2d.fem_nod(f2d.fem_ast(PunAst, 0), 1))
            AstP1 = New G2dPunto((f2d.fem_nod(f2d.fem_ast(PunAst, 1), 0)), (f2d.fem_nod(f2d.fem_ast(PunAst, 1), 1)))
         End If
         Dim TagV As G2dVettore
         Dim AstV As G2dVettore = New G2dVettore(AstP1, AstP2)
         AstV.Versore()
         ' TagV is the unit axis turned by Ruotato90a and negated, so it is perpendicular to the
         ' member. For a vertical member AstV = (0,1): Nor feeds only the v component, and TagV
         ' lies along x, so Nor is unchanged and Tag keeps its size, with at most a sign change.
         TagV = -AstV.Ruotato90a()
         AstV = AstV * Nor
         TagV = TagV * Tag
         ' After scaling, Tag takes the summed x component and Nor the summed y component. The
         ' order matters: Nor is overwritten only after Tag has used the old Nor through AstV.
         Tag = TagV.u + AstV.u
         Nor = TagV.v + AstV.v
      End If
   End Sub

   ''' <summary>
   ''' Same lookup as the Fusto version, but Quota is compared with x coordinates and SxoDX chooses
   ''' left or right. There is no sign correction or rotation. dx and dy are filled by
   ''' f2d.fem_spostam at the same member and distance.
   ''' </summary>
   Public Sub fe3_SollecitazioniFondazioneDaQuota(ByVal Quota As Double,
                                                  ByVal SxoDX As Integer,
                                                  ByRef Mom As Double,
                                                  ByRef Tag As Double,
                                                  ByRef Nor As Double,
                                                  ByRef ritorno As Integer,
                                                  Optional ByRef dx As Double = 0,
                                                  Optional ByRef dy As Double = 0)
      Dim PunAst As Integer
      Dim ProAst As Double
      Call fe3_InfoFemFondazioneDaQuota(Quota, SxoDX, PunAst, ProAst, ritorno)
      If ritorno = 0 Then Exit Sub
      Mom = f2d.fem_mom_(PunAst, ProAst)
      Tag = f2d.fem_tag_(PunAst, ProAst)
      Nor = f2d.fem_nor_(PunAst, ProAst)
      ' Reached only when a member was found, so dx and dy stay untouched on failure.
      Call f2d.fem_spostam(PunAst, ProAst, 1, dx, dy)
   End Sub

   ''' <summary>
   ''' Restricted to members tagged "palo" whose "palo" value equals ipal. Mom gets the sign from
   ''' fe3_InfoFemPaloDaQuota, Tag and Nor are returned in member terms, and the displacements are
   ''' read as in the Fondazione version.
   ''' </summary>
   Public Sub fe3_SollecitazioniPaloDaQuota(ByVal ipal As Integer,
                                            ByVal Quota As Double,
                                            ByVal SuOGiu As Integer,
                                            ByRef Mom As Double,
                                            ByRef Tag As Double,
                                            ByRef Nor As Double,
                                            ByRef ritorno As Integer,
                                            Optional ByRef dx As Double = 0,
                                            Optional ByRef dy As Double = 0)
      Dim PunAst As Integer
      Dim ProAst As Double
      Dim Segno As Integer
      Call fe3_InfoFemPaloDaQuota(ipal, Quota, SuOGiu, PunAst, ProAst, Segno, ritorno)
      If ritorno = 0 Then Exit Sub
      Mom = f2d.fem_mom_(PunAst, ProAst)
      Mom = Mom * Segno
      Tag = f2d.fem_tag_(PunAst, ProAst)
      Nor = f2d.fem_nor_(PunAst, ProAst)
      Call f2d.fem_spostam(PunAst, ProAst, 1, dx, dy)
   End Sub

   ''' <summary>
   ''' Finds the Fusto member containing height Quota and returns its index in PunAst. ProFem is the
   ''' distance from the member's first node, measured along the member. Segno is +1 when that first
   ''' node is the lower one.
   ''' </summary>
   Public Sub fe3_InfoFemFustoDaQuota(ByVal Quota As Double,
                                      ByVal SuOGiu As Integer,
                                      ByRef PunAst As Integer,
                                      ByRef ProFem As Double,
                                      ByRef Segno As Integer,
                                      ByRef ritorno As Integer)
      ' SuOGiu = 0 -> Sopra
      ' SuOGiu = 1 -> Sotto
      ' Su una faccia del fusto e' in x identificata da quota  cerco 
      ' il punto che la contiene e mi ricavo la profondita relativa
      ' ad un asta che la contiene
      Dim ic, newastnum, ast(1) As Integer
      Dim stringa As String = ""
      ritorno = 1
      newastnum = 0
      ' Member indices run from 1 to fem_nast inclusive.
      For ic = 1 To f2d.fem_nast
         Call MideVan03.EstraiStringaDaTesto(f2d.fem_InfoAst(ic), "tipo", stringa, "=")
         ' Only members whose "tipo" value is "concio" or "GiunzioneFustoFondaz" are considered;
         ' the string is overwritten on every pass.
         If stringa = "concio" Or stringa = "GiunzioneFustoFondaz" Then
            ' Both node orders are tested, so a member matches whether its first node is above or
            ' below. The bounds are inclusive, so a Quota exactly at a shared node matches both
            ' adjacent members, which is why two matches are possible.
            If (Quota >= f2d.fem_nod(f2d.fem_ast(ic, 0), 1) And Quota <= f2d.fem_nod(f2d.fem_ast(ic, 1), 1)) Or
               (Quota >= f2d.fem_nod(f2d.fem_ast(ic, 1), 1) And Quota <= f2d.fem_nod(f2d.fem_ast(ic, 0), 1)) Then
               newastnum = newastnum + 1
               ast(newastnum - 1) = ic
               ' ast has only slots 0 and 1, so the scan stops at the second match.
               If newastnum = 2 Then Exit For
            End If
         End If
      Next
      If newastnum = 0 Then
         MsgBox("Errore interno in fe3_InfoFemFustoDaQuota !")
         ritorno = 0
         Exit Sub
      ElseIf newastnum = 2 Then
         ' With two matches, ast(0) is the member with the lower index. SuOGiu = 0 takes it and
         ' any other value takes the second, so which one lies physically above depends on member
         ' numbering.
         If SuOGiu = 0 Then
            PunAst = ast(0)
         Else
            PunAst = ast(1)
         End If
      Else
         PunAst = ast(0)
      End If
      ' In both branches ProFem is the non-negative vertical distance from the first node when
      ' Quota lies within the span. Example: first node y = 2, second y = 7, Quota = 5 gives Segno
      ' = 1 and ProFem = 3. First node y = 7, second y = 2 gives Segno = -1 and ProFem = 2.
      If f2d.fem_nod(f2d.fem_ast(PunAst, 1), 1) > f2d.fem_nod(f2d.fem_ast(PunAst, 0), 1) Then
         Segno = 1
         ProFem = -(f2d.fem_nod(f2d.fem_ast(PunAst, 0), 1) - Quota)
      Else
         Segno = -1
         ProFem = -(Quota - f2d.fem_nod(f2d.fem_ast(PunAst, 0), 1))
      End If
      'rinormalizzo
      Dim dx As Double = Math.Abs(f2d.fem_nod(f2d.fem_ast(PunAst, 1), 0) - f2d.fem_nod(f2d.fem_ast(PunAst, 0), 0))
      ' The vertical distance is converted to a length along an inclined member by dividing by
      ' cos(atan(dx/dy)). Example: dx = dy = 1 and ProFem = 2 give b = 45° and ProFem ≈ 2.83. A
      ' vertical member (dx = 0) and a horizontal one (dy = 0) skip the division, which also
      ' avoids dividing by zero.
      If dx > 0 Then
         Dim dy As Double = Math.Abs(f2d.fem_nod(f2d.fem_ast(PunAst, 1), 1) - f2d.fem_nod(f2d.fem_ast(PunAst, 0), 1))
         If dy > 0 Then
            Dim b As Double = Math.Atan(dx / dy)
            ProFem = ProFem / Math.Cos(b)
         End If
      End If
   End Sub

   ''' <summary>
   ''' Finds a "fondaz" or "GiunzioneFondazFusto" member whose x range contains Quota. SXoDX = 0
   ''' takes the first of two matches and any other value takes the second.
   ''' </summary>
   Public Sub fe3_InfoFemFondazioneDaQuota(ByVal Quota As Double,
                                           ByVal SXoDX As Integer,
                                           ByRef PunAst As Integer,
                                           ByRef ProFem As Double,
                                           ByRef ritorno As Integer)
      Dim ic, newastnum, ast(1) As Integer
      Dim stringa As String = ""
      ritorno = 1
      newastnum = 0
      For ic = 1 To f2d.fem_nast
         Call MideVan03.EstraiStringaDaTesto(f2d.fem_InfoAst(ic), "tipo", stringa, "=")
         If stringa = "fondaz" Or stringa = "GiunzioneFondazFusto" Then
            ' Only the order with the first node left of the second is tested, so a member stored
            ' right-to-left never matches and ends up in the error branch.
            If (Quota >= f2d.fem_nod(f2d.fem_ast(ic, 0), 0) And Quota <= f2d.fem_nod(f2d.fem_ast(ic, 1), 0)) Then
               newastnum = newastnum + 1
               ast(newastnum - 1) = ic
               If newastnum = 2 Then Exit For
            End If
         End If
      Next
      If newastnum = 0 Then
         MsgBox("Errore interno in fe3_InfoFemFondazioneDaQuota !")
         ritorno = 0
         Exit Sub
      ElseIf newastnum = 2 Then
         If SXoDX = 0 Then
            PunAst = ast(0)
         Else
            PunAst = ast(1)
         End If
      Else
         PunAst = ast(0)
      End If
      ' ProFem is the plain horizontal offset from the first node, with no inclination correction.
      ' Example: first node x = 1 and Quota = 3.5 give 2.5.
      ProFem = Quota - f2d.fem_nod(f2d.fem_ast(PunAst, 0), 0)
   End Sub

   ''' <summary>
   ''' Same search and distance rules as fe3_InfoFemFustoDaQuota, limited to "palo" members
   ''' belonging to pile ipal.
   ''' </summary>
   Public Sub fe3_InfoFemPaloDaQuota(ByVal ipal As Integer,
                                     ByVal Quota As Double,
                                     ByVal SuOGiu As Integer,
                                     ByRef PunAst As Integer,
                                     ByRef ProFem As Double,
                                     ByRef Segno As Integer,
                                     ByRef ritorno As Integer)
      ' SuOGiu = 0 -> Sopra
      ' SuOGiu = 1 -> Sotto
      ' Su una faccia del fusto e' in x identificata da quota  cerco 
      ' il punto che la contiene e mi ricavo la profondita relativa
      ' ad un asta che la contiene
      Dim ic, newastnum, ast(1) As Integer
      Dim stringa As String = ""
      ritorno = 1
      newastnum = 0
      For ic = 1 To f2d.fem_nast
         Call MideVan03.EstraiStringaDaTesto(f2d.fem_InfoAst(ic), "tipo", stringa, "=")
         If stringa = "palo" Then
            '-----------------------------
            If Not MideVan03.EstraiStringaDaTesto(f2d.fem_InfoAst(ic), "palo", stringa, "=") Then
               Continue For
            End If
            ' Integer.Parse throws a FormatException if the "palo" value is not an integer.
            If Integer.Parse(stringa) <> ipal Then
               Continue For
            End If
            '-----------------------------
            If (Quota >= f2d.fem_nod(f2d.fem_ast(ic, 0), 1) And Quota <= f2d.fem_nod(f2d.fem_ast(ic, 1), 1)) Or
               (Quota >= f2d.fem_nod(f2d.fem_ast(ic, 1), 1) And Quota <= f2d.fem_nod(f2d.fem_ast(ic, 0), 1)) Then
               newastnum = newastnum + 1
               ast(newastnum - 1) = ic
               If newastnum = 2 Then Exit For
            End If
         End If
      Next
      If newastnum = 0 Then
         MsgBox("Errore interno in fe3_InfoFemPaloDaQuota !")
         ritorno = 0
         Exit Sub
      ElseIf newastnum = 2 Then
         If SuOGiu = 0 Then
            PunAst = ast(0)
         Else
            PunAst = ast(1)
         End If
      Else
         PunAst = ast(0)
      End If
      ' Segno and ProFem follow the same rule as the Fusto routine: a non-negative vertical
      ' distance from the first node, with the sign set by which node is higher.
      If f2d.fem_nod(f2d.fem_ast(PunAst, 1), 1) > f2d.fem_nod(f2d.fem_ast(PunAst, 0), 1) Then
         Segno = 1
         ProFem = -(f2d.fem_nod(f2d.fem_ast(PunAst, 0), 1) - Quota)
      Else
         Segno = -1
         ProFem = -(Quota - f2d.fem_nod(f2d.fem_ast(PunAst, 0), 1))
      End If
      'rinormalizzo
      Dim dx As Double = Math.Abs(f2d.fem_nod(f2d.fem_ast(PunAst, 1), 0) - f2d.fem_nod(f2d.fem_ast(PunAst, 0), 0))
      ' Same rescaling as the Fusto routine, from vertical distance to length along the member,
      ' skipped for vertical or horizontal members.
      If dx > 0 Then
         Dim dy As Double = Math.Abs(f2d.fem_nod(f2d.fem_ast(PunAst, 1), 1) - f2d.fem_nod(f2d.fem_ast(PunAst, 0), 1))
         If dy > 0 Then
            Dim b As Double = Math.Atan(dx / dy)
            ProFem = ProFem / Math.Cos(b)
         End If
      End If
   End Sub

   ''' <summary>
   ''' For every "concio" member, reads ris_P_H and ris_P_V at its two nodes in column ic, scales
   ''' them by ESG1_intmod_val, and passes them as end values of global horizontal and vertical
   ''' member loads. ritorno is never set to 0 here.
   ''' </summary>
   Private Sub fe3_InserisciCarichiAsteFusto(ByVal ic As Integer, ByRef ritorno As Integer)
      ' --------------------------------------------
      ' Carichi sulle aste dovuti al terreno sul fusto
      '------------------------------------------------
      Dim n1, n2 As Integer
      Dim Hp1, Vp1, Hp2, Vp2 As Double
      Dim q As String
      ritorno = 1
      For ia = 1 To f2d.fem_nast
         q = ""
         ' Members lacking a "tipo" key are skipped, as are all types other than "concio".
         If Not MideVan03.EstraiStringaDaTesto(f2d.fem_InfoAst(ia), "tipo", q, "=") Then Continue For
         If q <> "concio" Then Continue For
         n1 = f2d.fem_ast(ia, 0)
         n2 = f2d.fem_ast(ia, 1)
         ' Horizontal values are negated before use and vertical ones are not. Example: ris_P_H =
         ' 5 with ESG1_intmod_val = 1 gives Hp1 = -5.
         Hp1 = -ris_P_H(n1, ic) * ESG1_intmod_val
         Vp1 = ris_P_V(n1, ic) * ESG1_intmod_val
         Hp2 = -ris_P_H(n2, ic) * ESG1_intmod_val
         Vp2 = ris_P_V(n2, ic) * ESG1_intmod_val
         FemUtl.Utili.AggiungiCaricoAstaOrizzontaleGlobale(f2d, ia, Hp1, Hp2)
         FemUtl.Utili.AggiungiCaricoAstaVerticaleGlobale(f2d, ia, Vp1, Vp2)
         ' Application.DoEvents lets the UI process messages during long loops.
         Application.DoEvents()
      Next
   End Sub
   ''' <summary>
   ''' Adds concentrated loads on nodal unknowns for case ic from three groups. ris_FM and ris_FC
   ''' loads go to the nearest node carrying a "concio" key, the CAR1_Tst loads go to the top node
   ''' of member 1, and CAR1_Spun point loads go to nodes given by FEM_pCsc. ritorno becomes 0 if no
   ''' node is found or an unknown lookup fails; loads already added stay in place.
   ''' </summary>
   Private Sub fe3_InserisciCarichiNodiFusto(ByVal ic As Integer, ByRef ritorno As Integer)
      ' ----------------------
      ' Carichi sui nodi dovuti 
      '       ai carichi su muro
      '       ai carichi del terreno trasmessi dalla costola
      '       ai carichi su cemento
      ' ----------------------
      ritorno = 1
      ' Seismic coefficients for case ic, used only in the seismic increments further down.
      Dim Skh As Double = SismaKhCaso(ic, 0)
      Dim Skv As Double = SismaKvCaso(ic, 0)
      Dim proc_partenza As Integer = 0
      Dim inp As Integer
      Dim dist, minDist As Double
      Dim distFc, minDistFc As Double
      Dim ipmin As Integer
      Dim F, Pif, G2dPf As G2dPunto
      Dim dx As Double
      Dim Iv, Ir As Integer
      Dim Ifcc, Ifcv As Integer
      Dim ipf As Integer
      Dim Iov, Iov1 As Integer
      ' proc_partenza is 0, so every ris_FM entry is checked and entries with zero value are
      ' skipped.
      For inp = proc_partenza To ris_FM_num - 1
         If ris_FM_V(inp, ic) <> 0 Then
            ' Individuo il punto piu vicino fra i punti del fusto
            F = ris_FM_P(inp, ic)
            ipmin = -1
            For ipf = 1 To f2d.fem_nnod
               ' The empty output string means only the presence of the "concio" key in the node
               ' info is tested.
               If MideVan03.EstraiStringaDaTesto(f2d.fem_InfoNod(ipf), "concio", "", "=") Then
                  G2dPf.x = f2d.fem_nod(ipf, 0)
                  G2dPf.y = f2d.fem_nod(ipf, 1)
                  dist = G2d.DistanzaPuntoPunto(F, G2dPf)
                  If ipf = 1 Then minDist = dist
                  ' Because the test is <=, a tie goes to the later node.
                  If dist <= minDist Then
                     minDist = dist
                     ipmin = ipf
                  End If
               End If
            Next
            If ipmin = -1 Then
               ritorno = 0
               Exit Sub
            End If
            Pif.x = f2d.fem_nod(ipmin, 0)
            Pif.y = f2d.fem_nod(ipmin, 1)
            ' The load is moved to the node as a vertical force plus a moment equal to the
            ' horizontal lever arm times the force. Example: F.x = 1.2, node x = 1.0 and V = 10
            ' add 2.0 on rotation and -10 on vertical.
            dx = F.x - Pif.x
            Ir = fe3_IncognitaDaNodo_(ipmin, "rotazione", ritorno) : If ritorno = 0 Then Exit Sub
            Iv = fe3_IncognitaDaNodo_(ipmin, "verticale", ritorno) : If ritorno = 0 Then Exit Sub
            FemUtl.Utili.AggiungiCaricoConcentratoSuIncognita(f2d, Ir, dx * ris_FM_V(inp, ic))
            FemUtl.Utili.AggiungiCaricoConcentratoSuIncognita(f2d, Iv, -ris_FM_V(inp, ic))
            Application.DoEvents()
         End If
      Next
      ' Same nearest-node transfer, applied to the ris_FC loads.
      For iFc = 0 To ris_FC_num - 1
         If ris_FC_V(iFc, ic) <> 0 Then
            ' Individuo il punto piu vicino fra i punti del fusto
            F = ris_FC_P(iFc, ic)
            ipmin = -1
            For ipf = 1 To f2d.fem_nnod
               If MideVan03.EstraiStringaDaTesto(f2d.fem_InfoNod(ipf), "concio", "", "=") Then
                  G2dPf.x = f2d.fem_nod(ipf, 0)
                  G2dPf.y = f2d.fem_nod(ipf, 1)
                  distFc = G2d.DistanzaPuntoPunto(F, G2dPf)
                  If ipf = 1 Then minDistFc = distFc
                  If distFc <= minDistFc Then
                     minDistFc = distFc
                     ipmin = ipf
                  End If
               End If
            Next
            If ipmin = -1 Then
               ritorno = 0
               Exit Sub
            End If
            Pif.x = f2d.fem_nod(ipmin, 0)
            Pif.y = f2d.fem_nod(ipmin, 1)
            dx = F.x - Pif.x
            Ifcc = fe3_IncognitaDaNodo_(ipmin, "rotazione", ritorno) : If ritorno = 0 Then Exit Sub
            Ifcv = fe3_IncognitaDaNodo_(ipmin, "verticale", ritorno) : If ritorno = 0 Then Exit Sub
            FemUtl.Utili.AggiungiCaricoConcentratoSuIncognita(f2d, Ifcc, dx * ris_FC_V(iFc, ic))
            FemUtl.Utili.AggiungiCaricoConcentratoSuIncognita(f2d, Ifcv, -ris_FC_V(iFc, ic))
            Application.DoEvents()
         End If
      Next
      ' The loads go to whichever end of member 1 is higher.
      If CAR1_Tst_si Then
         If f2d.fem_nod(f2d.fem_ast(1, 0), 1) > f2d.fem_nod(f2d.fem_ast(1, 1), 1) Then
            ipf = f2d.fem_ast(1, 0)
         Else
            ipf = f2d.fem_ast(1, 1)
         End If
         Iov = fe3_IncognitaDaNodo_(ipf, "orizzontale", ritorno) : If ritorno = 0 Then Exit Sub
         Iov1 = fe3_IncognitaDaNodo_(ipf, "verticale", ritorno) : If ritorno = 0 Then Exit Sub
         Ir = fe3_IncognitaDaNodo_(ipf, "rotazione", ritorno) : If ritorno = 0 Then Exit Sub
         ' In the seismic case, tHS is N times the seismic coefficient. When it is positive and
         ' FEM_temp_sism_aic is set, tH gains tHS*Skh. tV loses tHS*Skv if CAS1_Ssm_SI_sg is 0,
         ' gains it if 1, and stays as is for any other value. Example: tHS = 100 and Skh = 0.1
         ' add 10 to tH.
         If CAS1_Ssm_SI(ic) Then
            If CAR1_Tst_1_si Then
               Dim tH, tV, tR, tHS As Double
               tH = CAR1_Tst_T * CAS1_C_str_T(ic)
               tV = CAR1_Tst_N * CAS1_C_str_T(ic)
               tR = CAR1_Tst_M * CAS1_C_str_T(ic)
               tHS = CAR1_Tst_N * CAS1_C_str_T_sism(ic)
               If tHS > 0 AndAlso FEM_temp_sism_aic Then
                  tH = tH + tHS * Skh
                  If CAS1_Ssm_SI_sg(ic) = 0 Then
                     tV = tV - tHS * Skv
                  ElseIf CAS1_Ssm_SI_sg(ic) = 1 Then
                     tV = tV + tHS * Skv
                  End If
               End If
               ' All three components are applied negated on the horizontal, vertical and rotation
               ' unknowns.
               FemUtl.Utili.AggiungiCaricoConcentratoSuIncognita(f2d, Iov, -tH)
               FemUtl.Utili.AggiungiCaricoConcentratoSuIncognita(f2d, Iov1, -tV)
               FemUtl.Utili.AggiungiCaricoConcentratoSuIncognita(f2d, Ir, -tR)
            End If
            ' Same rule as the first set, using the _2_ values and coefficients.
            If CAR1_Tst_2_si Then
               Dim tH, tV, tR, tHS As Double
               tH = CAR1_Tst_2_T * CAS1_C_str_2_T(ic)
               tV = CAR1_Tst_2_N * CAS1_C_str_2_T(ic)
               tR = CAR1_Tst_2_M * CAS1_C_str_2_T(ic)
               tHS = CAR1_Tst_2_N * CAS1_C_str_2_T_sism(ic)
               If tHS > 0 AndAlso FEM_temp_sism_aic Then
                  tH = tH + tHS * Skh
                  If CAS1_Ssm_SI_sg(ic) = 0 Then
                     tV = tV - tHS * Skv
                  ElseIf CAS1_Ssm_SI_sg(ic) = 1 Then
                     tV = tV + tHS * Skv
                  End If
               End If
               FemUtl.Utili.AggiungiCaricoConcentratoSuIncognita(f2d, Iov, -tH)
               FemUtl.Utili.AggiungiCaricoConcentratoSuIncognita(f2d, Iov1, -tV)
               FemUtl.Utili.AggiungiCaricoConcentratoSuIncognita(f2d, Ir, -tR)
            End If
            ' Same rule again, using the _3_ values and coefficients.
            If CAR1_Tst_3_si Then
               Dim tH, tV, tR, tHS As Double
               tH = CAR1_Tst_3_T * CAS1_C_str_3_T(ic)
               tV = CAR1_Tst_3_N * CAS1_C_str_3_T(ic)
               tR = CAR1_Tst_3_M * CAS1_C_str_3_T(ic)
               tHS = CAR1_Tst_3_N * CAS1_C_str_3_T_sism(ic)
               If tHS > 0 AndAlso FEM_temp_sism_aic Then
                  tH = tH + tHS * Skh
                  If CAS1_Ssm_SI_sg(ic) = 0 Then
                     tV = tV - tHS * Skv
                  ElseIf CAS1_Ssm_SI_sg(ic) = 1 Then
                     tV = tV + tHS * Skv
                  End If
               End If
               FemUtl.Utili.AggiungiCaricoConcentratoSuIncognita(f2d, Iov, -tH)
               FemUtl.Utili.AggiungiCaricoConcentratoSuIncognita(f2d, Iov1, -tV)
               FemUtl.Utili.AggiungiCaricoConcentratoSuIncognita(f2d, Ir, -tR)
            End If
         Else
            ' Without seismic action, each set is its T, N and M values times the case
            ' coefficient, applied negated.
            If CAR1_Tst_1_si Then
               FemUtl.Utili.AggiungiCaricoConcentratoSuIncognita(f2d, Iov, -CAR1_Tst_T * CAS1_C_str_T(ic))
               FemUtl.Utili.AggiungiCaricoConcentratoSuIncognita(f2d, Iov1, -CAR1_Tst_N * CAS1_C_str_T(ic))
               FemUtl.Utili.AggiungiCaricoConcentratoSuIncognita(f2d, Ir, -CAR1_Tst_M * CAS1_C_str_T(ic))
            End If
            If CAR1_Tst_2_si Then
               FemUtl.Utili.AggiungiCaricoConcentratoSuIncognita(f2d, Iov, -CAR1_Tst_2_T * CAS1_C_str_2_T(ic))
               FemUtl.Utili.AggiungiCaricoConcentratoSuIncognita(f2d, Iov1, -CAR1_Tst_2_N * CAS1_C_str_2_T(ic))
               FemUtl.Utili.AggiungiCaricoConcentratoSuIncognita(f2d, Ir, -CAR1_Tst_2_M * CAS1_C_str_2_T(ic))
            End If
            If CAR1_Tst_3_si Then
               FemUtl.Utili.AggiungiCaricoConcentratoSuIncognita(f2d, Iov, -CAR1_Tst_3_T * CAS1_C_str_3_T(ic))
               FemUtl.Utili.AggiungiCaricoConcentratoSuIncognita(f2d, Iov1, -CAR1_Tst_3_N * CAS1_C_str_3_T(ic))
               FemUtl.Utili.AggiungiCaricoConcentratoSuIncognita(f2d, Ir, -CAR1_Tst_3_M * CAS1_C_str_3_T(ic))
            End If
         End If
      End If
      ' Only point loads with CAR1_Spun_x_tipo = 0 are applied, each to node FEM_pCsc(inp).
      If CAR1_Spun_si Then
         Dim np As Integer
         Dim Th, Tv, Tr As Double
         Dim PF As G2dPunto
         Dim PI As G2dPunto
         Dim dHX As Double
         Dim TsV As Double
         For inp = 0 To CAR1_Spun_num - 1
            If CAR1_Spun_x_tipo(inp) = 0 Then
               np = FEM_pCsc(inp)
               Ifcc = fe3_IncognitaDaNodo_(np, "orizzontale", ritorno) : If ritorno = 0 Then Exit Sub
               Ifcv = fe3_IncognitaDaNodo_(np, "verticale", ritorno) : If ritorno = 0 Then Exit Sub
               Ir = fe3_IncognitaDaNodo_(np, "rotazione", ritorno) : If ritorno = 0 Then Exit Sub
               Th = 0 : Tv = 0 : Tr = 0
               If CAS1_Ssm_SI(ic) Then
                  Th = CAR1_Spun_T(inp) * CAS1_C_str_pun(ic, inp)
                  Tv = CAR1_Spun_N(inp) * CAS1_C_str_pun(ic, inp)
                  Tr = CAR1_Spun_M(inp) * CAS1_C_str_pun(ic, inp)
                  TsV = CAR1_Spun_N(inp) * CAS1_C_str_pun_sism(ic, inp)
                  If TsV > 0 AndAlso FEM_temp_sism_aic Then
                     Th = Th + TsV * Skh
                     If CAS1_Ssm_SI_sg(ic) = 0 Then
                        Tv = Tv - TsV * Skv
                     ElseIf CAS1_Ssm_SI_sg(ic) = 1 Then
                        Tv = Tv + TsV * Skv
                     End If
                  End If
               Else
                  Th = CAR1_Spun_T(inp) * CAS1_C_str_pun(ic, inp)
                  Tv = CAR1_Spun_N(inp) * CAS1_C_str_pun(ic, inp)
                  Tr = CAR1_Spun_M(inp) * CAS1_C_str_pun(ic, inp)
               End If
               'individuo un segmento che parte dal punto nodale e punta verso il punto di applicazione
               'della forza determinandone il momento sul nodo
               PF = CalcolaPuntoCaricoPuntualeStruttura(inp)
               PI = New G2dPunto(f2d.fem_nod(np, 0), f2d.fem_nod(np, 1))
               dHX = PF.x - PI.x
               Tr -= dHX * Tv
               FemUtl.Utili.AggiungiCaricoConcentratoSuIncognita(f2d, Ifcc, -Th)
               FemUtl.Utili.AggiungiCaricoConcentratoSuIncognita(f2d, Ifcv, -Tv)
               FemUtl.Utili.AggiungiCaricoConcentratoSuIncognita(f2d, Ir, -Tr)
            End If
         Next
      End If
      Exit Sub
   End Sub

End Module
