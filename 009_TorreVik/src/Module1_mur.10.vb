' Creates the drawing layers that the rest of the program draws on, and maintains the elevation
' segments (conci) stored in the parallel ESG1_elev_* arrays. ESG1_elev_conc_h holds, for each
' segment, the cumulative depth of its bottom below ESG1_elev_conc_z_pf. ESG1_elev_punSez_sup/inf
' give the index into the se2_* section tables of the section at the segment's top and at its
' bottom. co3_estremi_z turns the depths into top and bottom z values, co3_concio_da_z_ maps a z
' back to a segment, and co3_delta_x_ interpolates a horizontal shift that co3_sezione_da_x_ and
' co3_spacca_concio_ use when building intermediate sections. Every section deletion here is
' followed by renumbering the segment pointers so they keep naming the same sections.
Option Strict Off

Imports Ambiente
Imports MideVan

Partial Module Module1_mur

    ''' <summary>
    ''' Existing layers are left as they are, except Fondazione, which is made non-selectable
    ''' whether or not it already existed. New layers are non-selectable except Muro, Temporaneo,
    ''' TempTXT, FEM, DEF and Temp, whose selectability is not set. ProfiliTerreno is the only layer
    ''' explicitly made selectable, trappable and readable.
    ''' </summary>
    Sub PreparaTuttiILayerDelMinicad(ByVal dis As MideVan.ICadDisegno)

        'crea i livelli se non esistono. Se si, li resetta
        If dis.Livelli.Contiene("Terreno_pol") = False Then
            dis.Livelli.Crea("Terreno_pol", False)
            dis.Livelli.StatoSelezionabile("Terreno_pol") = False
        End If

        If dis.Livelli.Contiene("Terreno") = False Then
            dis.Livelli.Crea("Terreno", False)
            dis.Livelli.StatoSelezionabile("Terreno") = False
        End If

        If dis.Livelli.Contiene("Dente") = False Then
            dis.Livelli.Crea("Dente", False)
            dis.Livelli.StatoSelezionabile("Dente") = False
        End If

        If dis.Livelli.Contiene("Rivestimento") = False Then
            dis.Livelli.Crea("Rivestimento", False)
            dis.Livelli.StatoSelezionabile("Rivestimento") = False
        End If

        If dis.Livelli.Contiene("Pali") = False Then
            dis.Livelli.Crea("Pali", False)
            dis.Livelli.StatoSelezionabile("Pali") = False
        End If

        If dis.Livelli.Contiene("Conci") = False Then
            dis.Livelli.Crea("Conci", False)
            dis.Livelli.StatoSelezionabile("Conci") = False
        End If

        ' Unlike the other blocks, this branch also runs when the layer already exists, so
        ' Fondazione always ends up non-selectable.
        If dis.Livelli.Contiene("Fondazione") Then
            dis.Livelli.StatoSelezionabile("Fondazione") = False
        Else
            dis.Livelli.Crea("Fondazione", False)
            dis.Livelli.StatoSelezionabile("Fondazione") = False
        End If

        If dis.Livelli.Contiene("Conci_pianta") = False Then
            dis.Livelli.Crea("Conci_pianta", False)
            dis.Livelli.StatoSelezionabile("Conci_pianta") = False
        End If

        If dis.Livelli.Contiene("Muro") = False Then
            dis.Livelli.Crea("Muro", False)
        End If

        If dis.Livelli.Contiene("Dente_p") = False Then
            dis.Livelli.Crea("Dente_p", False)
            dis.Livelli.StatoSelezionabile("Dente_p") = False
        End If

        If dis.Livelli.Contiene("Tiranti") = False Then
            dis.Livelli.Crea("Tiranti", False)
            dis.Livelli.StatoSelezionabile("Tiranti") = False
        End If

        If dis.Livelli.Contiene("Pali_p") = False Then
            dis.Livelli.Crea("Pali_p", False)
            dis.Livelli.StatoSelezionabile("Pali_p") = False
        End If

        If dis.Livelli.Contiene("ProfiliTerreno") = False Then
            dis.Livelli.Crea("ProfiliTerreno", False)
            dis.Livelli.StatoSelezionabile("ProfiliTerreno") = True
            dis.Livelli.StatoIntrappolabile("ProfiliTerreno") = True
            dis.Livelli.StatoLeggibile("ProfiliTerreno") = True
        End If

        If dis.Livelli.Contiene("SpTer") = False Then
            dis.Livelli.Crea("SpTer", False)
            dis.Livelli.StatoSelezionabile("SpTer") = False
        End If

        If dis.Livelli.Contiene("Ris") = False Then
            dis.Livelli.Crea("Ris", False)
            dis.Livelli.StatoSelezionabile("Ris") = False
        End If

        If dis.Livelli.Contiene("StabCentri") = False Then
            dis.Livelli.Crea("StabCentri", False)
            dis.Livelli.StatoSelezionabile("StabCentri") = False
        End If

        If dis.Livelli.Contiene("StabPendio") = False Then
            dis.Livelli.Crea("StabPendio", False)
            dis.Livelli.StatoSelezionabile("StabPendio") = False
        End If

        If dis.Livelli.Contiene("Ferri_muro") = False Then
            dis.Livelli.Crea("Ferri_muro", False)
            dis.Livelli.StatoSelezionabile("Ferri_muro") = False
        End If

        If dis.Livelli.Contiene("Ferri_esp_muro") = False Then
            dis.Livelli.Crea("Ferri_esp_muro", False)
            dis.Livelli.StatoSelezionabile("Ferri_esp_muro") = False
        End If

        If dis.Livelli.Contiene("Ferri_fond_dente") = False Then
            dis.Livelli.Crea("Ferri_fond_dente", False)
            dis.Livelli.StatoSelezionabile("Ferri_fond_dente") = False
        End If

        If dis.Livelli.Contiene("Ferri_fond") = False Then
            dis.Livelli.Crea("Ferri_fond", False)
            dis.Livelli.StatoSelezionabile("Ferri_fond") = False
        End If

        If dis.Livelli.Contiene("Ferri_esp_fond") = False Then
            dis.Livelli.Crea("Ferri_esp_fond", False)
            dis.Livelli.StatoSelezionabile("Ferri_esp_fond") = False
        End If

        If dis.Livelli.Contiene("Carichi") = False Then
            dis.Livelli.Crea("Carichi", False)
            dis.Livelli.StatoSelezionabile("Carichi") = False
        End If

        If dis.Livelli.Contiene("Temporaneo") = False Then
            dis.Livelli.Crea("Temporaneo", False)
        End If
        If dis.Livelli.Contiene("TempTXT") = False Then
            dis.Livelli.Crea("TempTXT", False)
        End If

        If dis.Livelli.Contiene("FEM") = False Then
            dis.Livelli.Crea("FEM", False)
        End If
        If dis.Livelli.Contiene("DEF") = False Then
            dis.Livelli.Crea("DEF", False)
        End If

        If dis.Livelli.Contiene("Temp") = False Then
            dis.Livelli.Crea("Temp", False)
        End If

    End Sub


