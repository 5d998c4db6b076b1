' Fills a caller-supplied list of 3D scene elements with a drawing of the structure. An optional
' axis marker goes at the origin first. The scene is then repeated nv times along y, from the last
' copy down to copy 0, each copy offset by ESG1_intmod_val times its index. Each part (bars, wall
' sections, footing, piles, terrain strata, loads, decorative models) is gated by a form checkbox
' and often also by a flag field. All geometry is read from form fields such as cp1_*, cp2_*,
' fe2_*, TRF1_*, poldb_* and polfr_*, which are not computed here. cb_render switches most parts
' from plain coloured primitives to textured quads built by Disegno3DQuadTex and
' Disegno3DCilindroTex.
Imports MideVan.G2d
Imports MideVan
Imports System.Drawing
Imports System.Drawing.Drawing2D

Partial Public Class Vista3D
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends to iele and never removes from it, so the caller controls whether the list starts
    ''' empty. If nv is 0 or less the loop body never runs and only the optional axes are added.
    ''' Copies are built in descending index order, so the elements of copy nv-1 come first in the
    ''' list.
    ''' </summary>
    Private Sub Disegno3D(ByVal iele As List(Of XnaElemento), ByVal nv As Integer)
        Dim allin_2d As G2d.Allineamento

        ' Origin and the three axis shaft ends, each 6 units from the origin. The tips extend a
        ' further 1.5 and the labels sit beyond the tips.
        Dim o1 As New G3dPunto(0.0R, 0.0R, 0.0R)
        Dim ox As New G3dPunto(6.0R, 0.0R, 0.0R)
        Dim oy As New G3dPunto(0.0R, 6.0R, 0.0R)
        Dim oz As New G3dPunto(0.0R, 0.0R, 6.0R)

        ' A single centred alignment is shared by the X, Y and Z labels.
        allin_2d = New G2d.Allineamento(AllinOriz.CentroX, AllinVert.CentroY)

        ' The axes are added once, before the copy loop, and are not shifted by dz. X is blue, Y
        ' is red and Z is green; each axis is a shaft, a tip segment and a text label.
        If cb_assi.Checked Then
            'ASSI
            iele.Add(New XnaEleIVBCilindroColori(o1, ox, 0.2, 0.2, Disegno3DConvertiColore(Color.Blue), Disegno3DConvertiColore(Color.Blue), 8, 4, False, False))
            ' The tip runs from 6 to 7.5 on x and uses the size pair 0.5 and 0, where the shaft
            ' uses 0.2 and 0.2.
            iele.Add(New XnaEleIVBCilindroColori(ox, ox.Traslato(1.5, 0.0R, 0.0R), 0.5, 0.0R, Disegno3DConvertiColore(Color.Blue), Disegno3DConvertiColore(Color.Blue), 8, 4, False, False))
            ' The label anchor is ox shifted by 2.25 on x and 0.1 on z, giving (8.25, 0, 0.1),
            ' just past the end of the tip.
            iele.Add(New XnaEleTesto2D(ox.Traslato(2.25, 0.0R, 0.1), "X", allin_2d, 0.4, Disegno3DConvertiColore(Color.Blue), Disegno3DConvertiColore(Color.WhiteSmoke)))
            iele.Add(New XnaEleIVBCilindroColori(o1, oy, 0.2, 0.2, Disegno3DConvertiColore(Color.Red), Disegno3DConvertiColore(Color.Red), 8, 4, False, False))
            iele.Add(New XnaEleIVBCilindroColori(oy, oy.Traslato(0.0R, 1.5, 0.0R), 0.5, 0.0R, Disegno3DConvertiColore(Color.Red), Disegno3DConvertiColore(Color.Red), 8, 4, False, False))
            ' The Y label offsets differ from the X label's: the anchor is oy shifted by (0.05,
            ' 1.5, 1), giving (0.05, 7.5, 1).
            iele.Add(New XnaEleTesto2D(oy.Traslato(0.05, 1.5, 1), "Y", allin_2d, 0.4, Disegno3DConvertiColore(Color.Red), Disegno3DConvertiColore(Color.WhiteSmoke)))
            iele.Add(New XnaEleIVBCilindroColori(o1, oz, 0.2, 0.2, Disegno3DConvertiColore(Color.Green), Disegno3DConvertiColore(Color.Green), 8, 4, False, False))
            iele.Add(New XnaEleIVBCilindroColori(oz, oz.Traslato(0.0R, 0.0R, 1.5), 0.5, 0.0R, Disegno3DConvertiColore(Color.Green), Disegno3DConvertiColore(Color.Green), 8, 4, False, False))
            ' The Z label anchor is oz shifted by (1, 0, 1.52), giving (1, 0, 7.52).
            iele.Add(New XnaEleTesto2D(oz.Traslato(1, 0.0R, 1.52), "Z", allin_2d, 0.4, Disegno3DConvertiColore(Color.Green), Disegno3DConvertiColore(Color.WhiteSmoke)))
            ' Traslato(0, 0, 0) leaves the point at the origin, so the yellow sphere marks where
            ' the three axes meet.
            iele.Add(New XnaEleIVBSferaColori(o1.Traslato(0.0R, 0.0R, 0.0R), 0.35, Disegno3DConvertiColore(Color.Yellow), Disegno3DConvertiColore(Color.Yellow), 8, 8, False, False))

        End If

        ' dz and colts are declared outside the copy loop. colts keeps its value between blocks
        ' and between copies: the textured water-table quads further down use whatever colour the
        ' strata loop last set.
        Dim dz As Double
        Dim colts As Color


        'ciclo archi
        For i = nv - 1 To 0 Step -1

            ' Offset of this copy along y. With nv = 3 and ESG1_intmod_val = 250 the copies take
            ' dz = 500, 250 and 0, in that order.
            dz = ESG1_intmod_val * i

            Dim pl1 As G3dPolilinea
            Dim pl2 As G3dPolilinea
            Dim pl3 As G3dPolilinea
            Dim pl4 As G3dPolilinea
            Dim text_mur As String


            '-----ARMATURE
            If cb_arm.Checked Then
                Dim p0f1 As New G3dPunto
                Dim p0f2 As New G3dPunto
                Dim p1f As New G3dPunto

                ' Bars are grouped by i1. Group i1 has fe1_nrofer(i1) bars, each with
                ' fe1_nrover(i1) vertices in fe2_Xfer_/Yfer_/Zfer_(group, bar, vertex). Every bar
                ' in a group shares the group's colour ColoriFerri(i1) and the group's size.
                For i1 = 0 To fe1_nrofor - 1
                    ' Half of the stored group diameter, used as both end sizes of every segment
                    ' and as the size of the joint spheres.
                    Dim dia1 As Double = fe1_diamet(i1) * 0.5
                    For i2 = 0 To fe1_nrofer(i1) - 1
                        ' Solid mode draws each bar as a cylinder per segment; otherwise each bar
                        ' is a single coloured polyline.
                        If Me.cb_arm_pieni.Checked Then
                            ' Segment i3 joins vertex i3 to vertex i3+1, so a bar with n vertices
                            ' gives n-1 cylinders, and a bar with fewer than two vertices draws
                            ' nothing.
                            For i3 = 0 To fe1_nrover(i1) - 2
                                p0f1 = New G3dPunto(fe2_Xfer_(i1, i2, i3), fe2_Yfer_(i1, i2, i3) + dz, fe2_Zfer_(i1, i2, i3))
                                p0f2 = New G3dPunto(fe2_Xfer_(i1, i2, i3 + 1), fe2_Yfer_(i1, i2, i3 + 1) + dz, fe2_Zfer_(i1, i2, i3 + 1))
                                iele.Add(New XnaEleIVBCilindroColori(p0f1, p0f2, dia1, dia1, Disegno3DConvertiColore(ColoriFerri(i1)), Disegno3DConvertiColore(ColoriFerri(i1)), 6, 1, False, False))
                                ' Inside this loop i3 never exceeds nrover-2, so the right-hand
                                ' test always holds and the effective filter is i3 > 0. With 4
                                ' vertices the segments are 0-1, 1-2 and 2-3, and spheres fill the
                                ' joints at vertices 1 and 2. The two end vertices get no sphere.
                                If i3 > 0 And i3 < fe1_nrover(i1) - 1 Then
                                    iele.Add(New XnaEleIVBSferaColori(p0f1, dia1, Disegno3DConvertiColore(ColoriFerri(i1)), Disegno3DConvertiColore(ColoriFerri(i1)), 8, 8, False, False))
                                End If
                            Next
                        Else
                            ' The polyline holds exactly the bar's own vertices and is not closed
                            ' back to vertex 0.
                            pl1 = New G3dPolilinea(fe1_nrover(i1))
                            For i3 = 0 To fe1_nrover(i1) - 1
                                pl1.Vertice(i3) = New G3dPunto(fe2_Xfer_(i1, i2, i3), fe2_Yfer_(i1, i2, i3) + dz, fe2_Zfer_(i1, i2, i3))
                            Next
                            iele.Add(New XnaElePolilineaColore(pl1, Disegno3DConvertiColore(ColoriFerri(i1))))
                        End If
                    Next
                Next
            End If

            '-----PARETE DI DIAFRAMMI
            If Me.cb_dent.Checked And ESG1_dent_si AndAlso cb_arm.Checked Then


                ' The four ring corners come from entries 0 to 3 of cpD_fx/fy/fz. They are kept
                ' unshifted here, and each use adds the ring's y offset plus dz through Traslato.
                Dim pdent1 As New G3dPunto(cpD_fx(0), cpD_fy(0), cpD_fz(0))
                Dim pdent2 As New G3dPunto(cpD_fx(1), cpD_fy(1), cpD_fz(1))
                Dim pdent3 As New G3dPunto(cpD_fx(2), cpD_fy(2), cpD_fz(2))
                Dim pdent4 As New G3dPunto(cpD_fx(3), cpD_fy(3), cpD_fz(3))


                ' q2 is the spacing between rings and q1 is half of it, which centres feD_num
                ' rings inside the copy's length. With ESG1_intmod_val = 300 and feD_num = 3, q1 =
                ' 50 and q2 = 100, so the rings sit at y = 50, 150 and 250 past dz.
                Dim q1 As Double = ESG1_intmod_val / feD_num * 0.5
                Dim q2 As Double = q1 * 2
                ' First ring at offset q1: a sphere at each corner, then four cylinders closing
                ' the loop 1-2, 2-3, 3-4 and 4-1.
                iele.Add(New XnaEleIVBSferaColori(pdent1.Traslato(0.0R, q1 + dz, 0.0R), feD_diam * 0.5, Disegno3DConvertiColore(Color.Lime), Disegno3DConvertiColore(Color.Lime), 8, 8, False, False))
                iele.Add(New XnaEleIVBSferaColori(pdent2.Traslato(0.0R, q1 + dz, 0.0R), feD_diam * 0.5, Disegno3DConvertiColore(Color.Lime), Disegno3DConvertiColore(Color.Lime), 8, 8, False, False))
                iele.Add(New XnaEleIVBSferaColori(pdent3.Traslato(0.0R, q1 + dz, 0.0R), feD_diam * 0.5, Disegno3DConvertiColore(Color.Lime), Disegno3DConvertiColore(Color.Lime), 8, 8, False, False))
                iele.Add(New XnaEleIVBSferaColori(pdent4.Traslato(0.0R, q1 + dz, 0.0R), feD_diam * 0.5, Disegno3DConvertiColore(Color.Lime), Disegno3DConvertiColore(Color.Lime), 8, 8, False, False))

                iele.Add(New XnaEleIVBCilindroColori(pdent1.Traslato(0.0R, q1 + dz, 0.0R), pdent2.Traslato(0.0R, q1 + dz, 0.0R), feD_diam * 0.5, feD_diam * 0.5, Disegno3DConvertiColore(Color.Lime), Disegno3DConvertiColore(Color.Lime), 6, 1, False, False))
                iele.Add(New XnaEleIVBCilindroColori(pdent2.Traslato(0.0R, q1 + dz, 0.0R), pdent3.Traslato(0.0R, q1 + dz, 0.0R), feD_diam * 0.5, feD_diam * 0.5, Disegno3DConvertiColore(Color.Lime), Disegno3DConvertiColore(Color.Lime), 6, 1, False, False))
                iele.Add(New XnaEleIVBCilindroColori(pdent3.Traslato(0.0R, q1 + dz, 0.0R), pdent4.Traslato(0.0R, q1 + dz, 0.0R), feD_diam * 0.5, feD_diam * 0.5, Disegno3DConvertiColore(Color.Lime), Disegno3DConvertiColore(Color.Lime), 6, 1, False, False))
                iele.Add(New XnaEleIVBCilindroColori(pdent4.Traslato(0.0R, q1 + dz, 0.0R), pdent1.Traslato(0.0R, q1 + dz, 0.0R), feD_diam * 0.5, feD_diam * 0.5, Disegno3DConvertiColore(Color.Lime), Disegno3DConvertiColore(Color.Lime), 6, 1, False, False))

                ' Rings 2 to feD_num at q1 + q2·i2, built the same way as the first. With feD_num
                ' = 1 this loop is empty and only the first ring is drawn.
                For i2 = 1 To feD_num - 1

                    iele.Add(New XnaEleIVBSferaColori(pdent1.Traslato(0.0R, q1 + q2 * i2 + dz, 0.0R), feD_diam * 0.5, Disegno3DConvertiColore(Color.Lime), Disegno3DConvertiColore(Color.Lime), 8, 8, False, False))
                    iele.Add(New XnaEleIVBSferaColori(pdent2.Traslato(0.0R, q1 + q2 * i2 + dz, 0.0R), feD_diam * 0.5, Disegno3DConvertiColore(Color.Lime), Disegno3DConvertiColore(Color.Lime), 8, 8, False, False))
                    iele.Add(New XnaEleIVBSferaColori(pdent3.Traslato(0.0R, q1 + q2 * i2 + dz, 0.0R), feD_diam * 0.5, Disegno3DConvertiColore(Color.Lime), Disegno3DConvertiColore(Color.Lime), 8, 8, False, False))
                    iele.Add(New XnaEleIVBSferaColori(pdent4.Traslato(0.0R, q1 + q2 * i2 + dz, 0.0R), feD_diam * 0.5, Disegno3DConvertiColore(Color.Lime), Disegno3DConvertiColore(Color.Lime), 8, 8, False, False))

                    iele.Add(New XnaEleIVBCilindroColori(pdent1.Traslato(0.0R, q1 + q2 * i2 + dz, 0.0R), pdent2.Traslato(0.0R, q1 + q2 * i2 + dz, 0.0R), feD_diam * 0.5, feD_diam * 0.5, Disegno3DConvertiColore(Color.Lime), Disegno3DConvertiColore(Color.Lime), 6, 1, False, False))
                    iele.Add(New XnaEleIVBCilindroColori(pdent2.Traslato(0.0R, q1 + q2 * i2 + dz, 0.0R), pdent3.Traslato(0.0R, q1 + q2 * i2 + dz, 0.0R), feD_diam * 0.5, feD_diam * 0.5, Disegno3DConvertiColore(Color.Lime), Disegno3DConvertiColore(Color.Lime), 6, 1, False, False))
                    iele.Add(New XnaEleIVBCilindroColori(pdent3.Traslato(0.0R, q1 + q2 * i2 + dz, 0.0R), pdent4.Traslato(0.0R, q1 + q2 * i2 + dz, 0.0R), feD_diam * 0.5, feD_diam * 0.5, Disegno3DConvertiColore(Color.Lime), Disegno3DConvertiColore(Color.Lime), 6, 1, False, False))
                    iele.Add(New XnaEleIVBCilindroColori(pdent4.Traslato(0.0R, q1 + q2 * i2 + dz, 0.0R), pdent1.Traslato(0.0R, q1 + q2 * i2 + dz, 0.0R), feD_diam * 0.5, feD_diam * 0.5, Disegno3DConvertiColore(Color.Lime), Disegno3DConvertiColore(Color.Lime), 6, 1, False, False))

                Next

            End If

            '-----TIRANTI
            If Me.cb_tir.Checked Then
                If ESG1_tirt_si Then
                    For i1 = 0 To ESG1_tirt_num - 1

                        ' Diameter of a circle whose area is ESG1_tirt_Area(i1), from d =
                        ' 2·√(A/π). An area of 3.1416 gives dt = 2.
                        Dim dt As Double = 2 * Math.Sqrt(ESG1_tirt_Area(i1) / Math.PI)
                        ' The section size of the end part is looked up in ESG1_bulb_dpesva
                        ' through this row's index ESG1_tirt_indB(i1).
                        Dim db As Double = ESG1_bulb_dpesva(ESG1_tirt_indB(i1))
                        ' The row is first laid out in the 2D section plane, where x stays x and y
                        ' becomes the 3D z (see where p0, p1 and p2 are built). The head sits at
                        ' height ESG1_tirt_z on the profile found by CalcolaXprfV.
                        Dim p0b As New G2dPunto(0.0R, 0.0R)
                        p0b.y = ESG1_tirt_z(i1)
                        p0b.x = CalcolaXprfV(p0b.y)
                        Dim p1b As New G2dPunto
                        Dim p2b As New G2dPunto

                        'allontanamento in testa 
                        p2b = p0b.Traslato(ESG1_tirt_Llib(i1) + ESG1_tirt_Lsig(i1), 0.0R)
                        'punto esterno della finestra
                        p1b = p0b.Traslato(ESG1_tirt_Llib(i1), 0.0R)
                        ' Both points start on the horizontal through p0b, p1b at ESG1_tirt_Llib
                        ' and p2b at ESG1_tirt_Llib + ESG1_tirt_Lsig. Both are then rotated about
                        ' p0b by the negated ESG1_tirt_incl, converted from degrees to radians, so
                        ' they stay on one inclined line. For example, 15° becomes -0.2618 rad.
                        Dim v1 As New G2dVettore(p0b, p2b)
                        v1.Ruota(-ESG1_tirt_incl(i1) * Math.PI / 180)
                        p2b = p0b.Traslato(v1)
                        Dim v2 As New G2dVettore(p0b, p1b)
                        v2.Ruota(-ESG1_tirt_incl(i1) * Math.PI / 180)
                        p1b = p0b.Traslato(v2)


                        Dim p0 As New G3dPunto
                        Dim p1 As New G3dPunto
                        Dim p2 As New G3dPunto



                        ' At most 101 positions per row are tried. If ESG1_tirt_dst_T(i1) is 0,
                        ' every pass gives the same yp, so up to 101 identical anchors can be
                        ' added at one spot.
                        For i2 = 0 To 100
                            ' Worked case: cp2_cy(3, 0) = 0, ESG1_tirt_scos = 50, ESG1_tirt_dst_T
                            ' = 200, ESG1_intmod_val = 300, copy i = 1 (dz = 300). The loop gives
                            ' yp = 50 and 250, both skipped because they are below 300, draws yp =
                            ' 450, and stops at 650 because 650 ≥ 600.
                            Dim yp As Double = cp2_cy(3, 0) + ESG1_tirt_scos(i1) + i2 * ESG1_tirt_dst_T(i1)
                            ' Anchor positions run along the whole wall, as in the plan view, and
                            ' each module draws only the positions that fall within its own length.
                            If yp >= cp2_cy(3, 0) + dz + ESG1_intmod_val Then Exit For
                            ' Positions before this copy's start are skipped rather than ending
                            ' the loop, because counting always restarts from the first position
                            ' of the whole row.
                            If yp < cp2_cy(3, 0) + dz Then Continue For
                            ' The 2D x of each point becomes the 3D x and the 2D y becomes the 3D
                            ' z; only the y along the row changes from position to position.
                            p0 = New G3dPunto(p0b.x, yp, p0b.y)
                            p1 = New G3dPunto(p1b.x, yp, p1b.y)
                            p2 = New G3dPunto(p2b.x, yp, p2b.y)

                            ' A cyan cylinder runs between p1 and p0 with the computed dt, and a
                            ' cyan sphere of fixed size 5 marks the head p0.
                            iele.Add(New XnaEleIVBCilindroColori(p1, p0, dt * 0.5, dt * 0.5, Disegno3DConvertiColore(Color.Cyan), Disegno3DConvertiColore(Color.Cyan), 8, 1, False, False))
                            iele.Add(New XnaEleIVBSferaColori(p0, 5, Disegno3DConvertiColore(Color.Cyan), Disegno3DConvertiColore(Color.Cyan), 8, 8, False, False))

                            ' The part between p2 and p1 uses the size db. It is a plain gray
                            ' cylinder, or a cylinder textured with the "cls" key when rendering.
                            If Me.cb_render.Checked = False Then
                                iele.Add(New XnaEleIVBCilindroColori(p2, p1, db * 0.5, db * 0.5, Disegno3DConvertiColore(Color.Gray), Disegno3DConvertiColore(Color.Gray), 8, 8, False, False))
                            Else
                                Disegno3DCilindroTex(iele, p2, p1, db * 0.5, db * 0.5, Disegno3DConvertiColore(Color.Gray), "cls", False)
                            End If

                            ' Gray spheres of the same size close both ends of the p2–p1 part, in
                            ' both display modes.
                            iele.Add(New XnaEleIVBSferaColori(p2, db * 0.5, Disegno3DConvertiColore(Color.Gray), Disegno3DConvertiColore(Color.Gray), 8, 8, False, False))
                            iele.Add(New XnaEleIVBSferaColori(p1, db * 0.5, Disegno3DConvertiColore(Color.Gray), Disegno3DConvertiColore(Color.Gray), 8, 8, False, False))

                        Next
                    Next
                End If
            End If

            ' CAPPA
            '------------------------------------------------------------------------        
            If cb_muro.Checked Then
                ' The range is inclusive, so im runs one past ESG1_elev_conc_num. The section
                ' branch below requires im < ESG1_elev_conc_num, so the final im can only add
                ' vertex markers.
                For im = 0 To ESG1_elev_conc_num
                    ' For each im, the number of parts comes from se2_ncon of the section that
                    ' ESG1_elev_punSez_sup(im) points to.
                    For iz = 0 To se2_ncon(ESG1_elev_punSez_sup(im)) - 1
                        'DISPOSIZIONE (MARKER)
                        If cb_muro_vertici.Checked Then
                            For iv = 0 To cp1_nv(im, iz) - 1
                                Dim vet1 As New G3dPunto
                                vet1 = New G3dPunto(cp1_cx(im, 0, iz, iv), cp1_cy(im, 0, iz, iv), cp1_cz(im, 0, iz, iv))
                                iele.Add(New XnaEleIVBSferaColori(vet1.Traslato(0.0R, dz, 0.0R), 1.0R, Disegno3DConvertiColore(Color.Blue), Disegno3DConvertiColore(Color.Blue), 8, 8, False, False))
                                Dim vet2 As New G3dPunto
                                vet2 = New G3dPunto(cp1_cx(im, 1, iz, iv), cp1_cy(im, 1, iz, iv), cp1_cz(im, 1, iz, iv))
                                iele.Add(New XnaEleIVBSferaColori(vet2.Traslato(0.0R, dz, 0.0R), 1.0R, Disegno3DConvertiColore(Color.Blue), Disegno3DConvertiColore(Color.Blue), 8, 8, False, False))
                            Next
                            For iv = 0 To cp1_nv(im, iz) - 1
                                Dim vet1 As New G3dPunto
                                vet1 = New G3dPunto(cp1_fx(im, 0, iz, iv), cp1_fy(im, 0, iz, iv), cp1_fz(im, 0, iz, iv))
                                iele.Add(New XnaEleIVBSferaColori(vet1.Traslato(0.0R, dz, 0.0R), 1.0R, Disegno3DConvertiColore(Color.Yellow), Disegno3DConvertiColore(Color.Yellow), 8, 8, False, False))
                                Dim vet2 As New G3dPunto
                                vet2 = New G3dPunto(cp1_fx(im, 1, iz, iv), cp1_fy(im, 1, iz, iv), cp1_fz(im, 1, iz, iv))
                                iele.Add(New XnaEleIVBSferaColori(vet2.Traslato(0.0R, dz, 0.0R), 1.0R, Disegno3DConvertiColore(Color.Yellow), Disegno3DConvertiColore(Color.Yellow), 8, 8, False, False))
                            Next
                        End If

                        '------------------------------------------------------------
                        'ARCO
                        If im < ESG1_elev_conc_num Then

                            ' One slot more than se2_nver(..., 0) is allocated; the extra last
                            ' slot is filled with a copy of vertex 0 below, closing the outline.
                            pl1 = New G3dPolilinea(se2_nver(ESG1_elev_punSez_sup(im), 0) + 1)
                            pl2 = New G3dPolilinea(se2_nver(ESG1_elev_punSez_sup(im), 0) + 1)
                            For iv = 0 To pl1.NumVertici - 2
                                ' pl1 takes face 0 and pl2 takes face 1 of the same part's
                                ' outline, with dz added to y. Both are filled from the same
                                ' vertex index, so they pair up edge by edge.
                                pl1.Vertice(iv) = New G3dPunto(cp1_cx(im, 0, iz, iv), cp1_cy(im, 0, iz, iv) + dz, cp1_cz(im, 0, iz, iv))
                                pl2.Vertice(iv) = New G3dPunto(cp1_cx(im, 1, iz, iv), cp1_cy(im, 1, iz, iv) + dz, cp1_cz(im, 1, iz, iv))
                            Next

                            ' Closing each outline lets every edge loop below run from iv to iv+1
                            ' without a wrap-around case.
                            pl1.Vertice(pl1.NumVertici - 1) = pl1.Vertice(0)
                            pl2.Vertice(pl1.NumVertici - 1) = pl2.Vertice(0)

                            ' Without rendering, the outline and its two faces are drawn when
                            ' cb_muro_ingombri is set (opaque, or as the Col.moltiplicaAlpha(…,
                            ' 0.4F) variants with the last flag True). cb_muro_piani adds the two
                            ' faces on its own. With both checked, each face is added twice.
                            If Me.cb_render.Checked = False Then
                                If Me.cb_muro_ingombri.Checked Then
                                    If cb_muro_ingombri_trasp.Checked = False Then
                                        iele.Add(New XnaEleIVBPoli3dCollegateColori(pl1, pl2, _
                                                                               Disegno3DConvertiColore(Color.LightGray), Disegno3DConvertiColore(Color.Gray), 1, True, False))
                                        iele.Add(New XnaEleIVBPoligono3dColori(pl1, Disegno3DConvertiColore(Color.LightGray), False, False))
                                        iele.Add(New XnaEleIVBPoligono3dColori(pl2, Disegno3DConvertiColore(Color.Gray), False, False))
                                    Else
                                        iele.Add(New XnaEleIVBPoli3dCollegateColori(pl1, pl2, _
                                                                               Disegno3DConvertiColore(Col.moltiplicaAlpha(Color.LightGray, 0.4F)), Disegno3DConvertiColore(Col.moltiplicaAlpha(Color.Gray, 0.4F)), 1, True, True))
                                        iele.Add(New XnaEleIVBPoligono3dColori(pl1, Disegno3DConvertiColore(Col.moltiplicaAlpha(Color.LightGray, 0.4F)), True, True))
                                        iele.Add(New XnaEleIVBPoligono3dColori(pl2, Disegno3DConvertiColore(Col.moltiplicaAlpha(Color.Gray, 0.4F)), True, True))
                                    End If
                                End If
                                If Me.cb_muro_piani.Checked Then
                                    iele.Add(New XnaEleIVBPoligono3dColori(pl1, Disegno3DConvertiColore(Color.LightGray), False, False))
                                    iele.Add(New XnaEleIVBPoligono3dColori(pl2, Disegno3DConvertiColore(Color.Gray), False, False))
                                End If
                            Else
                                ' One texture name from Disegno3DTextureFusto is reused for every
                                ' side and cap quad of this part.
                                text_mur = Disegno3DTextureFusto()
                                ' Side quads join edge iv of pl1 to the same edge of pl2. The
                                ' corners are passed as pl1 iv+1, pl1 iv, pl2 iv, pl2 iv+1, so
                                ' each quad goes round its four corners in one direction.
                                For iv = 0 To pl1.NumVertici - 2
                                    Disegno3DQuadTex(iele, _
                                                 pl1.Vertice(iv + 1), _
                                                 pl1.Vertice(iv), _
                                                  pl2.Vertice(iv), _
                                                 pl2.Vertice(iv + 1), _
                                                  Disegno3DConvertiColore(Color.Gray), text_mur, False)
                                Next
                                ' This section type closes each face with three fixed quads on
                                ' vertices 0-1-2-15, 10-11-12-13 and 4-5-6-7. The outline must
                                ' therefore have at least 16 vertices for this shape.
                                If se2_tipo(ESG1_elev_punSez_sup(im)) = FormaSezione.T_Doppia_Simmetrica Then
                                    Disegno3DQuadTex(iele, _
                                                                        pl1.Vertice(0), pl1.Vertice(1), pl1.Vertice(2), pl1.Vertice(15), _
                                                                        Disegno3DConvertiColore(Color.Gray), text_mur, False)
                                    Disegno3DQuadTex(iele, _
                                                                       pl1.Vertice(10), pl1.Vertice(11), pl1.Vertice(12), pl1.Vertice(13), _
                                                                       Disegno3DConvertiColore(Color.Gray), text_mur, False)
                                    Disegno3DQuadTex(iele, _
                                                                      pl1.Vertice(4), pl1.Vertice(5), pl1.Vertice(6), pl1.Vertice(7), _
                                                                      Disegno3DConvertiColore(Color.Gray), text_mur, False)

                                    Disegno3DQuadTex(iele, _
                                                                      pl2.Vertice(0), pl2.Vertice(1), pl2.Vertice(2), pl2.Vertice(15), _
                                                                      Disegno3DConvertiColore(Color.Gray), text_mur, False)
                                    Disegno3DQuadTex(iele, _
                                                                      pl2.Vertice(10), pl2.Vertice(11), pl2.Vertice(12), pl2.Vertice(13), _
                                                                      Disegno3DConvertiColore(Color.Gray), text_mur, False)
                                    Disegno3DQuadTex(iele, _
                                                                      pl2.Vertice(4), pl2.Vertice(5), pl2.Vertice(6), pl2.Vertice(7), _
                                                                      Disegno3DConvertiColore(Color.Gray), text_mur, False)
                                Else
                                    ' Any other shape gets a fan cap: the outline is projected
                                    ' onto x–y, and each edge becomes a quad whose last two
                                    ' corners are both the centroid. The centroid takes the z of
                                    ' vertex 0, so the cap is assumed to lie at that height.
                                    Dim pol1 As New G2dPoligono
                                    For iv = 0 To pl1.NumVertici - 1
                                        pol1.Aggiungi(pl1.Vertice(iv).x, pl1.Vertice(iv).y)
                                    Next
                                    pol1.Aggiungi(pol1.Vertice(0))
                                    Dim pb1 As New G2dPunto
                                    pb1 = pol1.Baricentro
                                    Dim bb1 As New G3dPunto(pb1.x, pb1.y, pl1.Vertice(0).z)

                                    Dim pol2 As New G2dPoligono
                                    For iv = 0 To pl2.NumVertici - 1
                                        pol2.Aggiungi(pl2.Vertice(iv).x, pl2.Vertice(iv).y)
                                    Next
                                    pol2.Aggiungi(pol2.Vertice(0))
                                    Dim pb2 As New G2dPunto
                                    pb2 = pol2.Baricentro
                                    Dim bb2 As New G3dPunto(pb2.x, pb2.y, pl2.Vertice(0).z)
                                    For iv = 0 To pl1.NumVertici - 2
                                        Disegno3DQuadTex(iele, _
                                                                               pl1.Vertice(iv), pl1.Vertice(iv + 1), bb1, bb1, _
                                                                               Disegno3DConvertiColore(Color.Gray), text_mur, False)
                                        Disegno3DQuadTex(iele, _
                                                                               pl2.Vertice(iv), pl2.Vertice(iv + 1), bb2, bb2, _
                                                                               Disegno3DConvertiColore(Color.Gray), text_mur, False)
                                    Next
                                End If
                            End If
                        End If
                    Next
                Next

            End If

            '-------PLATEA----

            Dim dplat As Double = cp1_Cprf

            ' The footing outline pl_f1/pl_f2 has 7 points from cp2_cx/cy/cz plus a closing copy,
            ' making 8. The pl_f4/pl_f3 sets hold 7 points from cp2_fx/fy/fz and are not closed.
            If cb_fond.Checked Then

                Dim pl_f1 As New G3dPolilinea(8)
                Dim pl_f4 As New G3dPolilinea(7)
                Dim pl_f2 As New G3dPolilinea(8)
                Dim pl_f3 As New G3dPolilinea(7)

                For iv = 0 To pl_f1.NumVertici - 2
                    ' The second cp2 index, 0 or 1, selects which of the two end planes along y a
                    ' point belongs to. dz moves both ends with the copy.
                    pl_f1.Vertice(iv) = New G3dPunto(cp2_cx(iv, 0), cp2_cy(iv, 0) + dz, cp2_cz(iv, 0))
                Next

                For iv = 0 To pl_f2.NumVertici - 2
                    pl_f2.Vertice(iv) = New G3dPunto(cp2_cx(iv, 1), cp2_cy(iv, 1) + dz, cp2_cz(iv, 1))
                Next
                pl_f1.Vertice(pl_f1.NumVertici - 1) = pl_f1.Vertice(0)
                pl_f2.Vertice(pl_f2.NumVertici - 1) = pl_f2.Vertice(0)

                For iv = 0 To pl_f4.NumVertici - 1
                    pl_f4.Vertice(iv) = New G3dPunto(cp2_fx(iv, 0), cp2_fy(iv, 0) + dz, cp2_fz(iv, 0))
                Next

                For iv = 0 To pl_f3.NumVertici - 1
                    pl_f3.Vertice(iv) = New G3dPunto(cp2_fx(iv, 1), cp2_fy(iv, 1) + dz, cp2_fz(iv, 1))
                Next


                If cb_render.Checked = False Then

                    ' Vertex markers: light green for the closed outline (all 8 slots, so vertex 0
                    ' gets two spheres) and light salmon for the 7 cp2_f* points.
                    If Me.cb_fond_vertici.Checked Then
                        For iv = 0 To pl_f2.NumVertici - 1
                            iele.Add(New XnaEleIVBSferaColori(pl_f1.Vertice(iv), 1, Disegno3DConvertiColore(Color.LightGreen), Disegno3DConvertiColore(Color.LightGreen), 8, 8, False, False))
                            iele.Add(New XnaEleIVBSferaColori(pl_f2.Vertice(iv), 1, Disegno3DConvertiColore(Color.LightGreen), Disegno3DConvertiColore(Color.LightGreen), 8, 8, False, False))
                        Next
                        For iv = 0 To pl_f4.NumVertici - 1
                            iele.Add(New XnaEleIVBSferaColori(pl_f4.Vertice(iv), 1, Disegno3DConvertiColore(Color.LightSalmon), Disegno3DConvertiColore(Color.LightSalmon), 8, 8, False, False))
                            iele.Add(New XnaEleIVBSferaColori(pl_f3.Vertice(iv), 1, Disegno3DConvertiColore(Color.LightSalmon), Disegno3DConvertiColore(Color.LightSalmon), 8, 8, False, False))
                        Next
                    End If

                    ' The transparent choice applies the Col.moltiplicaAlpha(…, 0.4F) variants and
                    ' sets the last flag True; the opaque branch uses the plain colours.
                    If Me.cb_fond_ingombri.Checked Then
                        If cb_fond_ingombri_trasp.Checked Then
                            iele.Add(New XnaEleIVBPoli3dCollegateColori(pl_f1, pl_f2, Disegno3DConvertiColore(Color.DarkGray), Disegno3DConvertiColore(Col.moltiplicaAlpha(Color.Gray, 0.4F)), 1, True, True))
                            iele.Add(New XnaEleIVBPoligono3dColori(pl_f1, Disegno3DConvertiColore(Col.moltiplicaAlpha(Color.Gray, 0.4F)), True, True))
                            iele.Add(New XnaEleIVBPoligono3dColori(pl_f2, Disegno3DConvertiColore(Col.moltiplicaAlpha(Color.Gray, 0.4F)), True, True))
                        Else
                            iele.Add(New XnaEleIVBPoli3dCollegateColori(pl_f1, pl_f2, Disegno3DConvertiColore(Color.DarkGray), Disegno3DConvertiColore(Color.Gray), 1, True, False))
                            iele.Add(New XnaEleIVBPoligono3dColori(pl_f1, Disegno3DConvertiColore(Color.Gray), True, False))
                            iele.Add(New XnaEleIVBPoligono3dColori(pl_f2, Disegno3DConvertiColore(Color.Gray), True, False))
                        End If
                    End If
                Else

                    ' Rendered footing: side quads as for the wall, then fan caps. Unlike the
                    ' wall, these caps are projected onto x–z, and the centroid takes the y of
                    ' vertex 0, because these faces lie at a fixed y.
                    Dim text_mole As String = Disegno3DTextureFusto()
                    For iv = 0 To pl_f1.NumVertici - 2
                        Disegno3DQuadTex(iele, _
                                                pl_f1.Vertice(iv + 1), _
                                                pl_f1.Vertice(iv), _
                                                 pl_f2.Vertice(iv), _
                                                pl_f2.Vertice(iv + 1), _
                                                  Disegno3DConvertiColore(Color.Gray), text_mole, False)
                    Next
                    Dim pol1 As New G2dPoligono
                    For iv = 0 To pl_f1.NumVertici - 1
                        pol1.Aggiungi(pl_f1.Vertice(iv).x, pl_f1.Vertice(iv).z)
                    Next
                    pol1.Aggiungi(pol1.Vertice(0))
                    Dim pb1 As New G2dPunto
                    pb1 = pol1.Baricentro
                    ' The 2D centroid's y holds the 3D z, so it goes into the third coordinate of
                    ' bb1.
                    Dim bb1 As New G3dPunto(pb1.x, pl_f1.Vertice(0).y, pb1.y)

                    Dim pol2 As New G2dPoligono
                    For iv = 0 To pl_f2.NumVertici - 1
                        pol2.Aggiungi(pl_f2.Vertice(iv).x, pl_f2.Vertice(iv).z)
                    Next
                    pol2.Aggiungi(pol2.Vertice(0))
                    Dim pb2 As New G2dPunto
                    pb2 = pol2.Baricentro
                    Dim bb2 As New G3dPunto(pb2.x, pl_f2.Vertice(0).y, pb2.y)
                    For iv = 0 To pl_f2.NumVertici - 2
                        Disegno3DQuadTex(iele, _
                                                               pl_f1.Vertice(iv), pl_f1.Vertice(iv + 1), bb1, bb1, _
                                                               Disegno3DConvertiColore(Color.Gray), text_mole, False)
                        Disegno3DQuadTex(iele, _
                                                               pl_f2.Vertice(iv), pl_f2.Vertice(iv + 1), bb2, bb2, _
                                                               Disegno3DConvertiColore(Color.Gray), text_mole, False)
                    Next


                End If
            End If

            '----------------------------------------------------------------------
            '---MAGRONE---
            If ESG1_magr_si AndAlso cb_magr.Checked Then
                ' The outline has six points from cp2_mgr_cx/cz at y = dz plus a closing copy.
                ' Markers are added while the points are set, so vertex 0 gets only one sphere.
                Dim pl_m1 As New G3dPolilinea(7)
                For iv = 0 To pl_m1.NumVertici - 2
                    pl_m1.Vertice(iv) = New G3dPunto(cp2_mgr_cx(iv), dz, cp2_mgr_cz(iv))
                    If Me.cb_magr_vertici.Checked Then
                        iele.Add(New XnaEleIVBSferaColori(pl_m1.Vertice(iv), 1, Disegno3DConvertiColore(Color.Cyan), Disegno3DConvertiColore(Color.Cyan), 8, 8, False, False))
                    End If
                Next
                pl_m1.Vertice(pl_m1.NumVertici - 1) = pl_m1.Vertice(0)
                ' The outline is extruded by cloning it twice and shifting the clones by
                ' ±ESG1_intmod_val/2 along y. With ESG1_intmod_val = 300 and dz = 300, the body
                ' spans y 150 to 450, centred on dz rather than starting at it.
                If Me.cb_magr_ingombri.Checked Then
                    Dim v1 As New G3dVettore(0.0R, ESG1_intmod_val * 0.5, 0.0R)
                    Dim v2 As New G3dVettore(0.0R, -ESG1_intmod_val * 0.5, 0.0R)
                    Dim pl_m2 As New G3dPolilinea
                    pl_m2 = pl_m1.Clone
                    Dim pl_m3 As New G3dPolilinea
                    pl_m3 = pl_m1.Clone
                    pl_m2.Trasla(v1)
                    pl_m3.Trasla(v2)
                    iele.Add(New XnaEleIVBPoli3dCollegateColori(pl_m2, pl_m3, Disegno3DConvertiColore(Color.LightGray), Disegno3DConvertiColore(Color.LightGray), 1, True, False))
                End If
            End If

            '---PALI---
            If cb_pali.Checked And ESG1_pali_si Then
                ' Pile size: micropalo types use ESG1_pali_micro_dB and all other types use
                ' ESG1_pali_cls_diam.
                Dim d0 As Double
                For ip = 0 To ESG1_pali_num - 1
                    If ESG1_pali_tipo(ip) = Tipo_Palo.micropalo Then
                        d0 = ESG1_pali_micro_dB(ip)
                    Else
                        d0 = ESG1_pali_cls_diam(ip)
                    End If

                    ' The head starts ESG1_pali_dst_F past footing vertex 3 in x. IntersecaRette
                    ' then drops it vertically onto the line through vertices 3 and 2, written
                    ' back into ptf. With vertex 3 at (0, -100), vertex 2 at (400, -120) and dst_F
                    ' = 100, ptf becomes (100, -105).
                    Dim ptf As New G2dPunto(0.0R, 0.0R)
                    ptf.x = cp2_cx(3, 0) + ESG1_pali_dst_F(ip)
                    Dim pt1 As New G2dPunto(cp2_cx(3, 0), cp2_cz(3, 0))
                    Dim pt2 As New G2dPunto(cp2_cx(2, 0), cp2_cz(2, 0))
                    Dim v1 As New G2dVettore(pt1, pt2)
                    G2d.IntersecaRette(ptf, New G2dVettore(0.0R, 1.0R), New G2dPunto(cp2_cx(3, 0), cp2_cz(3, 0)), v1, ptf)

                    Dim pt0 As New G2dPunto
                    ' The foot is first placed ESG1_pali_lung straight below the head, then
                    ' rotated about the head by the negated ESG1_pali_incl in radians, so the pile
                    ' length is kept for any inclination.
                    pt0 = ptf.Traslato(0.0R, -ESG1_pali_lung(ip))

                    Dim v As New G2dVettore(ptf, pt0)
                    v.Ruota(-ESG1_pali_incl(ip) * Math.PI / 180)
                    pt0 = ptf.Traslato(v)

                    Dim pz1 As New G3dPunto
                    Dim pz0 As New G3dPunto

                    ' Same repetition rule as the anchors: the first position is from footing
                    ' vertex 3 plus ESG1_pali_scos, the step is ESG1_pali_dst_P, there are at most
                    ' 101 positions, and the row stops at the end of this module.
                    For ip2 = 0 To 100
                        ' As with the anchors, 2D x becomes 3D x and 2D y becomes 3D z, and only
                        ' yp changes between positions.
                        Dim yp As Double = cp2_cy(3, 0) + ESG1_pali_scos(ip) + ip2 * ESG1_pali_dst_P(ip)
                        If yp >= cp2_cy(3, 0) + dz + ESG1_intmod_val Then Exit For
                        If yp < cp2_cy(3, 0) + dz Then Continue For
                        pz1 = New G3dPunto(ptf.x, yp, ptf.y)
                        pz0 = New G3dPunto(pt0.x, yp, pt0.y)
                        ' Plain mode uses a gray cylinder from foot to head; render mode uses a
                        ' "cls"-textured cylinder between the same points.
                        If Me.cb_render.Checked = False Then
                            iele.Add(New XnaEleIVBCilindroColori(pz0, pz1, d0 * 0.5, d0 * 0.5, Disegno3DConvertiColore(Color.Gray), Disegno3DConvertiColore(Color.Gray), 8, 4, True, False))
                        Else
                            Disegno3DCilindroTex(iele, pz0, pz1, d0 * 0.5, d0 * 0.5, Disegno3DConvertiColore(Color.Gray), "cls", False)
                        End If

                    Next
                Next
            End If

            '------------ DIAFRAMMA - TRAVE DI FONDAZIONE 
            If cb_dent.Checked And ESG1_dent_si Then
                ' Each end is a closed 4-corner outline (5 slots). pl_f1 sits at y = cp2_cy(1, 0)
                ' + dz and pl_f2 at y = cp2_cy(1, 1) + dz.
                Dim pl_f1 As New G3dPolilinea(5)
                Dim pl_f2 As New G3dPolilinea(5)
                Dim pt_a_m As New G2dPunto
                Dim pt_a_v As New G2dPunto
                pt_a_m = New G2dPunto(cp2_cx(2, 0), cp2_cz(2, 0))
                pt_a_v = New G2dPunto(cp2_cx(3, 0), cp2_cz(3, 0))

                Dim pt_f As New G2dPunto(0.0R, 0.0R)
                ' By default the block starts ESG1_dent_dist past vertex 3. With ESG1_dent_fmonte,
                ' it instead ends at vertex 2's x: if vertex 2 is at x 400 and ESG1_dent_bas is
                ' 60, pt_f.x becomes 340 and pt_0.x becomes 400.
                pt_f.x = cp2_cx(3, 0) + ESG1_dent_dist
                If ESG1_dent_fmonte Then
                    pt_f.x = cp2_cx(2, 0) - ESG1_dent_bas
                End If
                ' Both top corners are projected vertically onto the line through footing vertices
                ' 3 and 2, so the top edge follows that line even when it slopes.
                G2d.IntersecaRette(pt_f, New G2dVettore(0.0R, 1.0R), pt_a_v, New G2dVettore(pt_a_v, pt_a_m), pt_f)

                Dim pt_0 As New G2dPunto(0.0R, 0.0R)
                pt_0.x = pt_f.x + ESG1_dent_bas
                G2d.IntersecaRette(pt_0, New G2dVettore(0.0R, 1.0R), pt_a_v, New G2dVettore(pt_a_v, pt_a_m), pt_0)

                ' Bottom corner under pt_f, lowered by ESG1_dent_alt from pt_f's projected height.
                Dim pt_c0 As New G3dPunto(pt_f.Traslato(0.0R, -ESG1_dent_alt).x, cp2_cy(1, 0) + dz, pt_f.Traslato(0.0R, -ESG1_dent_alt).y) 'centro


                pl_f1.Vertice(0) = New G3dPunto(pt_f.x, cp2_cy(1, 0) + dz, pt_f.y)
                pl_f1.Vertice(1) = pt_c0
                ' The second bottom corner reuses the z of vertex 1, so the bottom edge is level
                ' while the top edge follows the line. With the top at z -117 and ESG1_dent_alt =
                ' 80, the bottom lies at -197.
                pl_f1.Vertice(2) = New G3dPunto(pt_0.x, cp2_cy(1, 0) + dz, pl_f1.Vertice(1).z)
                pl_f1.Vertice(3) = New G3dPunto(pt_0.x, cp2_cy(1, 0) + dz, pt_0.y)
                pl_f1.Vertice(4) = pl_f1.Vertice(0)

                pl_f2.Vertice(0) = New G3dPunto(pt_f.x, cp2_cy(1, 1) + dz, pt_f.y)
                pl_f2.Vertice(1) = New G3dPunto(pt_f.Traslato(0.0R, -ESG1_dent_alt).x, cp2_cy(1, 1) + dz, pt_f.Traslato(0.0R, -ESG1_dent_alt).y) 'centro
                pl_f2.Vertice(2) = New G3dPunto(pt_0.x, cp2_cy(1, 1) + dz, pl_f2.Vertice(1).z)
                pl_f2.Vertice(3) = New G3dPunto(pt_0.x, cp2_cy(1, 1) + dz, pt_0.y)
                pl_f2.Vertice(4) = pl_f2.Vertice(0)

                ' Without rendering, only cb_dent_ing draws anything, either transparent or opaque
                ' light gray.
                If cb_render.Checked = False Then
                    If cb_dent_ing.Checked Then
                        If cb_dent_ing_trasp.Checked Then
                            iele.Add(New XnaEleIVBPoli3dCollegateColori(pl_f1, pl_f2, Disegno3DConvertiColore(Color.LightGray), Disegno3DConvertiColore(Col.moltiplicaAlpha(Color.Gray, 0.4F)), 1, True, True))
                            iele.Add(New XnaEleIVBPoligono3dColori(pl_f1, Disegno3DConvertiColore(Col.moltiplicaAlpha(Color.Gray, 0.4F)), True, True))
                            iele.Add(New XnaEleIVBPoligono3dColori(pl_f2, Disegno3DConvertiColore(Col.moltiplicaAlpha(Color.Gray, 0.4F)), True, True))
                        Else
                            iele.Add(New XnaEleIVBPoli3dCollegateColori(pl_f1, pl_f2, Disegno3DConvertiColore(Color.LightGray), Disegno3DConvertiColore(Color.LightGray), 1, True, False))
                            iele.Add(New XnaEleIVBPoligono3dColori(pl_f1, Disegno3DConvertiColore(Color.LightGray), True, False))
                            iele.Add(New XnaEleIVBPoligono3dColori(pl_f2, Disegno3DConvertiColore(Color.LightGray), True, False))
                        End If
                    End If
                Else
                    ' Textured side quads use "cls". Here the corner order is i2, i2+1 on pl_f1
                    ' and then i2+1, i2 on pl_f2, which is the reverse of the wall and footing
                    ' side order.
                    For i2 = 0 To pl_f1.NumVertici - 2
                        Disegno3DQuadTex(iele, pl_f1.Vertice(i2), pl_f1.Vertice(i2 + 1), _
                                                       pl_f2.Vertice(i2 + 1), pl_f2.Vertice(i2), Disegno3DConvertiColore(Color.Gray), "cls", False)
                    Next

                    ' The caps are fanned around x–z centroids, as for the footing, since these
                    ' end faces lie at fixed y.
                    Dim pol1 As New G2dPoligono
                    For iv = 0 To pl_f1.NumVertici - 1
                        pol1.Aggiungi(pl_f1.Vertice(iv).x, pl_f1.Vertice(iv).z)
                    Next
                    pol1.Aggiungi(pol1.Vertice(0))
                    Dim pb1 As New G2dPunto
                    pb1 = pol1.Baricentro
                    Dim bb1 As New G3dPunto(pb1.x, pl_f1.Vertice(0).y, pb1.y)

                    Dim pol2 As New G2dPoligono
                    For iv = 0 To pl_f2.NumVertici - 1
                        pol2.Aggiungi(pl_f2.Vertice(iv).x, pl_f2.Vertice(iv).z)
                    Next
                    pol2.Aggiungi(pol2.Vertice(0))
                    Dim pb2 As New G2dPunto
                    pb2 = pol2.Baricentro
                    Dim bb2 As New G3dPunto(pb2.x, pl_f2.Vertice(0).y, pb2.y)
                    For i2 = 0 To pl_f2.NumVertici - 2
                        Disegno3DQuadTex(iele, pl_f1.Vertice(i2), pl_f1.Vertice(i2 + 1), _
                                                               bb1, bb1, Disegno3DConvertiColore(Color.Gray), "cls", False)
                        Disegno3DQuadTex(iele, pl_f2.Vertice(i2), pl_f2.Vertice(i2 + 1), _
                                                       bb2, bb2, Disegno3DConvertiColore(Color.Gray), "cls", False)
                    Next
                End If
            End If

            '-----------------------------------
            'RIVESTIMENTO

            If Me.cb_riv.Checked = True And ESG1_riv_si = True Then
                ' The outline comes from CalcolaPolRiv in the x–z plane and is walked backwards.
                ' Each point's y is read from cp2_cy at the same index, so the polygon cannot have
                ' more vertices than cp2_cy has rows.
                Dim poll1 As G2dPoligono = CalcolaPolRiv()

                Dim pll1 As New G3dPolilinea
                Dim pll2 As New G3dPolilinea
                For iv5 = poll1.NumVertici - 1 To 0 Step -1
                    pll1.Aggiungi(New G3dPunto(poll1.Vertice(iv5).x, cp2_cy(iv5, 0) + dz, poll1.Vertice(iv5).y))
                Next
                ' Both ends are closed by repeating their first point.
                pll1.Aggiungi(pll1.Vertice(0))
                For iv5 = poll1.NumVertici - 1 To 0 Step -1
                    pll2.Aggiungi(New G3dPunto(poll1.Vertice(iv5).x, cp2_cy(iv5, 1) + dz, poll1.Vertice(iv5).y))
                Next
                pll2.Aggiungi(pll2.Vertice(0))

                ' Transparency is taken from the wall's cb_muro_ingombri_trasp box and is tested
                ' before cb_render. When it is checked, the transparent form is drawn even in
                ' render mode.
                If cb_muro_ingombri_trasp.Checked Then
                    iele.Add(New XnaEleIVBPoli3dCollegateColori(pll1, pll2, Disegno3DConvertiColore(Color.DarkGray), Disegno3DConvertiColore(Col.moltiplicaAlpha(Color.LightGray, 0.4F)), 1, True, True))
                    iele.Add(New XnaEleIVBPoligono3dColori(pll1, Disegno3DConvertiColore(Col.moltiplicaAlpha(Color.Gray, 0.4F)), True, True))
                    iele.Add(New XnaEleIVBPoligono3dColori(pll2, Disegno3DConvertiColore(Col.moltiplicaAlpha(Color.Gray, 0.4F)), True, True))


                ElseIf cb_render.Checked = True Then
                    For i2 = 0 To pll1.NumVertici - 2
                        Disegno3DQuadTex(iele, pll1.Vertice(i2), pll1.Vertice(i2 + 1), _
                                                       pll2.Vertice(i2 + 1), pll2.Vertice(i2), Disegno3DConvertiColore(Color.Brown), "rivest", False)
                    Next

                Else
                    iele.Add(New XnaEleIVBPoli3dCollegateColori(pll1, pll2, Disegno3DConvertiColore(Color.Gray), Disegno3DConvertiColore(Color.Gray), 1, True, False))
                End If


            End If
            '-----------------------------------
            'TERRAPIENO
            If Me.cb_ter.Checked = True Then
                ' pl_1/pl_2 are built from the TRF1_prf_M_* profile and pl_3/pl_4 from the
                ' TRF1_prf_V_* profile, each pair at the two y ends of the copy.
                Dim pl_1, pl_2, pl_3, pl_4 As G3dPolilinea

                pl_1 = New G3dPolilinea
                pl_2 = New G3dPolilinea
                Dim ind As Integer = 0
                ' If the profile's first z is above dis_punto_mur_0_ or below footing vertex 2,
                ' one leading point is inserted (ind = 1) and the profile is stored after it. For
                ' example, a profile starting at z 500 with dis_punto_mur_0_.y = 450 gets the
                ' extra point (dis_punto_mur_0_.x, 450) first.
                If TRF1_prf_M_z(0) > dis_punto_mur_0_.y Or TRF1_prf_M_z(0) < cp2_cz(2, 0) Then
                    pl_1 = New G3dPolilinea(TRF1_prf_M_num + 1)
                    pl_2 = New G3dPolilinea(TRF1_prf_M_num + 1)

                    ind = 1
                    ' The "above" test wins when both hold. The inserted point takes its y from
                    ' footing vertex 2's cp2_cy entries, while the profile points below use vertex
                    ' 0's.
                    If TRF1_prf_M_z(0) > dis_punto_mur_0_.y Then
                        pl_1.Vertice(0) = New G3dPunto(dis_punto_mur_0_.x, cp2_cy(2, 0) + dz, dis_punto_mur_0_.y)
                        pl_2.Vertice(0) = New G3dPunto(dis_punto_mur_0_.x, cp2_cy(2, 1) + dz, dis_punto_mur_0_.y)
                    ElseIf TRF1_prf_M_z(0) < cp2_cz(2, 0) Then

                        pl_1.Vertice(0) = New G3dPunto(cp2_cx(2, 0), cp2_cy(2, 0) + dz, cp2_cz(2, 0))
                        pl_2.Vertice(0) = New G3dPunto(cp2_cx(2, 0), cp2_cy(2, 1) + dz, cp2_cz(2, 0))
                    End If

                Else
                    pl_1 = New G3dPolilinea(TRF1_prf_M_num)
                    pl_2 = New G3dPolilinea(TRF1_prf_M_num)
                End If
                For iv = 0 To TRF1_prf_M_num - 1
                    ' ind shifts every profile point by one slot when a leading point was
                    ' inserted, so slot 0 is never overwritten.
                    pl_1.Vertice(ind + iv) = New G3dPunto(TRF1_prf_M_x(iv), cp2_cy(0, 0) + dz, TRF1_prf_M_z(iv))
                    pl_2.Vertice(ind + iv) = New G3dPunto(TRF1_prf_M_x(iv), cp2_cy(0, 1) + dz, TRF1_prf_M_z(iv))
                    If cb_ter_vertici.Checked Then
                        iele.Add(New XnaEleIVBSferaColori(pl_1.Vertice(ind + iv), 1, Disegno3DConvertiColore(Color.Yellow), Disegno3DConvertiColore(Color.Yellow), 8, 8, False, False))
                        iele.Add(New XnaEleIVBSferaColori(pl_2.Vertice(ind + iv), 1, Disegno3DConvertiColore(Color.Yellow), Disegno3DConvertiColore(Color.Yellow), 8, 8, False, False))
                    End If


                Next


                If Me.cb_render.Checked = False Then
                    If cb_ter_trasp.Checked Then
                        ' Colours come from g_dp.ParGlo(0).ParColor(7). cb_ter_linee sets the
                        ' lines flag, and the transparent branch also passes True as the last
                        ' argument.
                        iele.Add(New XnaEleIVBPoli3dCollegateColori(pl_1, pl_2, Disegno3DConvertiColore(Col.moltiplicaAlpha(g_dp.ParGlo(0).ParColor(7), 0.4F)), Disegno3DConvertiColore(Col.moltiplicaAlpha(g_dp.ParGlo(0).ParColor(7), 0.4F)), 1, cb_ter_linee.Checked, True))
                    Else
                        iele.Add(New XnaEleIVBPoli3dCollegateColori(pl_1, pl_2, Disegno3DConvertiColore(g_dp.ParGlo(0).ParColor(7)), Disegno3DConvertiColore(g_dp.ParGlo(0).ParColor(7)), 1, cb_ter_linee.Checked, False))
                    End If
                Else
                    ' Textured mode lays "erba" quads between consecutive points of the two ends;
                    ' the profile is not closed, so no quad joins its last point back to its
                    ' first.
                    For i2 = 0 To pl_1.NumVertici - 2
                        Disegno3DQuadTex(iele, pl_1.Vertice(i2), pl_1.Vertice(i2 + 1), _
                                                       pl_2.Vertice(i2 + 1), pl_2.Vertice(i2), Disegno3DConvertiColore(Color.Brown), "erba", False)
                    Next
                End If

                ' Same rule as the first profile, applied with dis_punto_mur_3_ and footing vertex
                ' 3.
                pl_3 = New G3dPolilinea(TRF1_prf_V_num)
                pl_4 = New G3dPolilinea(TRF1_prf_V_num)
                ind = 0

                If TRF1_prf_V_z(0) > dis_punto_mur_3_.y Or TRF1_prf_V_z(0) < cp2_cz(3, 0) Then

                    pl_3 = New G3dPolilinea(TRF1_prf_V_num + 1)
                    pl_4 = New G3dPolilinea(TRF1_prf_V_num + 1)
                    ind = 1

                    If TRF1_prf_V_z(0) > dis_punto_mur_3_.y Then
                        pl_3.Vertice(0) = New G3dPunto(dis_punto_mur_3_.x, cp2_cy(3, 0) + dz, dis_punto_mur_3_.y)
                        pl_4.Vertice(0) = New G3dPunto(dis_punto_mur_3_.x, cp2_cy(3, 1) + dz, dis_punto_mur_3_.y)
                    ElseIf TRF1_prf_V_z(0) < cp2_cz(3, 0) Then

                        pl_3.Vertice(0) = New G3dPunto(cp2_cx(3, 0), cp2_cy(3, 0) + dz, cp2_cz(3, 0))
                        pl_4.Vertice(0) = New G3dPunto(cp2_cx(3, 0), cp2_cy(3, 1) + dz, cp2_cz(3, 0))
                    End If
                Else
                    pl_3 = New G3dPolilinea(TRF1_prf_V_num)
                    pl_4 = New G3dPolilinea(TRF1_prf_V_num)
                End If


                For iv = 0 To TRF1_prf_V_num - 1
                    pl_3.Vertice(ind + iv) = New G3dPunto(TRF1_prf_V_x(iv), cp2_cy(0, 0) + dz, TRF1_prf_V_z(iv))
                    pl_4.Vertice(ind + iv) = New G3dPunto(TRF1_prf_V_x(iv), cp2_cy(0, 1) + dz, TRF1_prf_V_z(iv))
                    If cb_ter_vertici.Checked Then
                        iele.Add(New XnaEleIVBSferaColori(pl_3.Vertice(ind + iv), 1, Disegno3DConvertiColore(Color.Yellow), Disegno3DConvertiColore(Color.Yellow), 8, 8, False, False))
                        iele.Add(New XnaEleIVBSferaColori(pl_4.Vertice(ind + iv), 1, Disegno3DConvertiColore(Color.Yellow), Disegno3DConvertiColore(Color.Yellow), 8, 8, False, False))
                    End If

                Next
                If Me.cb_render.Checked = False Then
                    If cb_ter_trasp.Checked Then
                        iele.Add(New XnaEleIVBPoli3dCollegateColori(pl_3, pl_4, Disegno3DConvertiColore(Col.moltiplicaAlpha(g_dp.ParGlo(0).ParColor(8), 0.4F)), Disegno3DConvertiColore(Col.moltiplicaAlpha(g_dp.ParGlo(0).ParColor(8), 0.4F)), 1, cb_ter_linee.Checked, True))
                    Else
                        iele.Add(New XnaEleIVBPoli3dCollegateColori(pl_3, pl_4, Disegno3DConvertiColore(g_dp.ParGlo(0).ParColor(8)), Disegno3DConvertiColore(g_dp.ParGlo(0).ParColor(8)), 1, cb_ter_linee.Checked, False))
                    End If
                Else
                    For i2 = 0 To pl_3.NumVertici - 2
                        Disegno3DQuadTex(iele, pl_3.Vertice(i2), pl_3.Vertice(i2 + 1), _
                                                               pl_4.Vertice(i2 + 1), pl_4.Vertice(i2), Disegno3DConvertiColore(Color.Brown), "erba", False)
                    Next

                End If

                ' Strata polygons are stored as poldb_str(polygon, stratum), with poldb_str_n(ist)
                ' polygons per stratum. Colour and texture name come from the stratum's soil entry
                ' selected by TRF1_str_punter.
                For ist = 0 To TRF1_str_num - 1

                    If cb_ter_trasp.Checked Then
                        colts = Col.moltiplicaAlpha(TRF1_ter_col(TRF1_str_punter(ist)), 0.4F)
                    Else
                        colts = TRF1_ter_col(TRF1_str_punter(ist))
                    End If

                    Dim text_terr As String = Disegno3DTextureStrato(TRF1_ter_desc(TRF1_str_punter(ist)))

                    For ist2 = 0 To poldb_str_n(ist) - 1
                        ' Only polygons with at least three vertices are drawn.
                        If poldb_str(ist2, ist).NumVertici - 1 >= 2 Then

                            Dim p1 As New G3dPolilinea
                            Dim p2 As New G3dPolilinea
                            ' The polygon returned by Trasportato is extruded between the copy's
                            ' two y ends, and both ends are closed by re-adding vertex 0.
                            Dim pst = poldb_str(ist2, ist).Trasportato(1, Not poldb_str(ist2, ist).Antiorario)
                            For iv = 0 To pst.NumVertici - 1
                                p1.Aggiungi(New G3dPunto(pst.Vertice(iv).x, cp2_cy(0, 0) + dz, pst.Vertice(iv).y))
                                p2.Aggiungi(New G3dPunto(pst.Vertice(iv).x, cp2_cy(0, 1) + dz, pst.Vertice(iv).y))
                            Next
                            p1.Aggiungi(New G3dPunto(pst.Vertice(0).x, cp2_cy(0, 0) + dz, pst.Vertice(0).y))
                            p2.Aggiungi(New G3dPunto(pst.Vertice(0).x, cp2_cy(0, 1) + dz, pst.Vertice(0).y))
                            If Me.cb_render.Checked = False Then
                                iele.Add(New XnaEleIVBPoli3dCollegateColori(p1, p2, Disegno3DConvertiColore(colts), Disegno3DConvertiColore(colts), 1, Me.cb_ter_linee.Checked, cb_ter_trasp.Checked))
                            Else
                                ' Starting at 1 and using i2-1, i2 covers every edge, including
                                ' the closing edge added above.
                                For i2 = 1 To p1.NumVertici - 1
                                    Disegno3DQuadTex(iele, p1.Vertice(i2 - 1), p1.Vertice(i2), _
                                                         p2.Vertice(i2), p2.Vertice(i2 - 1), Disegno3DConvertiColore(colts), text_terr, False)
                                Next
                            End If

                        End If
                    Next

                Next

                '-----------FALDA

                If Me.cb_ter_falda.Checked = True AndAlso TRF1_fld_si = True Then

                    ' The water-table polygon spans y from cp2_cy(0, 1) + dz - ESG1_intmod_val to
                    ' cp2_cy(0, 1) + dz. With cp2_cy(0, 1) = 300, ESG1_intmod_val = 300 and dz =
                    ' 0, that is 0 to 300. Its ends are not closed here.
                    Dim pol_fld As G2dPoligono = poldb_falda.Trasportato(2, Not poldb_falda.Antiorario)
                    Dim p11 As New G3dPolilinea(pol_fld.NumVertici)
                    Dim p22 As New G3dPolilinea(pol_fld.NumVertici)
                    For iv4 = 0 To p11.NumVertici - 1
                        p11.Vertice(iv4) = New G3dPunto(pol_fld.Vertice(iv4).x, cp2_cy(0, 1) + dz - ESG1_intmod_val, pol_fld.Vertice(iv4).y)
                        p22.Vertice(iv4) = New G3dPunto(pol_fld.Vertice(iv4).x, cp2_cy(0, 1) + dz, pol_fld.Vertice(iv4).y)
                    Next


                    ' Unless rendering with objects is on, the table is a single translucent blue
                    ' body with alpha 150 of 255, always passed with the last flag True.
                    If Me.cb_render.Checked = False OrElse Me.cb_render_ogg.Checked = False Then
                        Dim colfe As Color = Color.FromArgb(150, 140, 198, 255)
                        iele.Add(New XnaEleIVBPoli3dCollegateColori(p11, p22, Disegno3DConvertiColore(colfe), Disegno3DConvertiColore(colfe), 1, Me.cb_ter_linee.Checked, True))
                    Else
                        For i2 = 1 To p11.NumVertici - 1
                            Disegno3DQuadTex(iele, p11.Vertice(i2 - 1), p11.Vertice(i2), _
                                                    p22.Vertice(i2), p22.Vertice(i2 - 1), Disegno3DConvertiColore(colts), "falda", False)
                        Next
                    End If

                End If


                'zona1
                If TRF1_zona1_si AndAlso MideVan.G2d.DistanzaPuntoPunto(TRF1_zona1_p0, TRF1_zona1_p1) > 0.01 AndAlso MideVan.G2d.DistanzaPuntoPunto(TRF1_zona1_p1, TRF1_zona1_p2) > 0.01 Then


                    If cb_ter_trasp.Checked Then
                        colts = Col.moltiplicaAlpha(TRF1_ter_col(TRF1_zona1_punter), 0.4F)
                    Else
                        colts = TRF1_ter_col(TRF1_zona1_punter)
                    End If

                    Dim text_terr As String = Disegno3DTextureStrato(TRF1_ter_desc(TRF1_zona1_punter))


                    ' Zone polygons are kept in a one-dimensional list with poldb_zona1_n entries.
                    ' Otherwise the same three-vertex minimum and extrusion rules as the strata
                    ' apply.
                    For ist2 = 0 To poldb_zona1_n - 1
                        If poldb_zona1(ist2).NumVertici - 1 >= 2 Then

                            Dim p1 As New G3dPolilinea
                            Dim p2 As New G3dPolilinea
                            Dim pst = poldb_zona1(ist2).Trasportato(1, Not poldb_zona1(ist2).Antiorario)
                            For iv = 0 To pst.NumVertici - 1
                                p1.Aggiungi(New G3dPunto(pst.Vertice(iv).x, cp2_cy(0, 0) + dz, pst.Vertice(iv).y))
                                p2.Aggiungi(New G3dPunto(pst.Vertice(iv).x, cp2_cy(0, 1) + dz, pst.Vertice(iv).y))
                            Next
                            p1.Aggiungi(New G3dPunto(pst.Vertice(0).x, cp2_cy(0, 0) + dz, pst.Vertice(0).y))
                            p2.Aggiungi(New G3dPunto(pst.Vertice(0).x, cp2_cy(0, 1) + dz, pst.Vertice(0).y))
                            If Me.cb_render.Checked = False Then
                                iele.Add(New XnaEleIVBPoli3dCollegateColori(p1, p2, Disegno3DConvertiColore(colts), Disegno3DConvertiColore(colts), 1, Me.cb_ter_linee.Checked, cb_ter_trasp.Checked))
                            Else
                                For i2 = 1 To p1.NumVertici - 1
                                    Disegno3DQuadTex(iele, p1.Vertice(i2 - 1), p1.Vertice(i2), _
                                                         p2.Vertice(i2), p2.Vertice(i2 - 1), Disegno3DConvertiColore(colts), text_terr, False)
                                Next
                            End If

                        End If
                    Next
                End If

                'zona2
                If TRF1_zona2_si AndAlso MideVan.G2d.DistanzaPuntoPunto(TRF1_zona2_p0, TRF1_zona2_p1) > 0.01 AndAlso MideVan.G2d.DistanzaPuntoPunto(TRF1_zona2_p1, TRF1_zona2_p2) > 0.01 Then

                    If cb_ter_trasp.Checked Then
                        colts = Col.moltiplicaAlpha(TRF1_ter_col(TRF1_zona2_punter), 0.4F)
                    Else
                        colts = TRF1_ter_col(TRF1_zona2_punter)
                    End If

                    Dim text_terr As String = Disegno3DTextureStrato(TRF1_ter_desc(TRF1_zona2_punter))


                    For ist2 = 0 To poldb_zona2_n - 1
                        If poldb_zona2(ist2).NumVertici - 1 >= 2 Then

                            Dim p1 As New G3dPolilinea
                            Dim p2 As New G3dPolilinea
                            Dim pst = poldb_zona2(ist2).Trasportato(1, Not poldb_zona2(ist2).Antiorario)
                            For iv = 0 To pst.NumVertici - 1
                                p1.Aggiungi(New G3dPunto(pst.Vertice(iv).x, cp2_cy(0, 0) + dz, pst.Vertice(iv).y))
                                p2.Aggiungi(New G3dPunto(pst.Vertice(iv).x, cp2_cy(0, 1) + dz, pst.Vertice(iv).y))
                            Next
                            p1.Aggiungi(New G3dPunto(pst.Vertice(0).x, cp2_cy(0, 0) + dz, pst.Vertice(0).y))
                            p2.Aggiungi(New G3dPunto(pst.Vertice(0).x, cp2_cy(0, 1) + dz, pst.Vertice(0).y))
                            If Me.cb_render.Checked = False Then
                                iele.Add(New XnaEleIVBPoli3dCollegateColori(p1, p2, Disegno3DConvertiColore(colts), Disegno3DConvertiColore(colts), 1, Me.cb_ter_linee.Checked, cb_ter_trasp.Checked))
                            Else
                                For i2 = 1 To p1.NumVertici - 1
                                    Disegno3DQuadTex(iele, p1.Vertice(i2 - 1), p1.Vertice(i2), _
                                                         p2.Vertice(i2), p2.Vertice(i2 - 1), Disegno3DConvertiColore(colts), text_terr, False)
                                Next
                            End If

                        End If
                    Next

                End If

            End If
            '----------------------------------------------------------------------------
            'CARICHI
            If cb_car.Checked Then


                'carichi distribuiti forma trapezia - puntuali
                If CAR1_Tpun_si Then
                    ' Each load polygon polfr_P_fr(i6) is copied to both y ends. It is drawn as
                    ' pink sides plus two lighter pink end faces, without extra closing points.
                    For i6 = 0 To CAR1_Tpun_num - 1

                        Dim pc1 As New G3dPolilinea(polfr_P_fr(i6).NumVertici)
                        For iv = 0 To pc1.NumVertici - 1
                            pc1.Vertice(iv) = New G3dPunto(polfr_P_fr(i6).Vertice(iv).x, cp2_cy(0, 0) + dz, polfr_P_fr(i6).Vertice(iv).y)
                        Next

                        Dim pc2 As New G3dPolilinea(polfr_P_fr(i6).NumVertici)
                        For iv = 0 To pc1.NumVertici - 1
                            pc2.Vertice(iv) = New G3dPunto(polfr_P_fr(i6).Vertice(iv).x, cp2_cy(0, 1) + dz, polfr_P_fr(i6).Vertice(iv).y)
                        Next
                        iele.Add(New XnaEleIVBPoli3dCollegateColori(pc1, pc2, Disegno3DConvertiColore(Color.FromArgb(255, 255, 150, 255)), Disegno3DConvertiColore(Color.FromArgb(255, 255, 150, 255)), 1, True, False))
                        iele.Add(New XnaEleIVBPoligono3dColori(pc1, Disegno3DConvertiColore(Color.FromArgb(255, 255, 200, 255)), True, False))
                        iele.Add(New XnaEleIVBPoligono3dColori(pc2, Disegno3DConvertiColore(Color.FromArgb(255, 255, 200, 255)), True, False))

                    Next
                End If

                'carichi distribuiti forma trapezia - uniformi
                If CAR1_Tnas_si Then
                    ' Each load contributes polfr_N_fri, polfr_N_frf, and the parts 1 to
                    ' polfr_N_numfr-1 of polfr_N_fr_i. Part 0 is not drawn in the inner loop.
                    For i6 = 0 To CAR1_Tnas_num - 1
                        'trapezio non inondato
                        Dim pc11 As New G3dPolilinea(polfr_N_fri(i6).NumVertici)
                        For iv = 0 To pc11.NumVertici - 1
                            pc11.Vertice(iv) = New G3dPunto(polfr_N_fri(i6).Vertice(iv).x, cp2_cy(0, 0) + dz, polfr_N_fri(i6).Vertice(iv).y)
                        Next

                        Dim pc22 As New G3dPolilinea(polfr_N_fri(i6).NumVertici)
                        For iv = 0 To pc22.NumVertici - 1
                            pc22.Vertice(iv) = New G3dPunto(polfr_N_fri(i6).Vertice(iv).x, cp2_cy(0, 1) + dz, polfr_N_fri(i6).Vertice(iv).y)
                        Next
                        iele.Add(New XnaEleIVBPoli3dCollegateColori(pc11, pc22, Disegno3DConvertiColore(Color.FromArgb(255, 255, 150, 255)), Disegno3DConvertiColore(Color.FromArgb(255, 255, 150, 255)), 1, True, False))
                        iele.Add(New XnaEleIVBPoligono3dColori(pc11, Disegno3DConvertiColore(Color.FromArgb(255, 255, 200, 255)), True, False))
                        iele.Add(New XnaEleIVBPoligono3dColori(pc22, Disegno3DConvertiColore(Color.FromArgb(255, 255, 200, 255)), True, False))

                        'trapezio non inondato
                        Dim pc111 As New G3dPolilinea(polfr_N_frf(i6).NumVertici)
                        For iv = 0 To pc111.NumVertici - 1
                            pc111.Vertice(iv) = New G3dPunto(polfr_N_frf(i6).Vertice(iv).x, cp2_cy(0, 0) + dz, polfr_N_frf(i6).Vertice(iv).y)
                        Next

                        Dim pc222 As New G3dPolilinea(polfr_N_frf(i6).NumVertici)
                        For iv = 0 To pc222.NumVertici - 1
                            pc222.Vertice(iv) = New G3dPunto(polfr_N_frf(i6).Vertice(iv).x, cp2_cy(0, 1) + dz, polfr_N_frf(i6).Vertice(iv).y)
                        Next
                        iele.Add(New XnaEleIVBPoli3dCollegateColori(pc111, pc222, Disegno3DConvertiColore(Color.FromArgb(255, 255, 150, 255)), Disegno3DConvertiColore(Color.FromArgb(255, 255, 150, 255)), 1, True, False))
                        iele.Add(New XnaEleIVBPoligono3dColori(pc111, Disegno3DConvertiColore(Color.FromArgb(255, 255, 200, 255)), True, False))
                        iele.Add(New XnaEleIVBPoligono3dColori(pc222, Disegno3DConvertiColore(Color.FromArgb(255, 255, 200, 255)), True, False))

                        'trapezio parzialmente inondati
                        For i5 = 1 To polfr_N_numfr(i6) - 1
                            Dim pc1111 As New G3dPolilinea(polfr_N_fr_i(i6, i5).NumVertici)
                            For iv = 0 To pc1111.NumVertici - 1
                                pc1111.Vertice(iv) = New G3dPunto(polfr_N_fr_i(i6, i5).Vertice(iv).x, cp2_cy(0, 0) + dz, polfr_N_fr_i(i6, i5).Vertice(iv).y)
                            Next

                            Dim pc2222 As New G3dPolilinea(polfr_N_fr_i(i6, i5).NumVertici)
                            For iv = 0 To pc2222.NumVertici - 1
                                pc2222.Vertice(iv) = New G3dPunto(polfr_N_fr_i(i6, i5).Vertice(iv).x, cp2_cy(0, 1) + dz, polfr_N_fr_i(i6, i5).Vertice(iv).y)
                            Next
                            iele.Add(New XnaEleIVBPoli3dCollegateColori(pc1111, pc2222, Disegno3DConvertiColore(Color.FromArgb(255, 255, 150, 255)), Disegno3DConvertiColore(Color.FromArgb(255, 255, 150, 255)), 1, True, False))
                            iele.Add(New XnaEleIVBPoligono3dColori(pc1111, Disegno3DConvertiColore(Color.FromArgb(255, 255, 200, 255)), True, False))
                            iele.Add(New XnaEleIVBPoligono3dColori(pc2222, Disegno3DConvertiColore(Color.FromArgb(255, 255, 200, 255)), True, False))

                        Next
                    Next
                End If


                'carichi distribuiti a triangolo a farfalla

                If CAR1_Tst_si Then
                    Dim pl_ba As New G2dPunto
                    pl_ba = PuntoMedio(poldb_prfV_muro.Vertice(0), poldb_prfM_muro.Vertice(0), 0.5)
                    'strettoie giuseppina
                    If (CAR1_Tst_1_si AndAlso CAR1_Tst_N <> 0) OrElse (CAR1_Tst_2_si AndAlso CAR1_Tst_2_N <> 0) OrElse (CAR1_Tst_3_si AndAlso CAR1_Tst_3_N <> 0) Then
                        Dim pl_st1 As New G3dPolilinea(polfr_tst_giu.NumVertici)
                        For iv = 0 To pl_st1.NumVertici - 1
                            pl_st1.Vertice(iv) = New G3dPunto(polfr_tst_giu.Vertice(iv).x, cp2_cy(0, 0) + dz, polfr_tst_giu.Vertice(iv).y)
                        Next

                        Dim pl_st2 As New G3dPolilinea(polfr_tst_giu.NumVertici)
                        For iv = 0 To pl_st1.NumVertici - 1
                            pl_st2.Vertice(iv) = New G3dPunto(polfr_tst_giu.Vertice(iv).x, cp2_cy(0, 1) + dz, polfr_tst_giu.Vertice(iv).y)
                        Next
                        iele.Add(New XnaEleIVBPoli3dCollegateColori(pl_st1, pl_st2, Disegno3DConvertiColore(Color.FromArgb(255, 255, 100, 100)), Disegno3DConvertiColore(Color.FromArgb(255, 255, 79, 79)), 1, True, False))
                        iele.Add(New XnaEleIVBPoligono3dColori(pl_st1, Disegno3DConvertiColore(Color.Red), True, False))
                        iele.Add(New XnaEleIVBPoligono3dColori(pl_st2, Disegno3DConvertiColore(Color.Red), True, False))

                    End If
                    'strettoie manciugia
                    If (CAR1_Tst_1_si AndAlso CAR1_Tst_M <> 0) OrElse (CAR1_Tst_2_si AndAlso CAR1_Tst_2_M <> 0) OrElse (CAR1_Tst_3_si AndAlso CAR1_Tst_3_M <> 0) Then
                        Dim pl_st1 As New G3dPolilinea(polfr_tst_Ma.NumVertici)
                        For iv = 0 To pl_st1.NumVertici - 1
                            pl_st1.Vertice(iv) = New G3dPunto(polfr_tst_Ma.Vertice(iv).x, cp2_cy(0, 0) + dz, polfr_tst_Ma.Vertice(iv).y)
                        Next

                        Dim pl_st2 As New G3dPolilinea(polfr_tst_Ma.NumVertici)
                        For iv = 0 To pl_st1.NumVertici - 1
                            pl_st2.Vertice(iv) = New G3dPunto(polfr_tst_Ma.Vertice(iv).x, cp2_cy(0, 1) + dz, polfr_tst_Ma.Vertice(iv).y)
                        Next
                        iele.Add(New XnaEleIVBPoli3dCollegateColori(pl_st1, pl_st2, Disegno3DConvertiColore(Color.FromArgb(255, 255, 100, 100)), Disegno3DConvertiColore(Color.FromArgb(255, 255, 79, 79)), 1, True, False))
                        iele.Add(New XnaEleIVBPoligono3dColori(pl_st1, Disegno3DConvertiColore(Color.Red), True, False))
                        iele.Add(New XnaEleIVBPoligono3dColori(pl_st2, Disegno3DConvertiColore(Color.Red), True, False))
                    End If
                    If (CAR1_Tst_1_si AndAlso CAR1_Tst_T <> 0) OrElse (CAR1_Tst_2_si AndAlso CAR1_Tst_2_T <> 0) OrElse (CAR1_Tst_3_si AndAlso CAR1_Tst_3_T <> 0) Then
                        Dim pl_st1 As New G3dPolilinea(polfr_tst_sx.NumVertici)
                        For iv = 0 To pl_st1.NumVertici - 1
                            pl_st1.Vertice(iv) = New G3dPunto(polfr_tst_sx.Vertice(iv).x, cp2_cy(0, 0) + dz, polfr_tst_sx.Vertice(iv).y)
                        Next

                        Dim pl_st2 As New G3dPolilinea(polfr_tst_sx.NumVertici)
                        For iv = 0 To pl_st1.NumVertici - 1
                            pl_st2.Vertice(iv) = New G3dPunto(polfr_tst_sx.Vertice(iv).x, cp2_cy(0, 1) + dz, polfr_tst_sx.Vertice(iv).y)
                        Next
                        iele.Add(New XnaEleIVBPoli3dCollegateColori(pl_st1, pl_st2, Disegno3DConvertiColore(Color.FromArgb(255, 255, 100, 100)), Disegno3DConvertiColore(Color.FromArgb(255, 255, 79, 79)), 1, True, False))
                        iele.Add(New XnaEleIVBPoligono3dColori(pl_st1, Disegno3DConvertiColore(Color.Red), True, False))
                        iele.Add(New XnaEleIVBPoligono3dColori(pl_st2, Disegno3DConvertiColore(Color.Red), True, False))
                    End If


                End If

                'carichi distribuiti puntuali
                If CAR1_Spun_si Then

                    ' For each load, up to three bodies are drawn, one for each of CAR1_Spun_N,
                    ' CAR1_Spun_T and CAR1_Spun_M that is nonzero. All three use the same red side
                    ' and face colours.
                    For isp = 0 To CAR1_Spun_num - 1

                        If CAR1_Spun_N(isp) <> 0 Then
                            'giuseppina
                            Dim pc1 As New G3dPolilinea(polfr_pun_giu(isp).NumVertici)
                            For iv = 0 To pc1.NumVertici - 1
                                pc1.Vertice(iv) = New G3dPunto(polfr_pun_giu(isp).Vertice(iv).x, cp2_cy(0, 0) + dz, polfr_pun_giu(isp).Vertice(iv).y)
                            Next

                            Dim pc2 As New G3dPolilinea(polfr_pun_giu(isp).NumVertici)
                            For iv = 0 To pc1.NumVertici - 1
                                pc2.Vertice(iv) = New G3dPunto(polfr_pun_giu(isp).Vertice(iv).x, cp2_cy(0, 1) + dz, polfr_pun_giu(isp).Vertice(iv).y)
                            Next
                            iele.Add(New XnaEleIVBPoli3dCollegateColori(pc1, pc2, Disegno3DConvertiColore(Color.FromArgb(255, 255, 100, 100)), Disegno3DConvertiColore(Color.FromArgb(255, 255, 79, 79)), 1, True, False))
                            iele.Add(New XnaEleIVBPoligono3dColori(pc1, Disegno3DConvertiColore(Color.Red), True, False))
                            iele.Add(New XnaEleIVBPoligono3dColori(pc2, Disegno3DConvertiColore(Color.Red), True, False))

                        End If
                        If CAR1_Spun_T(isp) <> 0 Then
                            'trapezi non inondati
                            Dim pc1 As New G3dPolilinea(polfr_pun_sx(isp).NumVertici)
                            For iv = 0 To pc1.NumVertici - 1
                                pc1.Vertice(iv) = New G3dPunto(polfr_pun_sx(isp).Vertice(iv).x, cp2_cy(0, 0) + dz, polfr_pun_sx(isp).Vertice(iv).y)
                            Next

                            Dim pc2 As New G3dPolilinea(polfr_pun_sx(isp).NumVertici)
                            For iv = 0 To pc1.NumVertici - 1
                                pc2.Vertice(iv) = New G3dPunto(polfr_pun_sx(isp).Vertice(iv).x, cp2_cy(0, 1) + dz, polfr_pun_sx(isp).Vertice(iv).y)
                            Next
                            iele.Add(New XnaEleIVBPoli3dCollegateColori(pc1, pc2, Disegno3DConvertiColore(Color.FromArgb(255, 255, 100, 100)), Disegno3DConvertiColore(Color.FromArgb(255, 255, 79, 79)), 1, True, False))
                            iele.Add(New XnaEleIVBPoligono3dColori(pc1, Disegno3DConvertiColore(Color.Red), True, False))
                            iele.Add(New XnaEleIVBPoligono3dColori(pc2, Disegno3DConvertiColore(Color.Red), True, False))


                        End If
                        If CAR1_Spun_M(isp) <> 0 Then

                            ' manciugia
                            Dim pc1 As New G3dPolilinea(polfr_pun_Ma(isp).NumVertici)
                            For iv = 0 To pc1.NumVertici - 1
                                pc1.Vertice(iv) = New G3dPunto(polfr_pun_Ma(isp).Vertice(iv).x, cp2_cy(0, 0) + dz, polfr_pun_Ma(isp).Vertice(iv).y)
                            Next

                            Dim pc2 As New G3dPolilinea(polfr_pun_Ma(isp).NumVertici)
                            For iv = 0 To pc1.NumVertici - 1
                                pc2.Vertice(iv) = New G3dPunto(polfr_pun_Ma(isp).Vertice(iv).x, cp2_cy(0, 1) + dz, polfr_pun_Ma(isp).Vertice(iv).y)
                            Next
                            iele.Add(New XnaEleIVBPoli3dCollegateColori(pc1, pc2, Disegno3DConvertiColore(Color.FromArgb(255, 255, 100, 100)), Disegno3DConvertiColore(Color.FromArgb(255, 255, 79, 79)), 1, True, False))
                            iele.Add(New XnaEleIVBPoligono3dColori(pc1, Disegno3DConvertiColore(Color.Red), True, False))
                            iele.Add(New XnaEleIVBPoligono3dColori(pc2, Disegno3DConvertiColore(Color.Red), True, False))


                        End If
                    Next
                End If

            End If

            '----------------

            If Me.cb_render.Checked = True AndAlso Me.cb_render_ogg.Checked = True Then
                ' Decorative models alternate by copy: even copies get "alb1" at 10% along
                ' poldb_prfM, odd copies get "alb2" at 15%.
                If i Mod 2 = 0 Then

                    Dim trf As New XnaTrFissa
                    ' Scale is capped: with a last ESG1_elev_conc_h of 1000, 0.6·1000 = 600 is
                    ' capped to 550. This reads index ESG1_elev_conc_num - 1, so it needs at least
                    ' one entry.
                    Dim sf As Double = Math.Min(550, 0.6 * ESG1_elev_conc_h(ESG1_elev_conc_num - 1))
                    trf.ImpostaScala(sf, sf, sf)
                    ' The tree stands a tenth of the way along the profile from its first vertex.
                    ' With xFirst = -100 and xLast = 1000 it gives -100 + 110 = 10.
                    Dim delta As Double = poldb_prfM.Vertice(0).x + 0.1 * (poldb_prfM.Vertice(poldb_prfM.NumVertici - 1).x - poldb_prfM.Vertice(0).x)

                    ' pbk starts at z 0 and is dropped along the y direction of the 2D profile
                    ' onto the first segment that IntersecaSegmentoRetta reports as a hit (return
                    ' 1). If no segment is hit, pbk keeps its starting point.
                    Dim pbk As New G2dPunto(delta, 0.0)
                    For i5 = 0 To poldb_prfM.NumVertici - 2
                        If G2d.IntersecaSegmentoRetta(poldb_prfM.Vertice(i5), poldb_prfM.Vertice(i5 + 1), pbk, G2dVettore.VersoreJy, pbk) = 1 Then
                            Exit For
                        End If
                    Next
                    ' The y translation ESG1_intmod_val·i equals this copy's dz, and the height
                    ' comes from the profile hit found above.
                    trf.ImpostaTraslazione(pbk.x, ESG1_intmod_val * i, pbk.y)

                    Dim ele As New XnaEleModello("alb1", trf, "alb1")
                    iele.Add(ele)

                Else

                    Dim trf As New XnaTrFissa
                    ' The second model's cap is 400 at half the height: for 1000, 0.5·1000 = 500
                    ' is capped to 400.
                    Dim sf As Double = Math.Min(400, 0.5 * ESG1_elev_conc_h(ESG1_elev_conc_num - 1))
                    trf.ImpostaScala(sf, sf, sf)
                    ' Same placement rule at 15%: with first x -100 and last x 1000, delta = -100
                    ' + 0.15·1100 = 65.
                    Dim delta As Double = poldb_prfM.Vertice(0).x + 0.15 * (poldb_prfM.Vertice(poldb_prfM.NumVertici - 1).x - poldb_prfM.Vertice(0).x)

                    Dim pbk As New G2dPunto(delta, 0.0)
                    For i5 = 0 To poldb_prfM.NumVertici - 2
                        If G2d.IntersecaSegmentoRetta(poldb_prfM.Vertice(i5), poldb_prfM.Vertice(i5 + 1), pbk, G2dVettore.VersoreJy, pbk) = 1 Then
                            Exit For
                        End If
                    Next
                    trf.ImpostaTraslazione(pbk.x, ESG1_intmod_val * i, pbk.y)

                    Dim ele As New XnaEleModello("alb2", trf, "alb2")
                    iele.Add(ele)

                End If
            End If
        Next
    End Sub
End Class
