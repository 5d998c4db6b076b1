Option Strict Off
Option Explicit On

Partial Module Module1_mur

#Region "Per riportare le cose scritte da WinFEM in Mur"

    ''' <summary>
    ''' Decides whether check tipo_ver is run for load combination ccas. It reads only the
    ''' module-level settings above. Every path that does not reach a Return True leaves the outer
    ''' Select and ends on the final Return False. So an unlisted check type, an unlisted
    ''' combination type or an unhandled EC approach gives False, never an error. Wall-type and
    ''' option flags are tested before CAS1_tipo is indexed, so a disabled check does not touch the
    ''' array.
    ''' </summary>
    Public Function RisultatiPerCaso(ByVal tipo_ver As TipoVerificaMuro, ByVal ccas As Integer) As Boolean
        ' Each Case below tests a different TipoVerificaMuro value, and VB Select Case does not
        ' fall through. A block that finishes without returning skips every later Case and goes
        ' straight to the final Return False. The blocks are independent, so reordering them does
        ' not change any result.
        Select Case tipo_ver
            Case TipoVerificaMuro.FustoPressoFlessione
                ' Under EC the accepted combination types depend on the design approach. Approach
                ' 1 takes both SLU and SLU_GEO, while approaches 2 and 3 take SLU only. The same
                ' three-way pattern is repeated for every ultimate limit state check below. A
                ' change to the rule for one check must be copied to the others that should stay
                ' in step.
                If NOR_nor = NormativaUsata.EC Then
                    ' NOR_EC_appro is read only inside the EC branch, so its value is ignored
                    ' under other codes. Adding a fourth approach means adding a Case to every
                    ' block that has this inner Select. Otherwise every ultimate check would
                    ' return False for all combinations under that approach.
                    Select Case NOR_EC_appro
                        Case ApprocciEC.approccio1
                            ' On the EC path this is the first read of CAS1_tipo, so ccas must be
                            ' a valid index into it whenever the code is EC. Trace: approach 1
                            ' with CAS1_tipo(ccas) = SLU_GEO skips the SLU Case, matches the
                            ' SLU_GEO Case and returns True.
                            Select Case CAS1_tipo(ccas)
                                Case tipo_cas.SLU
                                    ' Trace: approach 1, CAS1_tipo(ccas) = SLU gives True for stem
                                    ' bending. A Caratteristica or Quasi_Perm combination matches
                                    ' neither Case, falls out of every enclosing block and ends on
                                    ' Return False.
                                    Return True
                                Case tipo_cas.SLU_GEO
                                    Return True
                            End Select
                        ' Trace: approach 2 with an SLU_GEO combination finds no matching Case.
                        ' Control leaves this inner Select and the approach Select, then reaches
                        ' Return False. So the same combination list selects different
                        ' combinations for this check depending only on NOR_EC_appro.
                        Case ApprocciEC.approccio2
                            Select Case CAS1_tipo(ccas)
                                Case tipo_cas.SLU
                                    Return True
                            End Select
                        ' Approach 3 accepts the same single type as approach 2. A combination is
                        ' selected here only when CAS1_tipo(ccas) equals SLU exactly.
                        Case ApprocciEC.approccio3
                            Select Case CAS1_tipo(ccas)
                                Case tipo_cas.SLU
                                    Return True
                            End Select
                    End Select
                Else
                    ' Under other codes the decision is left to CasoSlu alone. The seismic SLE
                    ' test used by the geotechnical and pile resistance checks is not added here.
                    If CasoSlu(ccas) Then
                        ' On this path CAS1_tipo is not read by this method at all. The SLU and
                        ' SLU_GEO list used under EC plays no part, and only the truth of
                        ' CasoSlu(ccas) decides.
                        Return True
                    End If
                End If
            ' Stem shear follows exactly the same rule as stem bending. Neither stem strength
            ' check tests the wall type, so they apply to every wall type.
            Case TipoVerificaMuro.FustoTaglio
                ' Trace: EC approach 3 with an SLU_GEO combination gives False here, and approach
                ' 1 with the same combination gives True. Stem bending gives the same pair of
                ' answers, so the two stem strength checks stay on the same combinations.
                If NOR_nor = NormativaUsata.EC Then
                    Select Case NOR_EC_appro
                        Case ApprocciEC.approccio1
                            ' Same two accepted types as the approach 1 block of stem bending.
                            ' Editing one list without the other would make stem shear and stem
                            ' bending run on different combinations.
                            Select Case CAS1_tipo(ccas)
                                Case tipo_cas.SLU
                                    Return True
                                Case tipo_cas.SLU_GEO
                                    Return True
                            End Select
                        Case ApprocciEC.approccio2
                            Select Case CAS1_tipo(ccas)
                                Case tipo_cas.SLU
                                    Return True
                            End Select
                        Case ApprocciEC.approccio3
                            Select Case CAS1_tipo(ccas)
                                Case tipo_cas.SLU
                                    Return True
                            End Select
                    End Select
                Else
                    ' As for stem bending, under other codes only CasoSlu(ccas) counts.
                    ' CasoSismicoSle is not consulted, so a combination that is only seismic SLE
                    ' is not selected for stem shear.
                    If CasoSlu(ccas) Then
                        Return True
                    End If
                End If
            ' Stem stress limits apply only to a_ca walls. The EC and non-EC branches accept the
            ' same types, Caratteristica and Quasi_Perm, so the code choice does not change the
            ' result here.
            Case TipoVerificaMuro.FustoTensioneLimCls
                ' Here the code test comes before the wall test, while the crack checks test the
                ' wall first. Both branches are identical, so the order has no effect on the
                ' result. For any wall other than a_ca, CAS1_tipo is not read.
                If NOR_nor = NormativaUsata.EC Then
                    If ESG1_tipo = Tipo_Muro.a_ca Then
                        ' Trace: a_ca wall with CAS1_tipo(ccas) = Caratteristica returns True. The
                        ' same wall with a Frequente or SLU combination matches no Case and
                        ' returns False.
                        Select Case CAS1_tipo(ccas)
                            Case tipo_cas.Caratteristica
                                Return True
                            Case tipo_cas.Quasi_Perm
                                Return True
                        End Select
                    End If
                Else
                    ' This branch repeats the EC branch word for word. To keep the concrete stress
                    ' limit independent of the code, any change to one list must be made in the
                    ' other too.
                    If ESG1_tipo = Tipo_Muro.a_ca Then
                        Select Case CAS1_tipo(ccas)
                            Case tipo_cas.Caratteristica
                                Return True
                            Case tipo_cas.Quasi_Perm
                                Return True
                        End Select
                    End If
                End If
            ' The steel stress limit accepts only Caratteristica combinations under either code,
            ' one type fewer than the concrete limit above.
            Case TipoVerificaMuro.FustoTensioneLimAcciaio
                If NOR_nor = NormativaUsata.EC Then
                    If ESG1_tipo = Tipo_Muro.a_ca Then
                        ' Trace: a_ca wall with a Quasi_Perm combination is selected by the
                        ' concrete limit above but matches nothing here, so it returns False. Only
                        ' Caratteristica reaches Return True.
                        Select Case CAS1_tipo(ccas)
                            Case tipo_cas.Caratteristica
                                Return True
                        End Select
                    End If
                Else
                    ' Identical to the EC branch above. Only the wall type and the combination
                    ' type affect this check.
                    If ESG1_tipo = Tipo_Muro.a_ca Then
                        Select Case CAS1_tipo(ccas)
                            Case tipo_cas.Caratteristica
                                Return True
                        End Select
                    End If
                End If
            ' A stem crack check needs three things: an a_ca wall, the user option
            ' FEM_temp_verfes_fu, and a matching combination. EC accepts Quasi_Perm only, while
            ' other codes also accept Frequente.
            Case TipoVerificaMuro.FustoFessure
                ' The wall type is tested first and the option second, so FEM_temp_verfes_fu is
                ' not read for walls other than a_ca. A non-a_ca wall gets False whatever the
                ' option holds.
                If ESG1_tipo = Tipo_Muro.a_ca Then
                    If FEM_temp_verfes_fu = True Then
                        ' Trace: a_ca wall, option True, Frequente combination. Under EC this
                        ' returns False. Under any other code the Else branch matches Frequente
                        ' and returns True.
                        If NOR_nor = NormativaUsata.EC Then
                            Select Case CAS1_tipo(ccas)
                                Case tipo_cas.Quasi_Perm
                                    Return True
                            End Select
                        Else
                            ' This list is a superset of the EC list. A Quasi_Perm combination is
                            ' selected under both codes, while Frequente is selected only here.
                            Select Case CAS1_tipo(ccas)
                                Case tipo_cas.Frequente
                                    Return True
                                Case tipo_cas.Quasi_Perm
                                    Return True
                            End Select
                        End If
                    End If
                End If
            ' Foundation bending is checked for a_ca and a_fusmur_fonca walls. Every other wall
            ' type skips it under every code.
            Case TipoVerificaMuro.FondPressoFlessione
                ' Trace: an a_fusmur_fonca wall under EC approach 2 with an SLU combination
                ' returns True here. The stem stress and stem crack checks skip the same wall
                ' because they accept a_ca only.
                If ESG1_tipo = Tipo_Muro.a_ca OrElse ESG1_tipo = Tipo_Muro.a_fusmur_fonca Then
                    If NOR_nor = NormativaUsata.EC Then
                        ' The approach rule matches the stem bending rule. Approach 1 takes SLU
                        ' and SLU_GEO, and approaches 2 and 3 take SLU only.
                        Select Case NOR_EC_appro
                            Case ApprocciEC.approccio1
                                Select Case CAS1_tipo(ccas)
                                    Case tipo_cas.SLU
                                        Return True
                                    Case tipo_cas.SLU_GEO
                                        Return True
                                End Select
                            Case ApprocciEC.approccio2
                                Select Case CAS1_tipo(ccas)
                                    Case tipo_cas.SLU
                                        Return True
                                End Select
                            Case ApprocciEC.approccio3
                                Select Case CAS1_tipo(ccas)
                                    Case tipo_cas.SLU
                                        Return True
                                End Select
                        End Select
                    Else
                        ' Reached only for a_ca or a_fusmur_fonca walls under a non-EC code.
                        ' CasoSlu alone decides here, with no seismic SLE addition.
                        If CasoSlu(ccas) Then
                            Return True
                        End If
                    End If
                End If
            ' Trace: an a_muratura wall with FEM_temp_vertag_tamu False returns False for every
            ' combination. With the flag True and a non-EC code, it returns True whenever
            ' CasoSlu(ccas) is True. OrElse means the right side is not evaluated for non-masonry
            ' walls.
            Case TipoVerificaMuro.FondTaglio
                ' This condition reduces to "not masonry, or masonry with FEM_temp_vertag_tamu
                ' set". Every non-masonry wall type passes unconditionally, including types that
                ' the foundation bending check above excludes.
                If ESG1_tipo <> Tipo_Muro.a_muratura OrElse (ESG1_tipo = Tipo_Muro.a_muratura AndAlso FEM_temp_vertag_tamu) Then
                    ' Once the wall filter passes, foundation shear applies the same combination
                    ' rule as foundation bending. The two checks differ only in which walls they
                    ' admit.
                    If NOR_nor = NormativaUsata.EC Then
                        Select Case NOR_EC_appro
                            Case ApprocciEC.approccio1
                                Select Case CAS1_tipo(ccas)
                                    Case tipo_cas.SLU
                                        Return True
                                    Case tipo_cas.SLU_GEO
                                        Return True
                                End Select
                            Case ApprocciEC.approccio2
                                Select Case CAS1_tipo(ccas)
                                    Case tipo_cas.SLU
                                        Return True
                                End Select
                            Case ApprocciEC.approccio3
                                Select Case CAS1_tipo(ccas)
                                    Case tipo_cas.SLU
                                        Return True
                                End Select
                        End Select
                    Else
                        ' Non-EC foundation shear relies on CasoSlu alone, like the other
                        ' structural strength checks.
                        If CasoSlu(ccas) Then
                            Return True
                        End If
                    End If
                End If
            ' Foundation concrete stress uses the same wall filter as foundation bending. Both
            ' codes accept Caratteristica and Quasi_Perm.
            Case TipoVerificaMuro.FondTensioneLimCls
                ' Trace: an a_fusmur_fonca wall with a Quasi_Perm combination returns True under
                ' either code. A Frequente combination returns False under either code.
                If ESG1_tipo = Tipo_Muro.a_ca OrElse ESG1_tipo = Tipo_Muro.a_fusmur_fonca Then
                    If NOR_nor = NormativaUsata.EC Then
                        Select Case CAS1_tipo(ccas)
                            Case tipo_cas.Caratteristica
                                Return True
                            Case tipo_cas.Quasi_Perm
                                Return True
                        End Select
                    Else
                        ' Same list as the EC branch. The code choice does not change the result
                        ' for foundation concrete stress.
                        Select Case CAS1_tipo(ccas)
                            Case tipo_cas.Caratteristica
                                Return True
                            Case tipo_cas.Quasi_Perm
                                Return True
                        End Select
                    End If
                End If
            ' Foundation steel stress accepts only Caratteristica under either code.
            Case TipoVerificaMuro.FondTensioneLimAcciaio
                ' Trace: an a_ca wall with a Quasi_Perm combination returns False here, although
                ' the foundation concrete limit above selects it. The steel limit accepts
                ' Caratteristica alone.
                If ESG1_tipo = Tipo_Muro.a_ca OrElse ESG1_tipo = Tipo_Muro.a_fusmur_fonca Then
                    If NOR_nor = NormativaUsata.EC Then
                        Select Case CAS1_tipo(ccas)
                            Case tipo_cas.Caratteristica
                                Return True
                        End Select
                    Else
                        Select Case CAS1_tipo(ccas)
                            Case tipo_cas.Caratteristica
                                Return True
                        End Select
                    End If
                End If
            ' Foundation crack checks follow the stem rule: EC takes Quasi_Perm only, other codes
            ' also take Frequente. The switch here is FEM_temp_verfes_fo, and the wall filter is
            ' that of the foundation.
            Case TipoVerificaMuro.FondFessure
                If ESG1_tipo = Tipo_Muro.a_ca OrElse ESG1_tipo = Tipo_Muro.a_fusmur_fonca Then
                    ' FEM_temp_verfes_fo is read only after the wall passes the a_ca or
                    ' a_fusmur_fonca filter. With the flag False, foundation crack checks return
                    ' False for every combination.
                    If FEM_temp_verfes_fo = True Then
                        If NOR_nor = NormativaUsata.EC Then
                            Select Case CAS1_tipo(ccas)
                                Case tipo_cas.Quasi_Perm
                                    Return True
                            End Select
                        Else
                            ' Trace: a non-EC code, a qualifying wall, the flag True and a
                            ' Frequente combination return True. The same inputs under EC return
                            ' False.
                            Select Case CAS1_tipo(ccas)
                                Case tipo_cas.Frequente
                                    Return True
                                Case tipo_cas.Quasi_Perm
                                    Return True
                            End Select
                        End If
                    End If
                End If
            ' Comparisons bind tighter than And, so the test below is (ESG1_pali_si = True) And
            ' (FEM_temp_pali_mod = 2). Trace: pali_si True with pali_mod 1 gives False for every
            ' combination. The pile strength checks do not read ESG1_tipo.
            Case TipoVerificaMuro.PaloPressoFlessione
                ' And evaluates both operands. This has no effect on the result here because both
                ' sides only read fields.
                If ESG1_pali_si = True And FEM_temp_pali_mod = 2 Then
                    ' Reached only when piles are enabled and the pile mode is exactly 2.
                    ' CAS1_tipo is not read before both flags pass.
                    If NOR_nor = NormativaUsata.EC Then
                        Select Case NOR_EC_appro
                            Case ApprocciEC.approccio1
                                Select Case CAS1_tipo(ccas)
                                    Case tipo_cas.SLU
                                        Return True
                                    Case tipo_cas.SLU_GEO
                                        Return True
                                End Select
                            Case ApprocciEC.approccio2
                                Select Case CAS1_tipo(ccas)
                                    Case tipo_cas.SLU
                                        Return True
                                End Select
                            Case ApprocciEC.approccio3
                                Select Case CAS1_tipo(ccas)
                                    Case tipo_cas.SLU
                                        Return True
                                End Select
                        End Select
                    Else
                        ' Non-EC pile bending uses CasoSlu alone. The pile resistance checks
                        ' further down also accept CasoSismicoSle.
                        If CasoSlu(ccas) Then
                            Return True
                        End If
                    End If
                End If
            ' Pile shear follows the same conditions as pile bending.
            Case TipoVerificaMuro.PaloTaglio
                ' Trace: pali_si False with pali_mod 2 returns False, because both operands of And
                ' must be True. Both values are required for pile shear exactly as for pile
                ' bending.
                If ESG1_pali_si = True And FEM_temp_pali_mod = 2 Then
                    If NOR_nor = NormativaUsata.EC Then
                        Select Case NOR_EC_appro
                            Case ApprocciEC.approccio1
                                Select Case CAS1_tipo(ccas)
                                    Case tipo_cas.SLU
                                        Return True
                                    Case tipo_cas.SLU_GEO
                                        Return True
                                End Select
                            Case ApprocciEC.approccio2
                                Select Case CAS1_tipo(ccas)
                                    Case tipo_cas.SLU
                                        Return True
                                End Select
                            Case ApprocciEC.approccio3
                                Select Case CAS1_tipo(ccas)
                                    Case tipo_cas.SLU
                                        Return True
                                End Select
                        End Select
                    Else
                        If CasoSlu(ccas) Then
                            Return True
                        End If
                    End If
                End If
            ' The pile ideal stress check follows the same conditions as pile bending.
            Case TipoVerificaMuro.PaloTensioneIdeale
                ' Pile ideal stress repeats the flag test and the combination rule of pile bending
                ' and pile shear. A change to the pile mode condition has to be made in all three
                ' blocks to keep them consistent.
                If ESG1_pali_si = True And FEM_temp_pali_mod = 2 Then
                    If NOR_nor = NormativaUsata.EC Then
                        Select Case NOR_EC_appro
                            Case ApprocciEC.approccio1
                                Select Case CAS1_tipo(ccas)
                                    Case tipo_cas.SLU
                                        Return True
                                    Case tipo_cas.SLU_GEO
                                        Return True
                                End Select
                            Case ApprocciEC.approccio2
                                Select Case CAS1_tipo(ccas)
                                    Case tipo_cas.SLU
                                        Return True
                                End Select
                            Case ApprocciEC.approccio3
                                Select Case CAS1_tipo(ccas)
                                    Case tipo_cas.SLU
                                        Return True
                                End Select
                        End Select
                    Else
                        If CasoSlu(ccas) Then
                            Return True
                        End If
                    End If
                End If
            ' Wing (AliCAP) strength checks apply only to a_ca walls. Within that, they use the
            ' standard ultimate limit state rule.
            Case TipoVerificaMuro.AliCAPPressoFlessione
                ' Trace: an a_fusmur_fonca wall returns False for the wing checks, although it
                ' passes the foundation checks. Only a_ca walls continue to the combination test.
                If ESG1_tipo = Tipo_Muro.a_ca Then
                    If NOR_nor = NormativaUsata.EC Then
                        Select Case NOR_EC_appro
                            Case ApprocciEC.approccio1
                                Select Case CAS1_tipo(ccas)
                                    Case tipo_cas.SLU
                                        Return True
                                    Case tipo_cas.SLU_GEO
                                        Return True
                                End Select
                            Case ApprocciEC.approccio2
                                Select Case CAS1_tipo(ccas)
                                    Case tipo_cas.SLU
                                        Return True
                                End Select
                            Case ApprocciEC.approccio3
                                Select Case CAS1_tipo(ccas)
                                    Case tipo_cas.SLU
                                        Return True
                                End Select
                        End Select
                    Else
                        If CasoSlu(ccas) Then
                            Return True
                        End If
                    End If
                End If
            Case TipoVerificaMuro.AliCAPTaglio
                ' Same wall filter and combination rule as wing bending. Wing shear and wing
                ' bending are therefore selected for the same combinations.
                If ESG1_tipo = Tipo_Muro.a_ca Then
                    If NOR_nor = NormativaUsata.EC Then
                        Select Case NOR_EC_appro
                            Case ApprocciEC.approccio1
                                Select Case CAS1_tipo(ccas)
                                    Case tipo_cas.SLU
                                        Return True
                                    Case tipo_cas.SLU_GEO
                                        Return True
                                End Select
                            Case ApprocciEC.approccio2
                                Select Case CAS1_tipo(ccas)
                                    Case tipo_cas.SLU
                                        Return True
                                End Select
                            Case ApprocciEC.approccio3
                                Select Case CAS1_tipo(ccas)
                                    Case tipo_cas.SLU
                                        Return True
                                End Select
                        End Select
                    Else
                        If CasoSlu(ccas) Then
                            Return True
                        End If
                    End If
                End If
            ' Unlike the other stress checks, this one has no code test. Caratteristica and
            ' Quasi_Perm are accepted under every code.
            Case TipoVerificaMuro.AliCAPTensioneLimCls
                ' With no NOR_nor test, a change meant for only one code cannot be made here
                ' without first adding the branch that the other stress checks have. Trace: a_ca
                ' wall with Quasi_Perm returns True under any code.
                If ESG1_tipo = Tipo_Muro.a_ca Then
                    Select Case CAS1_tipo(ccas)
                        Case tipo_cas.Caratteristica
                            Return True
                        Case tipo_cas.Quasi_Perm
                            Return True
                    End Select
                End If
            ' The wing steel stress limit accepts only Caratteristica. The two code branches give
            ' the same answer.
            Case TipoVerificaMuro.AliCAPTensioneLimAcciaio
                ' Trace: a_ca wall with Caratteristica returns True and with Quasi_Perm returns
                ' False, under either code.
                If ESG1_tipo = Tipo_Muro.a_ca Then
                    If NOR_nor = NormativaUsata.EC Then
                        Select Case CAS1_tipo(ccas)
                            Case tipo_cas.Caratteristica
                                Return True
                        End Select
                    Else
                        Select Case CAS1_tipo(ccas)
                            Case tipo_cas.Caratteristica
                                Return True
                        End Select
                    End If
                End If
            ' Wing crack checks are switched by FEM_temp_verfes_ap. EC takes Quasi_Perm only,
            ' other codes also take Frequente.
            Case TipoVerificaMuro.AliCAPFessure
                If ESG1_tipo = Tipo_Muro.a_ca Then
                    ' FEM_temp_verfes_ap is read only for a_ca walls. Stem, foundation and wing
                    ' crack checks each have their own flag, so any one of them can be enabled
                    ' alone.
                    If FEM_temp_verfes_ap = True Then
                        If NOR_nor = NormativaUsata.EC Then
                            Select Case CAS1_tipo(ccas)
                                Case tipo_cas.Quasi_Perm
                                    Return True
                            End Select
                        Else
                            Select Case CAS1_tipo(ccas)
                                Case tipo_cas.Frequente
                                    Return True
                                Case tipo_cas.Quasi_Perm
                                    Return True
                            End Select
                        End If
                    End If
                End If
            ' Geotechnical checks do not test the wall type or any user option, so they are
            ' decided by the code and the combination alone.
            Case TipoVerificaMuro.GeoCapacitaPortanteDrenata
                ' Under EC this block uses the same approach rule as the structural checks. The
                ' geotechnical difference appears only in the non-EC branch below.
                If NOR_nor = NormativaUsata.EC Then
                    Select Case NOR_EC_appro
                        Case ApprocciEC.approccio1
                            Select Case CAS1_tipo(ccas)
                                Case tipo_cas.SLU
                                    Return True
                                Case tipo_cas.SLU_GEO
                                    Return True
                            End Select
                        Case ApprocciEC.approccio2
                            Select Case CAS1_tipo(ccas)
                                Case tipo_cas.SLU
                                    Return True
                            End Select
                        Case ApprocciEC.approccio3
                            Select Case CAS1_tipo(ccas)
                                Case tipo_cas.SLU
                                    Return True
                            End Select
                    End Select
                Else
                    ' Under other codes, drained bearing capacity runs for combinations where
                    ' either CasoSlu or CasoSismicoSle is True. Undrained bearing, both sliding
                    ' checks and the three pile resistance checks use the same pair.
                    If CasoSlu(ccas) = True OrElse CasoSismicoSle(ccas) = True Then
                        ' Trace: CasoSlu(ccas) False and CasoSismicoSle(ccas) True return True.
                        ' When CasoSlu is True, OrElse returns True without calling
                        ' CasoSismicoSle.
                        Return True
                    End If
                End If
            Case TipoVerificaMuro.GeoCapacitaPortanteNonDrenata
                If NOR_nor = NormativaUsata.EC Then
                    Select Case NOR_EC_appro
                        Case ApprocciEC.approccio1
                            Select Case CAS1_tipo(ccas)
                                Case tipo_cas.SLU
                                    Return True
                                Case tipo_cas.SLU_GEO
                                    Return True
                            End Select
                        Case ApprocciEC.approccio2
                            Select Case CAS1_tipo(ccas)
                                Case tipo_cas.SLU
                                    Return True
                            End Select
                        Case ApprocciEC.approccio3
                            Select Case CAS1_tipo(ccas)
                                Case tipo_cas.SLU
                                    Return True
                            End Select
                    End Select
                Else
                    ' Undrained bearing capacity uses the same OR of the two predicates as the
                    ' drained case, so both bearing checks run on the same non-EC combinations.
                    If CasoSlu(ccas) = True OrElse CasoSismicoSle(ccas) = True Then
                        Return True
                    End If
                End If
            Case TipoVerificaMuro.GeoScorrimentoDrenato
                ' Foundation in block returns before the code is consulted. While FEM_temp_fndbloc
                ' is True, no combination selects drained sliding.
                If FEM_temp_fndbloc = True Then
                    ' Trace: FEM_temp_fndbloc True under EC approach 1 with an SLU combination
                    ' returns False here. For the same combination, both bearing capacity checks
                    ' return True, since they do not read this flag.
                    Return False
                End If
                If NOR_nor = NormativaUsata.EC Then
                    Select Case NOR_EC_appro
                        Case ApprocciEC.approccio1
                            Select Case CAS1_tipo(ccas)
                                Case tipo_cas.SLU
                                    Return True
                                Case tipo_cas.SLU_GEO
                                    Return True
                            End Select
                        Case ApprocciEC.approccio2
                            Select Case CAS1_tipo(ccas)
                                Case tipo_cas.SLU
                                    Return True
                            End Select
                        Case ApprocciEC.approccio3
                            Select Case CAS1_tipo(ccas)
                                Case tipo_cas.SLU
                                    Return True
                            End Select
                    End Select
                Else
                    ' Once the block-foundation exit is passed, drained sliding uses the same OR
                    ' as bearing capacity. CasoSismicoSle can select a combination that CasoSlu
                    ' rejects.
                    If CasoSlu(ccas) = True OrElse CasoSismicoSle(ccas) = True Then
                        Return True
                    End If
                End If
            Case TipoVerificaMuro.GeoScorrimentoNonDrenato
                ' The same early exit applies to undrained sliding.
                If FEM_temp_fndbloc = True Then
                    ' CAS1_tipo and the code are not read when this exit is taken. Both sliding
                    ' checks are switched off together by the one flag.
                    Return False
                End If
                If NOR_nor = NormativaUsata.EC Then
                    Select Case NOR_EC_appro
                        Case ApprocciEC.approccio1
                            Select Case CAS1_tipo(ccas)
                                Case tipo_cas.SLU
                                    Return True
                                Case tipo_cas.SLU_GEO
                                    Return True
                            End Select
                        Case ApprocciEC.approccio2
                            Select Case CAS1_tipo(ccas)
                                Case tipo_cas.SLU
                                    Return True
                            End Select
                        Case ApprocciEC.approccio3
                            Select Case CAS1_tipo(ccas)
                                Case tipo_cas.SLU
                                    Return True
                            End Select
                    End Select
                Else
                    If CasoSlu(ccas) = True OrElse CasoSismicoSle(ccas) = True Then
                        Return True
                    End If
                End If
            ' Overturning under EC uses only SLU_EQU combinations and does not read NOR_EC_appro,
            ' so the approach has no effect here. Under other codes only CasoSlu counts.
            Case TipoVerificaMuro.GeoRibaltamento
                ' Trace under EC: SLU_EQU returns True, while SLU and SLU_GEO return False. Under
                ' other codes a combination that is only seismic SLE is not selected, unlike
                ' sliding and bearing capacity.
                If NOR_nor = NormativaUsata.EC Then
                    Select Case CAS1_tipo(ccas)
                        Case tipo_cas.SLU_EQU
                            Return True
                    End Select
                Else
                    If CasoSlu(ccas) = True Then
                        Return True
                    End If
                End If
            ' The EC branch uses the standard approach rule and ignores STB1_Ctr_num.
            Case TipoVerificaMuro.GeoStabilitaGlobale
                If NOR_nor = NormativaUsata.EC Then
                    Select Case NOR_EC_appro
                        Case ApprocciEC.approccio1
                            Select Case CAS1_tipo(ccas)
                                Case tipo_cas.SLU
                                    Return True
                                Case tipo_cas.SLU_GEO
                                    Return True
                            End Select
                        Case ApprocciEC.approccio2
                            Select Case CAS1_tipo(ccas)
                                Case tipo_cas.SLU
                                    Return True
                            End Select
                        Case ApprocciEC.approccio3
                            Select Case CAS1_tipo(ccas)
                                Case tipo_cas.SLU
                                    Return True
                            End Select
                    End Select
                Else
                    ' Under other codes, global stability needs a SLU_GEO or SLV combination and a
                    ' positive STB1_Ctr_num. CasoSlu is not consulted here.
                    If CAS1_tipo(ccas) = tipo_cas.SLU_GEO OrElse CAS1_tipo(ccas) = tipo_cas.SLV Then
                        ' Trace: SLV with STB1_Ctr_num = 0 returns False, and SLU_GEO with
                        ' STB1_Ctr_num = 2 returns True. An SLU combination is rejected here even
                        ' when CasoSlu would accept it. With OrElse, CAS1_tipo is read once when
                        ' the type is SLU_GEO.
                        If STB1_Ctr_num > 0 Then
                            Return True
                        End If
                    End If
                End If
            ' Dente and the two tie checks use the standard EC rule. Under other codes they take
            ' CasoSlu only, without the seismic SLE addition.
            Case TipoVerificaMuro.Dente
                ' Under EC, Dente follows the shared approach rule without any wall-type filter.
                ' It applies to every wall type.
                If NOR_nor = NormativaUsata.EC Then
                    Select Case NOR_EC_appro
                        Case ApprocciEC.approccio1
                            Select Case CAS1_tipo(ccas)
                                Case tipo_cas.SLU
                                    Return True
                                Case tipo_cas.SLU_GEO
                                    Return True
                            End Select
                        Case ApprocciEC.approccio2
                            Select Case CAS1_tipo(ccas)
                                Case tipo_cas.SLU
                                    Return True
                            End Select
                        Case ApprocciEC.approccio3
                            Select Case CAS1_tipo(ccas)
                                Case tipo_cas.SLU
                                    Return True
                            End Select
                    End Select
                Else
                    If CasoSlu(ccas) = True Then
                        Return True
                    End If
                End If
            ' Tie bulb and tie steel share this rule and test neither the wall type nor any
            ' option, so they are decided by the code and the combination alone.
            Case TipoVerificaMuro.TiranteBulbo
                If NOR_nor = NormativaUsata.EC Then
                    Select Case NOR_EC_appro
                        Case ApprocciEC.approccio1
                            Select Case CAS1_tipo(ccas)
                                Case tipo_cas.SLU
                                    Return True
                                Case tipo_cas.SLU_GEO
                                    Return True
                            End Select
                        Case ApprocciEC.approccio2
                            Select Case CAS1_tipo(ccas)
                                Case tipo_cas.SLU
                                    Return True
                            End Select
                        Case ApprocciEC.approccio3
                            Select Case CAS1_tipo(ccas)
                                Case tipo_cas.SLU
                                    Return True
                            End Select
                    End Select
                Else
                    ' Only CasoSlu counts here. A combination that only CasoSismicoSle accepts is
                    ' selected for the pile resistance checks but not for the ties.
                    If CasoSlu(ccas) = True Then
                        Return True
                    End If
                End If
            Case TipoVerificaMuro.TiranteAcciaio
                If NOR_nor = NormativaUsata.EC Then
                    Select Case NOR_EC_appro
                        Case ApprocciEC.approccio1
                            Select Case CAS1_tipo(ccas)
                                Case tipo_cas.SLU
                                    Return True
                                Case tipo_cas.SLU_GEO
                                    Return True
                            End Select
                        Case ApprocciEC.approccio2
                            Select Case CAS1_tipo(ccas)
                                Case tipo_cas.SLU
                                    Return True
                            End Select
                        Case ApprocciEC.approccio3
                            Select Case CAS1_tipo(ccas)
                                Case tipo_cas.SLU
                                    Return True
                            End Select
                    End Select
                Else
                    If CasoSlu(ccas) = True Then
                        Return True
                    End If
                End If
            ' The pile resistance checks test neither ESG1_pali_si nor FEM_temp_pali_mod. They can
            ' therefore return True even with those settings off, and the caller decides whether
            ' the result is used.
            Case TipoVerificaMuro.PaloResistenzaCompressione
                ' Trace: ESG1_pali_si False under EC approach 1 with an SLU combination returns
                ' True here, while pile bending returns False for the same inputs.
                If NOR_nor = NormativaUsata.EC Then
                    Select Case NOR_EC_appro
                        Case ApprocciEC.approccio1
                            Select Case CAS1_tipo(ccas)
                                Case tipo_cas.SLU
                                    Return True
                                Case tipo_cas.SLU_GEO
                                    Return True
                            End Select
                        Case ApprocciEC.approccio2
                            Select Case CAS1_tipo(ccas)
                                Case tipo_cas.SLU
                                    Return True
                            End Select
                        Case ApprocciEC.approccio3
                            Select Case CAS1_tipo(ccas)
                                Case tipo_cas.SLU
                                    Return True
                            End Select
                    End Select
                Else
                    ' The non-EC rule is the same OR of CasoSlu and CasoSismicoSle used by the
                    ' bearing capacity and sliding checks.
                    If CasoSlu(ccas) = True OrElse CasoSismicoSle(ccas) = True Then
                        Return True
                    End If
                End If
            Case TipoVerificaMuro.PaloResistenzaTrazione
                If NOR_nor = NormativaUsata.EC Then
                    Select Case NOR_EC_appro
                        Case ApprocciEC.approccio1
                            Select Case CAS1_tipo(ccas)
                                Case tipo_cas.SLU
                                    Return True
                                Case tipo_cas.SLU_GEO
                                    Return True
                            End Select
                        Case ApprocciEC.approccio2
                            Select Case CAS1_tipo(ccas)
                                Case tipo_cas.SLU
                                    Return True
                            End Select
                        Case ApprocciEC.approccio3
                            Select Case CAS1_tipo(ccas)
                                Case tipo_cas.SLU
                                    Return True
                            End Select
                    End Select
                Else
                    ' Tension resistance uses the same selection as compression resistance. A
                    ' combination accepted by one is accepted by the other.
                    If CasoSlu(ccas) = True OrElse CasoSismicoSle(ccas) = True Then
                        Return True
                    End If
                End If
            Case TipoVerificaMuro.PaloResistenzaLaterale
                If NOR_nor = NormativaUsata.EC Then
                    Select Case NOR_EC_appro
                        Case ApprocciEC.approccio1
                            Select Case CAS1_tipo(ccas)
                                Case tipo_cas.SLU
                                    Return True
                                Case tipo_cas.SLU_GEO
                                    Return True
                            End Select
                        Case ApprocciEC.approccio2
                            Select Case CAS1_tipo(ccas)
                                Case tipo_cas.SLU
                                    Return True
                            End Select
                        Case ApprocciEC.approccio3
                            Select Case CAS1_tipo(ccas)
                                Case tipo_cas.SLU
                                    Return True
                            End Select
                    End Select
                Else
                    ' Lateral resistance completes the three pile resistance checks, and all three
                    ' accept exactly the same combinations.
                    If CasoSlu(ccas) = True OrElse CasoSismicoSle(ccas) = True Then
                        Return True
                    End If
                End If
            ' Fixing reinforcement checks, for tension and for shear, apply only to a_ca walls.
            ' Within that, they use the standard ultimate limit state rule.
            Case TipoVerificaMuro.ArmaturaFissaggioTiro
                ' Trace: an a_ca wall under EC approach 2 with an SLU combination returns True.
                ' Any other wall type returns False without reading CAS1_tipo.
                If ESG1_tipo = Tipo_Muro.a_ca Then
                    If NOR_nor = NormativaUsata.EC Then
                        Select Case NOR_EC_appro
                            Case ApprocciEC.approccio1
                                Select Case CAS1_tipo(ccas)
                                    Case tipo_cas.SLU
                                        Return True
                                    Case tipo_cas.SLU_GEO
                                        Return True
                                End Select
                            Case ApprocciEC.approccio2
                                Select Case CAS1_tipo(ccas)
                                    Case tipo_cas.SLU
                                        Return True
                                End Select
                            Case ApprocciEC.approccio3
                                Select Case CAS1_tipo(ccas)
                                    Case tipo_cas.SLU
                                        Return True
                                End Select
                        End Select
                    Else
                        If CasoSlu(ccas) Then
                            Return True
                        End If
                    End If
                End If
            ' Fixing reinforcement for shear repeats the wall filter and the combination rule of
            ' the tension check, so both run on the same combinations.
            Case TipoVerificaMuro.ArmaturaFissaggioTaglio
                If ESG1_tipo = Tipo_Muro.a_ca Then
                    If NOR_nor = NormativaUsata.EC Then
                        Select Case NOR_EC_appro
                            Case ApprocciEC.approccio1
                                Select Case CAS1_tipo(ccas)
                                    Case tipo_cas.SLU
                                        Return True
                                    Case tipo_cas.SLU_GEO
                                        Return True
                                End Select
                            Case ApprocciEC.approccio2
                                Select Case CAS1_tipo(ccas)
                                    Case tipo_cas.SLU
                                        Return True
                                End Select
                            Case ApprocciEC.approccio3
                                Select Case CAS1_tipo(ccas)
                                    Case tipo_cas.SLU
                                        Return True
                                End Select
                        End Select
                    Else
                        If CasoSlu(ccas) Then
                            ' The last accepting branch in the method. If this If fails, control
                            ' leaves the outer Select, like every other unaccepted path.
                            Return True
                        End If
                    End If
                End If
        End Select
        ' Reached by any check or combination that no branch above accepted.
        Return False
    End Function
#End Region

End Module