#Region "Concio_3"
    '
    ' concio 3 -- elevazioni
    '


    Friend Function co3_delta_x_(ByVal icon As Integer, ByVal supinf As Integer) As Double
        ' calcolo variazione in x generica del concio: lo spostamento di tutti i punti sup o inf 
        ' NON HA NIENTE A CHE VEDE CON QUALLE DELLE SEZIONI che si calcola COME DIFFERENZE (di x) tra estremi monte e estremi valle
        co3_delta_x_ = 0

        Dim isez As Integer
        Dim y As Double
        Dim zmax As Double, zmin As Double
        ' The three-argument overload fills zsup then zinf, so here zmax is the segment's top z
        ' and zmin its bottom z.
        co3_estremi_z(icon, zmax, zmin)

        isez = ESG1_elev_punSez_sup(icon)
        y = ESG1_elev_conc_y1(icon)
        Dim z As Double = zmax
        ' supinf = 0 takes the top section, offset y1 and top z; supinf = 1 takes the bottom
        ' section, offset y2 and bottom z.
        If supinf = 1 Then
            isez = ESG1_elev_punSez_inf(icon)
            y = ESG1_elev_conc_y2(icon)
            z = zmin
        End If

        Dim dvar As Double = 0
        Select Case ESG1_elev_filo_tipo
            Case Tipo_Filo.a_monte
                ' Shift is measured relative to the top section of segment 0, so that section
                ' always gets 0 from this term. A linear batter term is added: with z_pf = 0,
                ' total height 300 and deltay = 30, z = -300 adds 300*30/300 = 30, and z = 0 adds
                ' 0.
                dvar = (se3_estradosso_inf_(isez, True) - se3_estradosso_inf_(ESG1_elev_punSez_sup(0), True))
                Dim delt As Double = (ESG1_elev_conc_z_pf - z) * ESG1_elev_filo_deltay / co3_h_tot_()
                dvar += delt
            Case Tipo_Filo.a_valle
                dvar = (se3_estradosso_sup_(isez, True) - se3_estradosso_sup_(ESG1_elev_punSez_sup(0), True))
                Dim delt As Double = (ESG1_elev_conc_z_pf - z) * ESG1_elev_filo_deltay / co3_h_tot_()
                dvar += delt
            Case Else
                ' For any other alignment type the stored offsets are used directly, relative to
                ' y1 of segment 0.
                dvar += -ESG1_elev_conc_y1(0) + y
        End Select
        co3_delta_x_ = dvar
    End Function

    Friend Function co3_delta_x_(ByVal z As Double, Optional ByVal prodov As Integer = 0) As Double

        co3_delta_x_ = 0

        ' Returns 0 when z lies in no segment. prodov picks the segment for a z sitting exactly on
        ' a shared boundary (see co3_concio_da_z_).
        Dim icon As Integer = co3_concio_da_z_(z, prodov)
        If icon < 0 Then Exit Function

        Dim zmax As Double, zmin As Double
        ' Arguments are passed in swapped order, so zmin here receives the top z and zmax the
        ' bottom z.
        co3_estremi_z(icon, zmin, zmax)

        Dim y1 As Double = co3_delta_x_(icon, 0)
        Dim y2 As Double = co3_delta_x_(icon, 1)

        ' Linear interpolation from the bottom value y2 to the top value y1. With top 0, bottom
        ' -300, y1 = 0, y2 = 30 and z = -150, the result is 30 + 150*(-30)/300 = 15.
        co3_delta_x_ = y2 + ((z - zmax) * (y1 - y2) / (zmin - zmax))

    End Function


    ''' <summary>
    ''' Heights are cumulative, so a segment's own height is the difference from the previous entry:
    ''' h = {300, 350} gives segment 1 a height of 50.
    ''' </summary>
    Friend Function co3_h_(ByVal icon As Integer) As Double
        If icon = 0 Then
            co3_h_ = ESG1_elev_conc_h(0)
        Else
            co3_h_ = ESG1_elev_conc_h(icon) - ESG1_elev_conc_h(icon - 1)
        End If
    End Function
    Friend Function co3_h_tot_() As Double
        ' altezza dell'ultimo concio
        co3_h_tot_ = ESG1_elev_conc_h(ESG1_elev_conc_num - 1)
    End Function


    ''' <summary>
    ''' With z_pf = 0 and h = {300, 350}, segment 1 spans from -300 at the top down to -350. The top
    ''' of a segment is exactly the bottom of the previous one.
    ''' </summary>
    Friend Sub co3_estremi_z(ByVal icon As Integer, ByRef zsup As Double, ByRef zinf As Double)
        If icon = 0 Then
            zsup = ESG1_elev_conc_z_pf
            zinf = ESG1_elev_conc_z_pf - ESG1_elev_conc_h(0)
        Else
            zsup = ESG1_elev_conc_z_pf - ESG1_elev_conc_h(icon - 1)
            zinf = ESG1_elev_conc_z_pf - ESG1_elev_conc_h(icon)
        End If

    End Sub

    Friend Function co3_z_medio_(ByVal icon As Integer) As Double
        Dim zsup As Double, zinf As Double
        ' Arguments are swapped relative to their names, which does not affect the midpoint.
        co3_estremi_z(icon, zinf, zsup)
        co3_z_medio_ = 0.5 * (zsup + zinf)
    End Function


    ''' <summary>
    ''' x is the negated section y plus the segment shift. totpar = 0 uses the section's global y
    ''' min/max; any other value uses its lower and upper extrados. xmon comes from the minimum-y
    ''' side and xval from the maximum-y side.
    ''' </summary>
    Friend Sub co3_estremi_x(ByVal icon As Integer, ByVal supinf As Integer, ByVal totpar As Integer, ByRef xmon As Double, ByRef xval As Double)

        Dim isez As Integer
        isez = ESG1_elev_punSez_sup(icon)
        If supinf = 1 Then
            isez = ESG1_elev_punSez_inf(icon)
        End If

        Dim var As Double
        var = co3_delta_x_(icon, supinf)
        If totpar = 0 Then
            xmon = -se2_ymiG(isez) + var
            xval = -se2_ymaG(isez) + var
        Else
            xmon = -se3_estradosso_inf_(isez, True) + var
            xval = -se3_estradosso_sup_(isez, True) + var
        End If
    End Sub

    Friend Sub co3_estremi_x_tot(ByVal totpar As Integer, ByRef xmin As Double, ByRef xmax As Double)
        Dim y1 As Double
        Dim y2 As Double
        Dim ic As Integer

        xmin = 0.0 ' trovare un valore x sicuramente interno al concio per iniziare lo studio
        xmax = 0.0

        If ESG1_elev_conc_num <= 0 Then Exit Sub

        ' Seeds the range from the top of segment 0 so that the initial zeros do not bias the
        ' min/max. The call returns xmon into xmax and xval into xmin, matching the order used
        ' inside the loop.
        co3_estremi_x(0, 0, totpar, xmax, xmin)

        For ic = 0 To ESG1_elev_conc_num - 1
            ' Checks both the top (0) and the bottom (1) section of every segment.
            For i As Integer = 0 To 1
                co3_estremi_x(ic, i, totpar, y2, y1)
                xmin = Math.Min(xmin, y1)
                xmax = Math.Max(xmax, y2)
            Next
        Next

    End Sub

    ''' <summary>
    ''' The four-argument overload reads the stored global z extent of the referenced section
    ''' itself, not the segment's elevation band.
    ''' </summary>
    Friend Sub co3_estremi_z(ByVal icon As Integer, ByVal supinf As Integer, ByRef zmin As Double, ByRef zmax As Double)
        Dim isez As Integer
        isez = ESG1_elev_punSez_sup(icon)
        If supinf = 1 Then
            isez = ESG1_elev_punSez_inf(icon)
        End If
        zmin = se2_zmiG(isez)
        zmax = se2_zmaG(isez)
    End Sub

    Friend Sub co3_estremi_z_tot(ByRef zmin As Double, ByRef zmax As Double)
        Dim y1 As Double
        Dim y2 As Double
        Dim ic As Integer

        zmin = 0.0 ' trovare un valore x sicuramente interno al concio per iniziare lo studio
        zmax = 0.0

        If ESG1_elev_conc_num <= 0 Then Exit Sub

        ' Seeding from segment 0's top section keeps the 0.0 defaults out of the result whenever
        ' at least one segment exists.
        co3_estremi_z(0, 0, zmin, zmax)

        For ic = 0 To ESG1_elev_conc_num - 1
            For i As Integer = 0 To 1
                co3_estremi_z(ic, i, y1, y2)
                zmin = Math.Min(zmin, y1)
                zmax = Math.Max(zmax, y2)
            Next
        Next

    End Sub

    ''' <summary>
    ''' Returns -1 when z falls in no segment. Each segment's top and bottom z are compared with a
    ''' 1e-6 tolerance.
    ''' </summary>
    Friend Function co3_concio_da_z_(ByVal z As Double, Optional ByVal prodov As Integer = 0) As Integer

        co3_concio_da_z_ = -1

        For icon As Integer = 0 To ESG1_elev_conc_num - 1

            Dim zmax As Double, zmin As Double
            ' As in co3_delta_x_, zmin gets the top z and zmax the bottom z, so the interior test
            ' below reads zmax < z < zmin.
            co3_estremi_z(icon, zmin, zmax)

            ' A boundary shared by segments icon-1 and icon is already caught by the bottom test
            ' of icon-1 in the previous pass. In practice this test matters only at the top of
            ' segment 0, which returns 0 for any prodov.
            If Math.Abs(z - zmin) < 0.000001 Then ' va controllata maggiore o minore TOLLERANZA6
                If prodov = 0 Then
                    If icon = 0 Then
                        co3_concio_da_z_ = 0
                    Else
                        co3_concio_da_z_ = icon - 1
                    End If
                Else
                    co3_concio_da_z_ = icon
                End If
                Exit Function
            End If

            ' On a shared bottom boundary, prodov = 1 picks the segment below and other values
            ' keep the upper one. For example, with z_pf = 0, h = {300, 350} and z = -300, prodov
            ' 0 gives 0 and prodov 1 gives 1. At the bottom of the last segment, prodov 1 stays on
            ' the last.
            If Math.Abs(z - zmax) < 0.000001 Then
                If prodov = 1 Then
                    If icon = ESG1_elev_conc_num - 1 Then
                        co3_concio_da_z_ = ESG1_elev_conc_num - 1
                    Else
                        co3_concio_da_z_ = icon + 1
                    End If
                Else
                    co3_concio_da_z_ = icon
                End If
                Exit Function
            End If

            If z < zmin AndAlso z > zmax Then
                co3_concio_da_z_ = icon
                Exit Function
            End If

        Next
    End Function

    ''' <summary>
    ''' Pointers that named the removed section are reset to section 0, and pointers above it are
    ''' decremented to follow the shift of the later sections.
    ''' </summary>
    Friend Sub co3_elimina_sezione(ByRef psez As Integer)
        se3_elimina_sezione(psez)

        For ic As Integer = 0 To ESG1_elev_conc_num - 1
            If ESG1_elev_punSez_sup(ic) = psez Then
                ESG1_elev_punSez_sup(ic) = 0
            Else
                If ESG1_elev_punSez_sup(ic) > psez Then
                    ESG1_elev_punSez_sup(ic) -= 1
                End If

            End If
            If ESG1_elev_punSez_inf(ic) = psez Then
                ESG1_elev_punSez_inf(ic) = 0
            Else
                If ESG1_elev_punSez_inf(ic) > psez Then
                    ESG1_elev_punSez_inf(ic) -= 1
                End If

            End If


        Next

    End Sub

    Friend Function co3_sezione_utilizzata_(ByVal psez As Integer) As Boolean
        co3_sezione_utilizzata_ = False
        For ic As Integer = 0 To ESG1_elev_conc_num - 1
            If psez = ESG1_elev_punSez_inf(ic) OrElse psez = ESG1_elev_punSez_sup(ic) Then
                co3_sezione_utilizzata_ = True
                Exit Function
            End If
        Next
    End Function

    ''' <summary>
    ''' Segment icdt is skipped entirely. SoI values other than 0 and 1 make both pointers count.
    ''' </summary>
    Friend Function co3_sezione_utilizzata_(ByVal psez As Integer, ByVal icdt As Integer, ByVal SoI As Integer) As Boolean
        co3_sezione_utilizzata_ = False
        For ic As Integer = 0 To ESG1_elev_conc_num - 1
            ' se 0 guarda solo le sup e se 1 solo le inf, cioé IGNORA le sup se SoI = 1 o le inf se SoI = 0
            If psez = ESG1_elev_punSez_inf(ic) And Not (SoI = 1) And Not ic = icdt Then
                co3_sezione_utilizzata_ = True
                Exit Function
            End If
            If psez = ESG1_elev_punSez_sup(ic) And Not (SoI = 0) And Not ic = icdt Then
                co3_sezione_utilizzata_ = True
                Exit Function
            End If
        Next
    End Function

    Friend Function co3_numero_sezioni_utilizzate_() As Integer
        Dim out As Integer = 0
        For ise As Integer = 0 To se2_nro - 1
            If co3_sezione_utilizzata_(ise) Then
                out += 1
            End If
        Next
        co3_numero_sezioni_utilizzate_ = out
    End Function

    Friend Sub co3_elimina_sezioni_inutilizzate()
        Dim ise As Integer = 0
        ' ise is not advanced after a deletion, because the next section now occupies the same
        ' index. The loop bound is re-read on every pass.
        Do While ise < se2_nro
            If co3_sezione_utilizzata_(ise) = False Then
                se3_elimina_sezione(ise)
                For ic As Integer = 0 To ESG1_elev_conc_num - 1
                    If ESG1_elev_punSez_sup(ic) > ise Then ESG1_elev_punSez_sup(ic) -= 1
                    If ESG1_elev_punSez_inf(ic) > ise Then ESG1_elev_punSez_inf(ic) -= 1
                Next
            Else
                ise += 1
            End If
        Loop
    End Sub

    Friend Sub co3_elimina_sezioni_duplicate()
        Dim ise As Integer = 0
        Do While ise < se2_nro
            Dim ise2 As Integer = ise + 1
            Do While ise2 < se2_nro
                ' Sections are compared with zero tolerance. The duplicate ise2 is deleted,
                ' pointers to it are redirected to ise, higher pointers are decremented, and ise2
                ' stays put to test the section that shifted into its slot.
                If se3_uguale_sezione_(ise, ise2, 0.0) Then
                    se3_elimina_sezione(ise2)
                    For ic As Integer = 0 To ESG1_elev_conc_num - 1
                        If ESG1_elev_punSez_inf(ic) > ise2 Then
                            ESG1_elev_punSez_inf(ic) -= 1
                        ElseIf ESG1_elev_punSez_inf(ic) = ise2 Then
                            ESG1_elev_punSez_inf(ic) = ise
                        End If
                        If ESG1_elev_punSez_sup(ic) > ise2 Then
                            ESG1_elev_punSez_sup(ic) -= 1
                        ElseIf ESG1_elev_punSez_sup(ic) = ise2 Then
                            ESG1_elev_punSez_sup(ic) = ise
                        End If
                    Next
                Else
                    ise2 += 1
                End If
            Loop
            ise += 1
        Loop
    End Sub

    ''' <summary>
    ''' Although named x, the value is an elevation passed to co3_concio_da_z_. The intermediate
    ''' section is written into slot psez, which defaults to 21, between the segment's top and
    ''' bottom sections.
    ''' </summary>
    Friend Function co3_sezione_da_x_(ByVal x As Double, Optional ByVal psez As Integer = 21, Optional ByVal prodov As Integer = 0) As Boolean
        co3_sezione_da_x_ = False

        Dim icon As Integer = co3_concio_da_z_(x, prodov)
        If icon < 0 Then Exit Function

        Dim zmax As Double, zmin As Double
        ' zmin receives the top z and zmax the bottom z, and they are passed to the interpolation
        ' in that pairing.
        co3_estremi_z(icon, zmin, zmax)
        Dim psmax As Integer = ESG1_elev_punSez_sup(icon)
        Dim psmin As Integer = ESG1_elev_punSez_inf(icon)

        co3_sezione_da_x_ = se3_calcola_sezione_intermedia_(psez, x, psmax, zmin, psmin, zmax)

        If co3_sezione_da_x_ Then

            ' The built section is then moved sideways by the interpolated shift. The same offset
            ' is added to every vertex y, to each contour's min/max/centroid y and to the
            ' section's global values.
            Dim var As Double = co3_delta_x_(x, prodov)

            For j As Integer = 0 To se2_ncon(psez) - 1
                For k As Integer = 0 To se2_nver(psez, j) - 1
                    se2_yver(psez, j, k) += var
                Next
                se2_ymin(psez, j) += var
                se2_ymax(psez, j) += var
                se2_ybar(psez, j) += var
            Next
            se2_ymiG(psez) += var
            se2_ymaG(psez) += var
            se2_ybaG(psez) += var

        End If
    End Function

    Friend Sub co3_aggiungi_concio_sotto(ByVal mal As Boolean)
        ' With no segments, a single default segment is created: top at z 0, 300 deep, zero
        ' offsets, both ends on section 0, upstream alignment and no batter.
        If ESG1_elev_conc_num = 0 Then
            ESG1_elev_conc_z_pf = 0.0
            ESG1_elev_conc_h(0) = 300.0
            ESG1_elev_conc_y1(0) = 0.0
            ESG1_elev_conc_y2(0) = 0.0
            ESG1_elev_punSez_inf(0) = 0
            ESG1_elev_punSez_sup(0) = 0
            ESG1_elev_filo_tipo = Tipo_Filo.a_monte
            ESG1_elev_filo_deltay = 0.0
            ESG1_elev_conc_num = 1
        Else
            ' mal splits the last segment instead of extending the total height. A 300-tall last
            ' segment becomes 250 plus a new 50, and an 80-tall one becomes 40 plus 40. Otherwise
            ' a new 50-tall segment is appended below.
            If mal Then
                Dim h As Double = co3_h_(ESG1_elev_conc_num - 1)
                If h >= 100.0 Then
                    h = 50.0
                Else
                    h = h / 2.0
                End If
                ESG1_elev_conc_h(ESG1_elev_conc_num) = ESG1_elev_conc_h(ESG1_elev_conc_num - 1)
                ESG1_elev_conc_h(ESG1_elev_conc_num - 1) -= h

            Else
                ESG1_elev_conc_h(ESG1_elev_conc_num) = ESG1_elev_conc_h(ESG1_elev_conc_num - 1) + 50.0
            End If
            ESG1_elev_conc_y1(ESG1_elev_conc_num) = ESG1_elev_conc_y1(ESG1_elev_conc_num - 1)
            ESG1_elev_conc_y2(ESG1_elev_conc_num) = ESG1_elev_conc_y2(ESG1_elev_conc_num - 1)
            ' The new segment's top and bottom both point to the previous segment's bottom
            ' section.
            ESG1_elev_punSez_inf(ESG1_elev_conc_num) = ESG1_elev_punSez_inf(ESG1_elev_conc_num - 1)
            ESG1_elev_punSez_sup(ESG1_elev_conc_num) = ESG1_elev_punSez_inf(ESG1_elev_conc_num - 1)
            ESG1_elev_conc_num += 1
        End If
    End Sub

    Friend Sub co3_elimina_concio(ByVal icon As Integer)
        ' The last remaining segment is never removed. A negative index means the last segment.
        If ESG1_elev_conc_num < 2 Then Exit Sub
        If icon < 0 Then
            icon = ESG1_elev_conc_num - 1
        End If
        ' Cumulative depths shift down unchanged, so the following segment absorbs the removed
        ' one's height. Removing segment 1 from h = {300, 350, 400} gives {300, 400}, and segment
        ' 1 then spans -300 to -400.
        For i As Integer = icon To ESG1_elev_conc_num - 2
            ESG1_elev_conc_h(i) = ESG1_elev_conc_h(i + 1)
            ESG1_elev_conc_y1(i) = ESG1_elev_conc_y1(i + 1)
            ESG1_elev_conc_y2(i) = ESG1_elev_conc_y2(i + 1)
            ESG1_elev_punSez_inf(i) = ESG1_elev_punSez_inf(i + 1)
            ESG1_elev_punSez_sup(i) = ESG1_elev_punSez_sup(i + 1)
        Next
        ESG1_elev_conc_num -= 1
    End Sub

    Friend Function co3_spacca_concio_(ByVal x As Double) As Boolean
        Dim i As Integer, j As Integer, ni As Integer

        co3_spacca_concio_ = False

        If ESG1_elev_conc_num <= 0 Then
            Return co3_spacca_concio_
        End If

        ni = co3_concio_da_z_(x, 0)
        If ni < 0 Then
            Return co3_spacca_concio_
        End If

        Dim zmax As Double, zmin As Double
        co3_estremi_z(ni, zmin, zmax)

        ' Splits closer than 5 to either end of the segment are refused and return False.
        If Math.Abs(x - zmin) < 5.0 OrElse Math.Abs(x - zmax) < 5.0 Then
            Return co3_spacca_concio_
        End If

        Dim psmax As Integer = ESG1_elev_punSez_sup(ni)
        Dim psmin As Integer = ESG1_elev_punSez_inf(ni)

        ' The new section is built in the first free slot se2_nro and only counted once the build
        ' succeeds.
        If Not se3_calcola_sezione_intermedia_(se2_nro, x, psmax, zmin, psmin, zmax) Then
            Return co3_spacca_concio_
        End If
        se2_nro += 1
        j = se2_nro - 1

        ' If an existing section matches the new one within 1e-6, that index is reused and the
        ' just-built slot is dropped again.
        i = se3_trova_sezione_uguale_(0, se2_nro - 2, j, 0.000001)
        If i >= 0 Then
            j = i
            se2_nro -= 1
        End If

        ' Offset at the split point, interpolated between bottom y2 and top y1. With top 0, bottom
        ' -300, y1 = 0, y2 = 30 and x = -100, this gives 30 + 200*(-30)/300 = 10.
        Dim y2 As Double = ESG1_elev_conc_y2(ni) + (x - zmax) * (ESG1_elev_conc_y1(ni) - ESG1_elev_conc_y2(ni)) / (zmin - zmax)

        ' Copies run from the last entry downward so that no entry is overwritten before it is
        ' moved. Entry ni is duplicated into ni+1, which keeps the original bottom depth.
        For i = ESG1_elev_conc_num - 1 To ni Step -1
            ESG1_elev_conc_h(i + 1) = ESG1_elev_conc_h(i)
            ESG1_elev_conc_y1(i + 1) = ESG1_elev_conc_y1(i)
            ESG1_elev_conc_y2(i + 1) = ESG1_elev_conc_y2(i)
            ESG1_elev_punSez_inf(i + 1) = ESG1_elev_punSez_inf(i)
            ESG1_elev_punSez_sup(i + 1) = ESG1_elev_punSez_sup(i)
        Next
        ' Segment ni now ends at the split and segment ni+1 starts there. With z_pf = 0, splitting
        ' 0..-300 at -100 turns h {300} into {100, 300}, and both sides share the offset and
        ' section j at the cut.
        ESG1_elev_conc_h(ni) = ESG1_elev_conc_z_pf - x
        ESG1_elev_conc_y2(ni) = y2
        ESG1_elev_conc_y1(ni + 1) = y2
        ESG1_elev_punSez_inf(ni) = j
        ESG1_elev_punSez_sup(ni + 1) = j
        ESG1_elev_conc_num += 1  ' aumento il numero dei conci

        co3_spacca_concio_ = True
    End Function
#End Region

#Region "sezione2"
    '
    ' sezioni 2
    '

#End Region

End Module
