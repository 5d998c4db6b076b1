' Draws the results of a wedge calculation into the CAD drawing dis, in one of two modes chosen by
' ka. With ka set it reads the wedge, force and water data held in ds. It draws every strip and
' mensola as hatched polygons, optionally labels them with area, weight, load and seismic values
' (dpol), and optionally overlays force vectors (dfor). With ka cleared it ignores ds and plots a
' pressure-versus-depth polygon sampled in 10-unit steps from the module-level pressure functions.
' A second curve that adds the water term is drawn when TRF1_fld_si is set. Named styles are
' looked up before being created, so repeated calls share them.
Imports MideVan.G2d
Imports MideVan
Imports MideVan.Cad

Partial Module Disegni

    ''' <summary>
    ''' ka selects the wedge view (True) or the pressure diagram (False); dpol and dfor only matter
    ''' in the wedge view, and a Nothing ds there draws nothing at all.
    ''' </summary>
    Public Sub DisegnaSpintaMonte(
     ByVal dis As ICadDisegno, ByVal ds As GeoMuroSpintaCuneo.DatiSpinta,
     ByVal ka As Boolean, ByVal dpol As Boolean, ByVal dfor As Boolean)

        '''''''''''''''''''''''''''''''''''''''''''''''''''
        '-------------------------------------DEFINIZIONE

        Dim STT1 As CadStileTesto
        ' This text style has no name and no lookup, so a new one is added to the drawing on every
        ' call; its height comes from the global parameter set, and only the pressure labels use
        ' it.
        STT1 = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(17), "Arial", True)
        STT1.UsaSfondo = True
        STT1.UsaBordo = True
        STT1.TrattoBordo.Spessore = 0.01
        STT1.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Assente
        STT1.RiempimentoBordo.Colore = Color.Black
        STT1.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Assente
        STT1.RiempimentoSfondo.Colore = Color.WhiteSmoke

        Dim STR1 As CadStileTratto
        STR1 = Nothing
        ' Each named style follows the same get-or-create pattern: the properties below are set
        ' only when the style is first created, so a style already in the drawing keeps whatever
        ' settings it has.
        If dis.Stili.ContieneStileTratto("CuneoTrattoBase") Then
            STR1 = dis.Stili.StileTratto("CuneoTrattoBase")
        Else
            STR1 = dis.Stili.AggiungiStileTratto("CuneoTrattoBase", 0.1, False)
            STR1.DimensioniStile = Cad.DimensioniStile.Riferimento
            STR1.UsaRiempimento = False
        End If

        Dim STN1 As CadStileRetino
        STN1 = Nothing
        ' Polygons with an even index inside a strip use this hatch and odd ones use the next
        ' style, so neighbouring slices stay distinguishable.
        If dis.Stili.ContieneStileRetino("CuneoRetinoPolPari") Then
            STN1 = dis.Stili.StileRetino("CuneoRetinoPolPari")
        Else
            STN1 = dis.Stili.AggiungiStileRetino("CuneoRetinoPolPari", False)
            STN1.DimensioniStile = Cad.DimensioniStile.Riferimento
            STN1.UsaRiempimento = True
            STN1.Riempimento.Tipo = CadDatiTinta.TipoRetino.Motivo
            STN1.Riempimento.MotivoStile = CadDatiTinta.StileMotivo.LineaEstesa
            STN1.Riempimento.MotivoColore = Color.LightSeaGreen
        End If

        Dim STN2 As CadStileRetino
        STN2 = Nothing
        If dis.Stili.ContieneStileRetino("CuneoRetinoPolDispari") Then
            STN2 = dis.Stili.StileRetino("CuneoRetinoPolDispari")
        Else
            STN2 = dis.Stili.AggiungiStileRetino("CuneoRetinoPolDispari", False)
            STN2.DimensioniStile = Cad.DimensioniStile.Riferimento
            STN2.UsaRiempimento = True
            STN2.Riempimento.Tipo = CadDatiTinta.TipoRetino.Motivo
            STN2.Riempimento.MotivoStile = CadDatiTinta.StileMotivo.LineaIncrociata
            STN2.Riempimento.MotivoColore = Color.LightPink
        End If

        Dim STN3 As CadStileRetino
        STN3 = Nothing
        If dis.Stili.ContieneStileRetino("CuneoRetinoPolMensFondaz") Then
            STN3 = dis.Stili.StileRetino("CuneoRetinoPolMensFondaz")
        Else
            STN3 = dis.Stili.AggiungiStileRetino("CuneoRetinoPolMensFondaz", False)
            STN3.DimensioniStile = Cad.DimensioniStile.Riferimento
            STN3.UsaRiempimento = True
            STN3.Riempimento.Tipo = CadDatiTinta.TipoRetino.Motivo
            STN3.Riempimento.MotivoStile = CadDatiTinta.StileMotivo.PuntiGrandi
            STN3.Riempimento.MotivoColore = Color.Lavender
        End If

        Dim STT2 As CadStileTesto
        STT2 = Nothing
        If dis.Stili.ContieneStileTesto("CuneoTestoPolDati") Then
            STT2 = dis.Stili.StileTesto("CuneoTestoPolDati")
        Else
            STT2 = dis.Stili.AggiungiStileTesto("CuneoTestoPolDati", 5.0, "Arial", False)
            STT2.DimensioniStile = Cad.DimensioniStile.Riferimento
            STT2.UsaBordo = True
            STT2.TrattoBordo.Spessore = 0.1
            STT2.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Assente
            STT2.RiempimentoBordo.Colore = Color.Black
            STT2.UsaSfondo = True
            STT2.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Assente
            STT2.RiempimentoSfondo.Colore = Color.WhiteSmoke
        End If

        Dim STV1 As CadStileVettore
        STV1 = Nothing
        If dis.Stili.ContieneStileVettore("CuneoVettoreForze") Then
            STV1 = dis.Stili.StileVettore("CuneoVettoreForze")
        Else
            ' Force vectors share this style; both shaft-length limits are switched on here, with
            ' 20 as the minimum and 40 as the maximum.
            STV1 = dis.Stili.AggiungiStileVettore("CuneoVettoreForze", 7.5, "Arial", False)
            STV1.DimensioniStile = Cad.DimensioniStile.Riferimento
            STV1.UsaLunghezzaMinAsta = True
            STV1.LunghezzaMinAsta = 20.0
            STV1.UsaLunghezzaMaxAsta = True
            STV1.LunghezzaMaxAsta = 40.0
            STV1.Asta.Spessore = 1.0
            STV1.DimensioniPuntaFreccia = 5.0
        End If

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '--------------------------------------------DISEGNO

        '-----------------------COMPLETO
        If ka Then
            ' The sections below are cached in locals, and each one is checked for Nothing
            ' separately, so a partial ds still draws the parts it has.
            If ds IsNot Nothing Then
                Dim mDCuSp As GeoMuroSpintaCuneo.DatiCuneo
                Dim mDFoSp As GeoMuroSpintaCuneo.DatiForze
                Dim mDFoFa As GeoMuroSpintaCuneo.DatiForzeFalda
                Dim mDSuper As GeoMuroSpintaCuneo.DatiSuperficieScivolamento
                Dim mDProf As GeoMuroSpintaCuneo.DatiProfili

                mDCuSp = ds.Cuneo
                mDFoSp = ds.Forze
                mDFoFa = ds.ForzeFaldaLibera
                mDSuper = ds.SuperficieScivolamento
                mDProf = ds.Profili

                '--------------------------------CUNEO
                If mDCuSp IsNot Nothing Then
                    Dim i As Integer
                    Dim j As Integer
                    Dim TestoPoligono As String
                    ' Strip i holds NumeroPoligoni slices; labels are 1-based, so slice j=2 of
                    ' strip i=0 is shown as "1-3".
                    For i = 0 To mDCuSp.NumeroStrisce - 1
                        For j = 0 To mDCuSp.Striscia(i).NumeroPoligoni - 1
                            dis.Stili.AttivaStileTratto(STR1.Indice)
                            ' The base outline style is re-activated on every pass because the
                            ' dpol branch below resets the tract and hatch styles to their
                            ' defaults.
                            If j Mod 2 = 0 Then
                                dis.Stili.AttivaStileRetino(STN1.Indice)
                            Else
                                dis.Stili.AttivaStileRetino(STN2.Indice)
                            End If
                            dis.AggiungiPoligono(mDCuSp.Striscia(i).Poligono(j).Poligono, , Color.LightCyan)

                            If dpol Then
                                ' Resetting to default styles stops the centroid marker from
                                ' inheriting the slice hatch.
                                dis.Stili.AttivaStileTratto()
                                dis.Stili.AttivaStileRetino()
                                dis.AggiungiCerchio(mDCuSp.Striscia(i).Poligono(j).Baricentro, 4, , Color.Brown)
                                dis.Stili.AttivaStileTesto(STT2.Indice)
                                ' The label is rebuilt from scratch for each slice; the force
                                ' lines are appended only when force data exists.
                                TestoPoligono = String.Format("{0}-{1}{2}", i + 1, j + 1, vbNewLine)
                                TestoPoligono = TestoPoligono & String.Format("Area: {0:N1} cm2", mDCuSp.Striscia(i).Poligono(j).Area)
                                If mDFoSp IsNot Nothing Then
                                    TestoPoligono = TestoPoligono & vbNewLine
                                    ' Weight and load are shown with their sign flipped, so a
                                    ' value stored as -120 is printed as 120.0; the slice index j
                                    ' is assumed to line up with the force data of the same strip.
                                    TestoPoligono = TestoPoligono & String.Format("Peso: {0:N1} daN", -mDFoSp.TerrenoStriscia(i).Poligono(j).PesoY)
                                    TestoPoligono = TestoPoligono & vbNewLine
                                    TestoPoligono = TestoPoligono & String.Format("Carichi: {0:N1} daN", -mDFoSp.TerrenoStriscia(i).Poligono(j).CarichiY)

                                    ' Seismic lines appear only when SSM1_Si is set and at least
                                    ' one of the two components is non-zero, so slices with zero
                                    ' seismic force stay compact.
                                    If SSM1_Si Then
                                        If mDFoSp.TerrenoStriscia(i).Poligono(j).SismaX <> 0.0 OrElse mDFoSp.TerrenoStriscia(i).Poligono(j).SismaY <> 0.0 Then
                                            TestoPoligono = TestoPoligono & vbNewLine
                                            TestoPoligono = TestoPoligono & String.Format("Forza sismica (X): {0:N1} daN", -mDFoSp.TerrenoStriscia(i).Poligono(j).SismaX)
                                            TestoPoligono = TestoPoligono & vbNewLine
                                            TestoPoligono = TestoPoligono & String.Format("Forza sismica (Y): {0:N1} daN", -mDFoSp.TerrenoStriscia(i).Poligono(j).SismaY)
                                        End If
                                    End If

                                End If
                                dis.AggiungiTesto(mDCuSp.Striscia(i).Poligono(j).Baricentro, TestoPoligono, 0, Allineamento.SopraCentro, , Color.Black)
                            End If
                        Next j
                        ' After its slices, the whole strip outline is drawn in red with hatch
                        ' style 1 active, on top of the individual polygons.
                        dis.Stili.AttivaStileTratto(STR1.Indice)
                        dis.Stili.AttivaStileRetino(1)
                        dis.AggiungiPoligono(mDCuSp.Striscia(i).Vertici, , Color.Red)
                    Next i


                    ' Mensole repeat the strip drawing with a single dotted hatch and a brown
                    ' outline; their labels restart from "1-1" and so can match strip labels.
                    For i = 0 To mDCuSp.NumeroMensole - 1
                        For j = 0 To mDCuSp.Mensola(i).NumeroPoligoni - 1
                            dis.Stili.AttivaStileTratto(STR1.Indice)
                            dis.Stili.AttivaStileRetino(STN3.Indice)
                            dis.AggiungiPoligono(mDCuSp.Mensola(i).Poligono(j).Poligono, , Color.LightCyan)

                            If dpol Then
                                dis.Stili.AttivaStileTratto()
                                dis.Stili.AttivaStileRetino()
                                dis.AggiungiCerchio(mDCuSp.Mensola(i).Poligono(j).Baricentro, 4, , Color.Brown)
                                dis.Stili.AttivaStileTesto(STT2.Indice)
                                TestoPoligono = String.Format("{0}-{1}{2}", i + 1, j + 1, vbNewLine)
                                TestoPoligono = TestoPoligono & String.Format("Area: {0:N1} cm2", mDCuSp.Mensola(i).Poligono(j).Area)
                                If mDFoSp IsNot Nothing Then
                                    TestoPoligono = TestoPoligono & vbNewLine
                                    TestoPoligono = TestoPoligono & String.Format("Peso: {0:N1} daN", -mDFoSp.TerrenoMensola(i).Poligono(j).PesoY)
                                    TestoPoligono = TestoPoligono & vbNewLine
                                    TestoPoligono = TestoPoligono & String.Format("Carichi: {0:N1} daN", -mDFoSp.TerrenoMensola(i).Poligono(j).CarichiY)

                                    If SSM1_Si Then
                                        If mDFoSp.TerrenoMensola(i).Poligono(j).SismaX <> 0.0 OrElse mDFoSp.TerrenoMensola(i).Poligono(j).SismaY <> 0.0 Then
                                            TestoPoligono = TestoPoligono & vbNewLine
                                            TestoPoligono = TestoPoligono & String.Format("Forza sismica (X): {0:N1} daN", -mDFoSp.TerrenoMensola(i).Poligono(j).SismaX)
                                            TestoPoligono = TestoPoligono & vbNewLine
                                            TestoPoligono = TestoPoligono & String.Format("Forza sismica (Y): {0:N1} daN", -mDFoSp.TerrenoMensola(i).Poligono(j).SismaY)
                                        End If
                                    End If

                                End If
                                dis.AggiungiTesto(mDCuSp.Mensola(i).Poligono(j).Baricentro, TestoPoligono, 0, Allineamento.SopraCentro, , Color.Black)
                            End If
                        Next j
                        dis.Stili.AttivaStileTratto(STR1.Indice)
                        dis.Stili.AttivaStileRetino(1)
                        dis.AggiungiPoligono(mDCuSp.Mensola(i).Vertici, , Color.Brown)
                    Next i
                End If

                '--------------------------------FORZE
                If dfor Then

                    ' Vector styles are activated once per block, because nothing inside these
                    ' loops changes the active style.
                    If mDFoSp IsNot Nothing Then
                        dis.Stili.AttivaStileVettore(STV1.Indice)

                        Dim i As Integer

                        ' This loop is bounded by the strip count in the force data rather than
                        ' the wedge data. For each strip it draws three vectors: base reaction
                        ' (brown) and cohesion (red) at the mid-base point, and the water force
                        ' (blue) at its own application point.
                        For i = 0 To mDFoSp.TerrenoNumeroStrisce - 1

                            Dim T1 As String
                            ' Each vector label is the magnitude of the force, formatted by the
                            ' global unit settings as a concentrated force.
                            T1 = g_dp.UnitaMisura.TestoMisura(mDFoSp.TerrenoStriscia(i).ForzaReazioneBase.Modulo, UMisConvenzioni.Tipologia.ForzaConcentrata, UMis.OpzTesto.Predefinito)
                            dis.AggiungiVettore(mDFoSp.TerrenoStriscia(i).PuntoMedioBase, mDFoSp.TerrenoStriscia(i).ForzaReazioneBase, , T1, , , Color.Brown)

                            Dim T2 As String
                            T2 = g_dp.UnitaMisura.TestoMisura(mDFoSp.TerrenoStriscia(i).ForzaCoesioneBase.Modulo, UMisConvenzioni.Tipologia.ForzaConcentrata, UMis.OpzTesto.Predefinito)
                            dis.AggiungiVettore(mDFoSp.TerrenoStriscia(i).PuntoMedioBase, mDFoSp.TerrenoStriscia(i).ForzaCoesioneBase, , T2, , , Color.Red)

                            Dim T4 As String
                            T4 = g_dp.UnitaMisura.TestoMisura(mDFoSp.TerrenoStriscia(i).ForzaFaldaBase.Modulo, UMisConvenzioni.Tipologia.ForzaConcentrata, UMis.OpzTesto.Predefinito)
                            dis.AggiungiVettore(mDFoSp.TerrenoStriscia(i).PuntoFaldaBase, mDFoSp.TerrenoStriscia(i).ForzaFaldaBase, , T4, , , Color.Blue)

                        Next i

                        ' For each contact point on the wall, the reaction (gray) and the
                        ' adherence force (green-yellow) start from the same point.
                        For i = 0 To mDFoSp.MuroSpinte.Numero - 1

                            Dim T1 As String
                            T1 = g_dp.UnitaMisura.TestoMisura(mDFoSp.MuroSpinte.Reazione(i).Modulo, UMisConvenzioni.Tipologia.ForzaConcentrata, UMis.OpzTesto.Predefinito)
                            dis.AggiungiVettore(mDFoSp.MuroSpinte.Punto(i), mDFoSp.MuroSpinte.Reazione(i), , T1, , , Color.Gray)

                            Dim T2 As String
                            T2 = g_dp.UnitaMisura.TestoMisura(mDFoSp.MuroSpinte.Aderenza(i).Modulo, UMisConvenzioni.Tipologia.ForzaConcentrata, UMis.OpzTesto.Predefinito)
                            dis.AggiungiVettore(mDFoSp.MuroSpinte.Punto(i), mDFoSp.MuroSpinte.Aderenza(i), , T2, , , Color.GreenYellow)

                        Next i

                        ' Forces transferred by the mensole are drawn in brown, with one vector
                        ' per point.
                        For i = 0 To mDFoSp.MuroMensole.Numero - 1

                            Dim T1 As String
                            T1 = g_dp.UnitaMisura.TestoMisura(mDFoSp.MuroMensole.Forza(i).Modulo, UMisConvenzioni.Tipologia.ForzaConcentrata, UMis.OpzTesto.Predefinito)
                            dis.AggiungiVettore(mDFoSp.MuroMensole.Punto(i), mDFoSp.MuroMensole.Forza(i), , T1, , , Color.Brown)

                        Next i

                    End If

                    '---------------------------------FORZE FALDA

                    If mDFoFa IsNot Nothing Then
                        ' Water forces on the wall are drawn only when dfor is set, and
                        ' independently of whether the main force data exists.
                        dis.Stili.AttivaStileVettore(STV1.Indice)

                        Dim i As Integer

                        For i = 0 To mDFoFa.MuroFalda.Numero - 1

                            Dim T1 As String
                            T1 = g_dp.UnitaMisura.TestoMisura(mDFoFa.MuroFalda.Reazione(i).Modulo, UMisConvenzioni.Tipologia.ForzaConcentrata, UMis.OpzTesto.Predefinito)
                            dis.AggiungiVettore(mDFoFa.MuroFalda.Punto(i), mDFoFa.MuroFalda.Reazione(i), , T1, , , Color.Blue)

                        Next i
                    End If
                End If
            End If

        Else

            '-------------------------------- ANDAMENTO PRESSIONE TOTALE

            dis.Stili.AttivaStileTratto(STR1.Indice)
            ' The tract and hatch set here stay active for every polygon and segment of both
            ' pressure diagrams.
            dis.Stili.AttivaStileRetino(STN3.Indice)

            Dim dFil As Double

            ' The vertical axis of the diagram sits at half of the value returned by
            ' dX_FerriMuro_. Pressures extend leftwards from it at a scale of 100 drawing units
            ' per pressure unit.
            dFil = dX_FerriMuro_() * 0.5

            Dim PesoTotale As G2dPoligono
            ' The polygon is passed to the drawing while still empty, and it only receives its
            ' vertices in the loop below through this same object.
            PesoTotale = New G2dPoligono
            If TRF1_fld_si Then

                dis.AggiungiPoligono(PesoTotale, , Color.Red)
            Else

                dis.AggiungiPoligono(PesoTotale, , Color.Lime)
            End If

            Dim i As Integer

            ' Depth goes 0, -10, -20 … with one vertex per step; vertex i is always the one
            ' appended in iteration i, which is why Vertice(i) addresses the newest point.
            For i = 0 To 1000

                Dim Pressione As Double

                ' This closes the diagram once the step reaches or passes the bottom level
                ' cp2_cz(2, 0). For a bottom of -25: steps 0, -10 and -20 add points, then step 3
                ' adds the point at -25 followed by (dFil,-25) and (dFil,0). A bottom at or above
                ' 0 closes on the first pass, and a bottom below -10000 leaves the loop without
                ' the closing vertices.
                If -i * 10 <= cp2_cz(2, 0) Then

                    Pressione = CalcolaPressioneTotaleDaQuota_(cp2_cz(2, 0), RIS_CasSel)
                    ' The order matters: the pressure point at the bottom, then the axis point at
                    ' the bottom, then the axis at zero depth, which closes the outline back
                    ' towards vertex 0.
                    PesoTotale.Aggiungi(dFil - Pressione * 100, cp2_cz(2, 0))
                    PesoTotale.Aggiungi(dFil, cp2_cz(2, 0))
                    PesoTotale.Aggiungi(dFil, 0)

                    ' Vertice(i) here is the bottom pressure point just appended, so the last
                    ' label marks the bottom value; labels sit 3 units to the right and are
                    ' rounded to three decimals.
                    dis.AggiungiTesto(PesoTotale.Vertice(i).Traslato(3, 0), Math.Round(Pressione, 3).ToString, , New Allineamento(1, 0), , Color.Black, STT1.Indice)

                    Exit For
                End If

                ' Intermediate point: the pressure at this depth becomes a vertex, and a
                ' horizontal segment joins it back to the axis (the Traslato offset brings x to
                ' dFil).
                Pressione = CalcolaPressioneTotaleDaQuota_(-i * 10, RIS_CasSel)
                PesoTotale.Aggiungi(dFil - Pressione * 100, -i * 10)
                If TRF1_fld_si Then
                    dis.AggiungiSegmento(PesoTotale.Vertice(i), PesoTotale.Vertice(i).Traslato(dFil - PesoTotale.Vertice(i).x, 0), , Color.Red)
                Else
                    dis.AggiungiSegmento(PesoTotale.Vertice(i), PesoTotale.Vertice(i).Traslato(dFil - PesoTotale.Vertice(i).x, 0), , Color.Lime)
                End If

                dis.AggiungiTesto(PesoTotale.Vertice(i).Traslato(3, 0), Math.Round(Pressione, 3).ToString, , New Allineamento(1, 0), , Color.Black, STT1.Indice)
            Next i

            '-------------------------------- ANDAMENTO PRESSIONE TOTALE
            If TRF1_fld_si Then
                ' The second curve adds CalcolaPressioneFaldaDaQuota_ to the total pressure at
                ' each depth and is always drawn in lime; it uses the same axis, scale and closing
                ' rule as the first curve.
                Dim Pesoq As G2dPoligono
                Pesoq = New G2dPoligono

                dis.AggiungiPoligono(Pesoq, , Color.Lime)

                For i = 0 To 1000

                    Dim Pressione As Double
                    Dim PressioneQ As Double
                    ' The combined value is computed before the bottom test, but at the closing
                    ' step PressioneQ, evaluated at the exact bottom level, is used instead.
                    Pressione = CalcolaPressioneTotaleDaQuota_(-i * 10, RIS_CasSel) + CalcolaPressioneFaldaDaQuota_(-i * 10, RIS_CasSel)

                    If -i * 10 <= cp2_cz(2, 0) Then

                        PressioneQ = CalcolaPressioneTotaleDaQuota_(cp2_cz(2, 0), RIS_CasSel) + CalcolaPressioneFaldaDaQuota_(cp2_cz(2, 0), RIS_CasSel)
                        Pesoq.Aggiungi(dFil - PressioneQ * 100, cp2_cz(2, 0))
                        Pesoq.Aggiungi(dFil, cp2_cz(2, 0))
                        Pesoq.Aggiungi(dFil, 0)

                        ' Labels for this curve go 3 units to the left with the opposite
                        ' alignment, so they do not overlap the labels of the first curve on the
                        ' right.
                        dis.AggiungiTesto(Pesoq.Vertice(i).Traslato(-3, 0), Math.Round(PressioneQ, 3).ToString, , New Allineamento(-1, 0), , Color.Black, STT1.Indice)
                        Exit For
                    End If

                    Pesoq.Aggiungi(dFil - Pressione * 100, -i * 10)
                    dis.AggiungiSegmento(Pesoq.Vertice(i), Pesoq.Vertice(i).Traslato(dFil - Pesoq.Vertice(i).x, 0), , Color.Lime)
                    ' Intermediate labels are written only at depths below TRF1_fld_h_M, but every
                    ' sampled point still gets a vertex and a segment, and the bottom label is
                    ' always written.
                    If -i * 10 < TRF1_fld_h_M Then
                        dis.AggiungiTesto(Pesoq.Vertice(i).Traslato(-3, 0), Math.Round(Pressione, 3).ToString, , New Allineamento(-1, 0), , Color.Black, STT1.Indice)
                    End If

                Next i
            End If


        End If

    End Sub

End Module
